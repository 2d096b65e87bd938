/*
 * Extends the general booking object with a patient status, a health-schema request flag and a
 * nullable risk profile. Each is kept in the inherited Items store under a key equal to its
 * DatabaseField name. Notification media are bit flags, checked against the inherited
 * NotificationMedia value.
 */
using PrireRel.Data;
using PrireRel.General;

namespace PrireRel.CybeTor.Booking.DL
{
    public class BookingObject : global::PrireRel.General.BookingObject
    {
        public const int BOOKING_STATUS_BEHOV_RANGE_START = 0;
        public const int BOOKING_STATUS_BEHOV_RANGE_END = 199;
        public const int BOOKING_STATUS_ARCHIVED_RANGE_START = 700;

        public const string ITEM_PATIENT_STATUS = "patientStatus";

        [DataObject.DatabaseField("patientStatus")]
        public string PatientStatus
        {
            set
            {
                Items[ITEM_PATIENT_STATUS] = value;
            }
            get
            {
                return (string)Items[ITEM_PATIENT_STATUS];
            }
        }

        public enum NotificationMediaType
        {
            Letter = 0x02,
            Email  = 0x04,
            SMS    = 0x08
        }

        /// <summary>
        /// Returns false when NotificationMedia has no value; otherwise it masks the flag bit, so a
        /// value of 6 (0x02 | 0x04) gives true for Letter and Email and false for SMS.
        /// </summary>
        public bool NotifyByMediaType(NotificationMediaType nt)
        {
            if (!NotificationMedia.HasValue)
                return false;

            return (NotificationMedia.Value & (int)nt) > 0;
        }

        
        public const string  ITEM_REQUEST_HEALTHSCHEMA   = "requestHealthSchema";
        [DataObject.DatabaseField("requestHealthSchema")]
        public bool          RequestHealthSchema
        {
            set
            {
                Items[ITEM_REQUEST_HEALTHSCHEMA] = value;
            }
            get
            {
                // Unboxing to bool throws if the item holds null, whereas RiskProfile's int? cast
                // returns null.
                return (bool)Items[ITEM_REQUEST_HEALTHSCHEMA];
            }
        }


        public const string ITEM_RISK_PROFILE = "riskProfile";

        [DataObject.DatabaseField("riskProfile")]
        public int?   RiskProfile
        {
            set
            {
                Items[ITEM_RISK_PROFILE] = value;
            }
            get
            {
                return (int?)Items[ITEM_RISK_PROFILE];
            }
        }
    }
}
