/*
 * Represents one booking as a data object whose fields all live in the inherited Items store, each
 * keyed by an ITEM_ tag string that also labels its property through DatabaseField. The booking id
 * is the only key tag and, in text form, also serves as the unique key. Through ICalendarEntry the
 * calendar sees the start and end times, a length in whole minutes, the chair ids as primary
 * resources and the other dentist ids as secondary ones. The calendar can also ask whether the
 * booking belongs to a given day and resource set. GetClinicId finds a clinic through a chair
 * manager, and BookingOtherDentistsFilter picks bookings that hold a given set of dentist ids.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using PrireRel.Data;
using PrireRel.Data.Filters;
using System.Reflection;
using PrireRel.Calendar.Interfaces;
using PrireRel.Interfaces;

namespace PrireRel.General
{
    /// <summary>
    /// BookingObject
    /// </summary>
    public class BookingObject
        : DataObject , PrireRel.Calendar.Interfaces.ICalendarEntry
    {
        /// <summary>
        /// Candidate values for the nullable int held by NotificationMedia; the property itself
        /// accepts any int and does not check it against these.
        /// </summary>
        public const int NOTIFICATION_MEDIA_LETTER = 1;
        public const int NOTIFICATION_MEDIA_EMAIL  = 2;
        public const int NOTIFICATION_MEDIA_SMS    = 3;
        public const int NOTIFICATION_MEDIA_PHONE  = 4;

        /// <summary>
        /// Returned by EntityTag, so changing it changes the tag that every serialised booking
        /// carries.
        /// </summary>
        public const string XMLTAG_ENTITY = "booking";

        // Data objects tags
        public const string ITEM_BOOKING_ID                    = "bookingId";
        /// <summary>
        /// Each tag is both the key into Items and the name given to DatabaseField. A property and
        /// its stored value stay linked only while those two uses of the same constant match.
        /// </summary>
        public const string ITEM_PRIMARY_DENTIST_ID            = "primaryDentistId";
        public const string ITEM_OTHER_DENTIST_IDS             = "otherDentistIds";
        public const string ITEM_BOOKING_TYPE_ID               = "bookingTypeId";
        public const string ITEM_PATIENT_ID                    = "patientId";
        public const string ITEM_START_TIME                    = "startTime";
        public const string ITEM_END_TIME                      = "endTime";
        public const string ITEM_STATUS                        = "status";
        public const string ITEM_MEETING_TIME                  = "meetingTime";
        public const string ITEM_PATIENT_NOTIFIED              = "patientNotified";
        public const string ITEM_PATIENT_NOTIFIED_VIA          = "patientNotifiedVia";
        public const string ITEM_PATIENT_RESPONSE              = "patientResponse";
        public const string ITEM_BOOKING_TEXT                  = "bookingText";
        public const string ITEM_NOTES                         = "notes";
        public const string ITEM_WARNINGS                      = "warnings";
        public const string ITEM_PRINTED_TIME                  = "printedTime";
        public const string ITEM_EMERGENCY                     = "emergency";
        public const string ITEM_CHAIR_IDS                     = "chairIds";
        public const string ITEM_BOOKING_OFFSET_START_DATE     = "bookingOffsetStartDate";
        public const string ITEM_PATIENT_NAME                  = "patientName";
        public const string ITEM_DOCUMENTED_BY                 = "documentedBy";
        public const string ITEM_LAST_MODIFIED_BY_USER_ID      = "lastModifiedByUserId";
        public const string ITEM_CREATED_DATE_TIME             = "createdDateTime";
        public const string ITEM_LAST_MODIFIED_DATE_TIME       = "lastModifiedDateTime";
        public const string ITEM_SCHOOL_CLASS                  = "schoolClass";
        public const string ITEM_INSTITUTION_ID                = "institutionId";
        public const string ITEM_NOTIFICATION_MEDIA            = "notificationMedia";
        public const string ITEM_CURRENT_BOOKING_NOTIFICATION_STATUS = "currentBookingNotificationStatus";
        public const string ITEM_TRAVEL_STARTED                = "travelStarted";
        public const string ITEM_TRAVEL_ENDED                  = "travelEnded";
        public const string ITEM_TRAVEL_VIA                    = "travelVia";
        public const string ITEM_TRIP_COUNTER_START            = "tripCounterStart";
        public const string ITEM_TRIP_COUNTER_END              = "tripCounterEnd";
        public const string ITEM_NR_OF_PARTICIPANTS            = "nrOfParticipants";
        public const string ITEM_PATIENT_CPR                   = "patientCpr";
        public const string ITEM_RECEPTION                     = "reception";
        public const string ITEM_CLIENT_CLINIC_ID              = "clientClinicId";
        public const string ITEM_SIBLINGS_BOOKING_ID           = "siblingsBookingId";
        /// <summary>
        /// Tag texts do not always follow the property names: this one is regularDentistId, and the
        /// next one uses a capital ID. Lookups should therefore go through the constants rather
        /// than retyped text.
        /// </summary>
        public const string ITEM_PATIENT_REGULAR_DENTIST_ID    = "regularDentistId";
        public const string ITEM_PATIENT_ORTHO_DENTIST_ID      = "orthoDentistID";

        // UI status definitions
        public const int STATUS_NEEDED              = 100;
        /// <summary>
        /// Candidate values for Status; the Status property stores any int and does not check it
        /// against this list.
        /// </summary>
        public const int STATUS_NOT_INFORMED        = 300;
        public const int STATUS_INFORMED            = 400;
        public const int STATUS_ARRIVED             = 500;
        public const int STATUS_DIDNT_SHOW          = 600;
        public const int STATUS_PATIENT_CANCELLED   = 700;
        public const int STATUS_CLINIC_CANCELLED    = 800;

        /// <summary>
        /// These two tags sit apart from the others but back NotificationError and EntityType in
        /// the same way as the tags above.
        /// </summary>
        public const string ITEM_NOTIFICATION_ERROR = "notificationError";
        public const string ITEM_ENTITY_TYPE        = "entityType";

        /// <summary>
        /// Constructor
        /// </summary>
        public BookingObject()
        {
        }

        /// <summary>
        /// The unique key is the booking id. Reading it gives the decimal text, so 42 becomes "42".
        /// Writing parses the text back, and a value that is not a valid int makes int.Parse throw
        /// before BookingId is touched.
        /// </summary>
        public override string UniqueKey
        {
            get { return BookingId.ToString(); }
            set { BookingId = int.Parse(value); }
        }

        /// <summary>
        /// Returns XML tag used when sending class.
        /// </summary>
        /// <returns>A string value</returns>
        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        // Public properties
        [DatabaseField(ITEM_BOOKING_ID)]
        public int BookingId
        {
            // The unboxing cast needs a boxed int in Items; a null or differently typed value
            // makes it throw, so BookingId must be set before it is read.
            get { return (int)Items[ITEM_BOOKING_ID]; }
            set { Items[ITEM_BOOKING_ID] = value; }
        }

        /// <summary>
        /// Derived, read-only view of PatientCpr with no setter and no DatabaseField attribute, so
        /// it is never stored in Items.
        /// </summary>
        public string FormattedPatientCpr
        {
            get
            {
                string ret = PatientCpr;
                // Only a value of exactly 10 characters is formatted; null, shorter or longer text
                // all give an empty string rather than the raw value.
                if ( ret != null && ret.Length == 10 )
                {
                    // Inserts the dash after the sixth character, so "0101801234" becomes
                    // "010180-1234".
                    ret = ret.Insert( 6 , "-" );
                }
                else
                {
                    ret = "";
                }
                return ret;
            }
        }

        [DatabaseField( ITEM_PATIENT_CPR )]
        public string PatientCpr
        {
            get { return ( string )Items[ ITEM_PATIENT_CPR ]; }
            set { Items[ ITEM_PATIENT_CPR ] = value; }
        }

        [DatabaseField(ITEM_PRIMARY_DENTIST_ID)]
        public int PrimaryDentistId
        {
            get { return (int)Items[ITEM_PRIMARY_DENTIST_ID]; }
            set { Items[ITEM_PRIMARY_DENTIST_ID] = value; }
        }

        [DatabaseField( ITEM_NR_OF_PARTICIPANTS )]
        public int NrOfParticipants
        {
            get { return ( int )Items[ ITEM_NR_OF_PARTICIPANTS ]; }
            set { Items[ ITEM_NR_OF_PARTICIPANTS ] = value; }
        }

        [DatabaseField(ITEM_OTHER_DENTIST_IDS)]
        public List<int> OtherDentistIds
        {
            // Uses 'as', so a stored value of another type reads as null instead of throwing,
            // unlike ChairIds, which casts directly.
            get { return Items[ITEM_OTHER_DENTIST_IDS] as List<int>; }
            set { Items[ITEM_OTHER_DENTIST_IDS] = value; }
        }

        [DatabaseField(ITEM_BOOKING_TYPE_ID)]
        public int BookingTypeId
        {
            get { return (int)Items[ITEM_BOOKING_TYPE_ID]; }
            set { Items[ITEM_BOOKING_TYPE_ID] = value; }
        }

        [DatabaseField(ITEM_PATIENT_ID)]
        public int? PatientId
        {
            // Nullable cast, so a stored null reads as no patient; a stored value of another type
            // still makes the cast throw.
            get { return (int?)Items[ITEM_PATIENT_ID]; }
            set { Items[ITEM_PATIENT_ID] = value; }
        }

        [DatabaseField(ITEM_START_TIME)]
        public DateTime StartTime
        {
            // StartTime and EndTime feed the calendar members below: CELength reads both, and
            // CEIsIncluded reads StartTime. Both must be set before the booking is shown in a
            // calendar, or the unboxing throws.
            get { return (DateTime)Items[ITEM_START_TIME]; }
            set { Items[ITEM_START_TIME] = value; }
        }

        [DatabaseField(ITEM_END_TIME)]
        public DateTime EndTime
        {
            get { return (DateTime)Items[ITEM_END_TIME]; }
            set { Items[ITEM_END_TIME] = value; }
        }

        [DatabaseField(ITEM_STATUS)]
        public int Status
        {
            get { return (int)Items[ITEM_STATUS]; }
            set { Items[ITEM_STATUS] = value; }
        }

        [DatabaseField(ITEM_MEETING_TIME)]
        public DateTime? MeetingTime
        {
            get { return (DateTime?)Items[ITEM_MEETING_TIME]; }
            set { Items[ITEM_MEETING_TIME] = value; }
        }

        [DatabaseField(ITEM_PATIENT_NOTIFIED)]
        public DateTime? PatientNotified
        {
            get { return (DateTime?)Items[ITEM_PATIENT_NOTIFIED]; }
            set { Items[ITEM_PATIENT_NOTIFIED] = value; }
        }

        [DatabaseField(ITEM_PATIENT_NOTIFIED_VIA)]
        public string PatientNotifiedVia
        {
            get { return (string)Items[ITEM_PATIENT_NOTIFIED_VIA]; }
            set { Items[ITEM_PATIENT_NOTIFIED_VIA] = value; }
        }

        [DatabaseField(ITEM_PATIENT_RESPONSE)]
        public string PatientResponse
        {
            get { return (string)Items[ITEM_PATIENT_RESPONSE]; }
            set { Items[ITEM_PATIENT_RESPONSE] = value; }
        }

        [DatabaseField(ITEM_BOOKING_TEXT)]
        public string BookingText
        {
            get { return (string)Items[ITEM_BOOKING_TEXT]; }
            set { Items[ITEM_BOOKING_TEXT] = value; }
        }

        [DatabaseField(ITEM_NOTES)]
        public string Notes
        {
            get { return (string)Items[ITEM_NOTES]; }
            set { Items[ITEM_NOTES] = value; }
        }

        [DatabaseField(ITEM_WARNINGS)]
        public string Warnings
        {
            get { return (string)Items[ITEM_WARNINGS]; }
            set { Items[ITEM_WARNINGS] = value; }
        }

        [DatabaseField(ITEM_PRINTED_TIME)]
        public DateTime? PrintedTime
        {
            get { return (DateTime?)Items[ITEM_PRINTED_TIME]; }
            set { Items[ITEM_PRINTED_TIME] = value; }
        }

        [DatabaseField(ITEM_EMERGENCY)]
        public bool Emergency
        {
            // Unboxing to bool means a null item throws rather than reading as false.
            get { return (bool)Items[ITEM_EMERGENCY]; }
            set { Items[ITEM_EMERGENCY] = value; }
        }

        [DatabaseField(ITEM_INSTITUTION_ID)]
        public int? InstitutionId
        {
            get { return (int?)Items[ITEM_INSTITUTION_ID]; }
            set { Items[ITEM_INSTITUTION_ID] = value; }
        }

        [DatabaseField(ITEM_SCHOOL_CLASS)]
        public string schoolClass
        {
            get { return (string)Items[ITEM_SCHOOL_CLASS]; }
            set { Items[ITEM_SCHOOL_CLASS] = value; }
        }

        [DatabaseField(ITEM_CHAIR_IDS)]
        public List<int> ChairIds
        {
            // Direct cast, so a stored null reads as null. CEIsIncluded and GetClinicId both take
            // their chair ids from this list.
            get { return (List<int>)Items[ITEM_CHAIR_IDS]; }
            set { Items[ITEM_CHAIR_IDS] = value; }
        }

        [DatabaseField(ITEM_BOOKING_OFFSET_START_DATE)]
        public DateTime? BookingOffsetStartDate
        {
            get { return (DateTime?)Items[ITEM_BOOKING_OFFSET_START_DATE]; }
            set { Items[ITEM_BOOKING_OFFSET_START_DATE] = value; }
        }

        [DatabaseField(ITEM_PATIENT_NAME)]
        public string PatientName
        {
            get { return (string)Items[ITEM_PATIENT_NAME]; }
            set { Items[ITEM_PATIENT_NAME] = value; }
        }

        [DatabaseField(ITEM_DOCUMENTED_BY)]
        public int DocumentedBy
        {
            get { return (int)Items[ITEM_DOCUMENTED_BY]; }
            set { Items[ITEM_DOCUMENTED_BY] = value; }
        }

        [DatabaseField(ITEM_LAST_MODIFIED_BY_USER_ID)]
        public int LastModifiedByUserId
        {
            get { return (int)Items[ITEM_LAST_MODIFIED_BY_USER_ID]; }
            set { Items[ITEM_LAST_MODIFIED_BY_USER_ID] = value; }
        }

        [DatabaseField(ITEM_CREATED_DATE_TIME)]
        public DateTime? CreatedDateTime
        {
            get { return (DateTime?)Items[ITEM_CREATED_DATE_TIME]; }
            set { Items[ITEM_CREATED_DATE_TIME] = value; }
        }

        [DatabaseField(ITEM_LAST_MODIFIED_DATE_TIME)]
        public DateTime? LastModifiedDateTime
        {
            get { return (DateTime?)Items[ITEM_LAST_MODIFIED_DATE_TIME]; }
            set { Items[ITEM_LAST_MODIFIED_DATE_TIME] = value; }
        }

        [DatabaseField(ITEM_NOTIFICATION_MEDIA)]
        public int ? NotificationMedia
        {
			get { return (int?) Items[ITEM_NOTIFICATION_MEDIA]; }
			set { Items[ITEM_NOTIFICATION_MEDIA] = value; }
        }

		[DatabaseField(ITEM_TRAVEL_STARTED)]
        public string TravelStarted
        {
			get { return (string)Items[ITEM_TRAVEL_STARTED]; }
			set { Items[ITEM_TRAVEL_STARTED] = value; }
        }

		[DatabaseField(ITEM_TRAVEL_ENDED)]
        public string TravelEnded
        {
			get { return (string)Items[ITEM_TRAVEL_ENDED]; }
			set { Items[ITEM_TRAVEL_ENDED] = value; }
        }

		[DatabaseField(ITEM_TRAVEL_VIA)]
        public string TravelVia
        {
			get { return (string)Items[ITEM_TRAVEL_VIA]; }
			set { Items[ITEM_TRAVEL_VIA] = value; }
        }

		[DatabaseField(ITEM_TRIP_COUNTER_START)]
        public int? tripCounterStart
        {
			get { return (int?)Items[ITEM_TRIP_COUNTER_START]; }
			set { Items[ITEM_TRIP_COUNTER_START] = value; }
        }

		[DatabaseField(ITEM_TRIP_COUNTER_END)]
        public int? tripCounterEnd
        {
			get { return (int?)Items[ITEM_TRIP_COUNTER_END]; }
			set { Items[ITEM_TRIP_COUNTER_END] = value; }
        }

        [DatabaseField(ITEM_RECEPTION)]
        public int? Reception
        {
            get { return (int?)Items[ITEM_RECEPTION]; }
            set { Items[ITEM_RECEPTION] = value; }
        }

        [DatabaseField(ITEM_CLIENT_CLINIC_ID)]
        public int? ClientClinicId
        {
            get { return (int?)Items[ITEM_CLIENT_CLINIC_ID]; }
            set { Items[ITEM_CLIENT_CLINIC_ID] = value; }
        }

        public override string[] KeyTags
        {
            // The booking id is the only key tag, matching what UniqueKey reads and writes.
            get { return new string[] { ITEM_BOOKING_ID }; }
        }

        #region ICalendarEntry Members

        public DateTime CEEndTime
        {
            get
            {
                return EndTime;
            }
        }

        public int CELength
        {
            // Whole minutes from StartTime to EndTime, cut toward zero by the int cast. For
            // example, 09:00 to 09:45:30 is 45.5 minutes and gives 45. An EndTime before StartTime
            // gives a negative length.
            get { return (int)EndTime.Subtract(StartTime).TotalMinutes; }
        }

        public DateTime CEStartTime
        {
            get
            {
                return StartTime;
            }
        }

        /// <summary>
        /// Virtual so a subclass can change which ids count as primary (chairs) and secondary
        /// (other dentists). Both return the stored list itself, so a caller that modifies the
        /// result modifies the booking.
        /// </summary>
        public virtual List<int> CEPrimaryResourceIds
        {
            get { return ChairIds; }
        }
        public virtual List<int> CESecondaryResourceIds
        {
            get { return OtherDentistIds; }
        }

		/// <summary>
		/// A booking is included only when it starts on the same calendar day as DT, with the time
		/// of day ignored. In addition, every chair resource given must be in ChairIds and every
		/// dentist resource in OtherDentistIds. Resources of any other type are not checked, so an
		/// empty array leaves only the date test.
		/// </summary>
		public virtual bool CEIsIncluded( ICalendarResource[] Resources , DateTime DT )
        {
			// Check date
            if( StartTime.Date != DT.Date )
			{
				return false;
			}

			// Check if all resources are included by the Appt
			foreach( ICalendarResource cr in Resources )
			{
				// IsAssignableFrom also matches subclasses such as ChairCriteria, so criteria
				// objects are checked as chairs here.
				if( typeof( ChairObject ).IsAssignableFrom( cr.GetType() ) )
				{
					ICalendarResource c = cr;
					if( !this.ChairIds.Contains( c.CalendarResourceId ) )
					{
						return false;
					}
				}
				// A separate check from the chair test, compared against OtherDentistIds only;
				// PrimaryDentistId plays no part in inclusion.
				if( typeof( DentistObject ).IsAssignableFrom( cr.GetType() ) )
				{
					ICalendarResource d = cr;
					if( !this.OtherDentistIds.Contains( d.CalendarResourceId ) )
					{
						return false;
					}
				}
			}

			return true;
        }

        #endregion

        /// <summary>
        /// The clinic is taken from the first chair only. With ChairIds [7, 3] it looks up chair
        /// "7" through the manager, returns that chair's ClinicId and never looks at chair 3. A
        /// null manager throws. A null or empty chair list, or a chair the manager does not return,
        /// gives null.
        /// </summary>
        public int? GetClinicId(ChairManager cdm)
        {
            if (cdm == null)
            {
                throw new Exception("chair datamanger can not be null");
            }
            if (this.ChairIds == null)
            {
                return null;
            }

            List<int> chairIds = this.ChairIds;
            if (chairIds.Count == 0)
            {
                return null;
            }

            int cid = chairIds[0];
            // The manager is queried by string id, so the int is converted first. The cast to
            // ChairObject throws if the manager returns a different type.
            ChairObject cob = (ChairObject)cdm.GetObjectByID(Convert.ToString(cid));
            if (cob == null)
            {
                return null;
            }

            return cob.ClinicId;
        }

        [DatabaseField(ITEM_CURRENT_BOOKING_NOTIFICATION_STATUS)]
        public int? CurrentBookingNotificationStatus
        {
			get { return (int?) Items[ITEM_CURRENT_BOOKING_NOTIFICATION_STATUS]; }
			set { Items[ITEM_CURRENT_BOOKING_NOTIFICATION_STATUS] = value; }
        }

        public bool AnyNotificationsSent
        {
            get
            {
                bool res = false;
                // True only for status 1 or 2; null, 0 or any other value gives false. Status 2
                // also makes AnyNotificationsPending true, so both flags can hold at once.
                if (CurrentBookingNotificationStatus.HasValue && (CurrentBookingNotificationStatus.Value == 1 || CurrentBookingNotificationStatus.Value == 2))
                {
                    res = true;
                }
                return res;
            }
        }

        public bool AnyNotificationsPending
        {
            get
            {
                bool res = false;
                // True only for status 0 or 2; null, 1 or any other value gives false.
                if (CurrentBookingNotificationStatus.HasValue && (CurrentBookingNotificationStatus.Value == 0 || CurrentBookingNotificationStatus.Value == 2))
                {
                    res = true;
                }
                return res;
            }
        }

        [DatabaseField(ITEM_NOTIFICATION_ERROR)]
        public bool NotificationError
        {
            set { Items[ITEM_NOTIFICATION_ERROR] = value; }
            // Unboxes to bool, so a null or missing value throws instead of reading as false.
            get { return (bool)Items[ITEM_NOTIFICATION_ERROR]; }
        }

        [DatabaseField(ITEM_SIBLINGS_BOOKING_ID)]
        public string SiblingsBookingId
        {
            // Held as text, unlike the other ids on the booking, which are ints.
            set { Items[ITEM_SIBLINGS_BOOKING_ID] = value; }
            get { return (string)Items[ITEM_SIBLINGS_BOOKING_ID]; }
        }

        /// <summary>
        /// Gets/sets the regular dentist fields for the patient fir later use.
        /// </summary>
        [DatabaseField(ITEM_PATIENT_REGULAR_DENTIST_ID)]
        public int? PatientRegularDentistId
        {
            set { Items[ITEM_PATIENT_REGULAR_DENTIST_ID] = value; }
            get { return (int?)Items[ITEM_PATIENT_REGULAR_DENTIST_ID]; }
        }

        /// <summary>
        /// Gets/sets the ortho dentist fields for the patient fir later use.
        /// </summary>
        [DatabaseField(ITEM_PATIENT_ORTHO_DENTIST_ID)]
        public int? PatientOrthoDentistId
        {
            set { Items[ITEM_PATIENT_ORTHO_DENTIST_ID] = value; }
            get { return (int?)Items[ITEM_PATIENT_ORTHO_DENTIST_ID]; }
        }

        /// <summary>
        /// Gets/sets the entity type of the booking.
        /// </summary>
        [DatabaseField(ITEM_ENTITY_TYPE)]
        public PrireRel.Interfaces.EntityType? EntityType
        {
            // Stored as a nullable EntityType, so null reads back as no entity type.
            set { Items[ITEM_ENTITY_TYPE] = value; }
            get { return (PrireRel.Interfaces.EntityType?)Items[ITEM_ENTITY_TYPE]; }
        }
    }

    /// <summary>
    /// Provides filtering on dentists
    /// </summary>
    public class BookingOtherDentistsFilter : DataFilter
    {
        /// <summary>
        /// Dentist ids that a booking must all hold. The list constructor keeps the caller's list
        /// itself, so later changes to that list change the filter.
        /// </summary>
        public List<int> _List;

        /// <summary>
        /// Single-dentist form: wraps the id in a new one-element list.
        /// </summary>
        public BookingOtherDentistsFilter(int DentistId)
        {
            _List = new List<int>();
            _List.Add(DentistId);
        }

        public override void SetCriteriaValues(ref DataObject Criteria)
        {
            // Passes the whole id list as the otherDentistIds criterion. This is the same text as
            // BookingObject.ITEM_OTHER_DENTIST_IDS, written out as a literal here.
            Criteria.SetItem("otherDentistIds", _List);
        }

        public BookingOtherDentistsFilter( List<int> OtherDentistIds )
        {
            _List = OtherDentistIds;
        }

        /// <summary>
        /// Every requested id must appear in the booking's OtherDentistIds, in any order. With
        /// filter [4, 9], a booking holding [9, 4, 2] passes and one holding [4] fails. A booking
        /// with no list fails, an empty filter list passes any booking that has a list, and a
        /// non-booking object makes the cast throw.
        /// </summary>
        public override bool IsIncluded( DataObject DataObj )
        {
            BookingObject ap = null;
            ap = ( BookingObject )DataObj;
            List<int> dictDentistIds = ap.OtherDentistIds;
            if ( dictDentistIds != null )
            {
                // Go through requested id's and see if they are in the appoints OtherDentistIds
                foreach ( int id in _List )
                {
                    if ( !dictDentistIds.Contains( id ) )
                    {
                        return false;
                    }
                }
                return true;
            }
            // Appointment has no other dentistIds
            else
            {
                return false;
            }
        }
    }

}
