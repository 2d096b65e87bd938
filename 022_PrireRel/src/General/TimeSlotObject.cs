/*
 * Models one calendar time slot as a start time, a length in minutes, one chair and one dentist,
 * all kept in the inherited Items store. The calendar interfaces compute the end as start plus
 * length and report the chair and dentist as one-element resource lists. A slot is matched to a
 * day by its date alone, and slots sort by start time. The unique key lives under a separate
 * bindkey item that has no DatabaseField.
 */
using System;
using System.Collections.Generic;
using PrireRel.Data;
using PrireRel.Calendar.Interfaces;

namespace PrireRel.General
{
	/// <summary>
	/// Entry in TimeSlot table.
    /// This represents a booking condition within the calendar
	/// </summary>
	public class TimeSlotObject : DataObject, ICalendarEntry, ICalendarTimeSlot , IComparable<TimeSlotObject>
	{
		public DateTime			_StartTime;

		/// XML tag of this entity
		public const string XMLTAG_ENTITY = "timeSlot";

		// Properties
		public const string ITEM_START_TIME					= "startTime"; //DateTime
		public const string ITEM_LENGTH						= "length"; //int (minutes)
		public const string ITEM_CHAIR_ID					= "chairId"; //int
		public const string ITEM_DENTIST_ID					= "dentistId"; //int

		public TimeSlotObject()
		{
		}

		/// <summary>
		/// Backed by the bindkey item rather than by any slot field, and KeyTags returns null.
		/// Nothing here ties the key to the start time, chair or dentist.
		/// </summary>
		public override string UniqueKey
		{
			get { return (string)Items["bindkey"]; }
			set { Items["bindkey"] = value; }
		}

		/// <summary>
		/// Returns XML tag used when sending class.
		/// </summary>
		/// <returns>A string value</returns>
		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}

		[DatabaseField(ITEM_START_TIME)]
		public DateTime StartTime
		{
			get { return ( DateTime )Items[ITEM_START_TIME]; }
			set { Items[ITEM_START_TIME] = value; }
		}

		[DatabaseField(ITEM_LENGTH)]
		public int Length
		{
			get { return ( int )Items[ITEM_LENGTH]; }
			set { Items[ITEM_LENGTH] = value; }
		}

		[DatabaseField(ITEM_CHAIR_ID)]
		public int ChairId
		{
			get { return ( int )Items[ITEM_CHAIR_ID]; }
			set { Items[ITEM_CHAIR_ID] = value; }
		}

		[DatabaseField(ITEM_DENTIST_ID)]
		public int DentistId
		{
			get { return ( int )Items[ITEM_DENTIST_ID]; }
			set { Items[ITEM_DENTIST_ID] = value; }
		}



        #region ICalendarTimeSlot Members

        /// <summary>
        /// Explicit implementation, visible only through ICalendarTimeSlot, where SecondaryId is
        /// the dentist and PrimaryId is the chair.
        /// </summary>
        int ICalendarTimeSlot.SecondaryId
        {
            get { return DentistId; }
        }

        #endregion

        #region ICalendarEntry Members

        public DateTime CEEndTime
        {
            get 
            {
                // For example, a slot starting at 10:30 with Length 45 ends at 11:15, and a Length
                // of 0 makes the end equal the start.
                return this.StartTime.AddMinutes(this.Length);
            }
        }

        public DateTime CEStartTime
        {
            get 
            {
                return this.StartTime; 
            }
        }

        public int CELength
        {
            get { return Length; }
        }

        #endregion

        #region DataObject Members

        public override string[] KeyTags
        {
            get { return null; }
        }

        #endregion

        #region ICalendarEntry Members


        /// <summary>
        /// Builds a fresh one-element list on each read, so changing the returned list never
        /// changes ChairId; the dentist list below works the same way.
        /// </summary>
        public  List<int> CEPrimaryResourceIds
        {
            get
            {
                List<int> l = new List<int>();
                l.Add(ChairId);

                return l;
            }
        }


        public List<int> CESecondaryResourceIds
        {
            get
            {
                List<int> l = new List<int>();
                l.Add(DentistId);

                return l;
            }
        }


        /// <summary>
        /// Only dates are compared and the Resources argument is ignored, so any slot starting on
        /// DT's day matches, whatever its time or resources.
        /// </summary>
        public bool CEIsIncluded( ICalendarResource[] Resources , DateTime DT)
        {
			DateTime dtStartMidnight	= this.StartTime.Date;
			DateTime dtDT				= DT.Date;

			if (dtStartMidnight.Equals(dtDT))
			{
				return true;
			}
			else return false;
        }

        #endregion

		#region ICalendarTimeSlot Members

		int ICalendarTimeSlot.PrimaryId
		{
			get { return ChairId; }
		}

		#endregion

		/// <summary>
		/// Orders by StartTime only, so slots on different chairs at the same moment compare as
		/// equal. other must not be null, or reading its StartTime throws.
		/// </summary>
		public int CompareTo( TimeSlotObject other )
		{
			return StartTime.CompareTo( other.StartTime );
		}

		public override string ToString()
		{
			return string.Format( "Starttime: {0} " , StartTime );
		}
	} // class TimeSlotObject
} // namespace PrireRel.General
