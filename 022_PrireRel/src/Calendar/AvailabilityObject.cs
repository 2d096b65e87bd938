/*
 * Stores one availability rule for a chair and dentist pair in the DataObject Items table and
 * exposes it to the calendar through ICalendarEntry. Each typed property unboxes its Items entry,
 * so reading a field that was never set fails. CEIsIncluded decides whether the rule applies on a
 * given date for given resources by checking, in order, the validity window, resource ids, day of
 * week and week parity.
 */
using PrireRel.Calendar;
using PrireRel.Calendar.Interfaces;
using PrireRel.Data;
using PrireRel.General;
using System;
using System.Collections.Generic;
using System.Globalization;

namespace PrireRel.Calendar
{
    /// <summary>
    /// Entity class for the availability of a chair and dentist.
    /// </summary>
    public class AvailabilityObject : DataObject, ICalendarEntry
	{
        #region DataFields

        public AvailabilityObject()
        {
        }

		public new const string XMLTAG_ENTITY = "availability";

		public const string ITEM_INDEX_ID = "indexId";
		public const string ITEM_DENTIST_ID = "dentistId";
		public const string ITEM_CHAIR_ID = "chairId";
		public const string ITEM_DAY_OF_WEEK = "dayOfWeek";
		public const string ITEM_PERIOD = "period";
		public const string ITEM_START_TIME = "startTime";
		public const string ITEM_END_TIME = "endTime";
		public const string ITEM_VALID_FROM = "validFrom";
		public const string ITEM_VALID_TO = "validTo";
		public const string ITEM_ALLOCATION_TYPE = "allocationType";

		public override string[] KeyTags
		{
			get { return new string[] { ITEM_INDEX_ID }; }
		}
        /// <summary>
        /// The key is IndexId as text. Setting it runs int.Parse, so the value must be numeric; the
        /// clipboard sets "-1" on clones before creating them.
        /// </summary>
        public override string UniqueKey
		{
            get { return IndexId.ToString(); }
			set { IndexId = int.Parse(value); }
		}

		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}

        [DatabaseField("indexId")]
		public int IndexId
		{
			get { return (int)Items[ITEM_INDEX_ID]; }
			set { Items[ITEM_INDEX_ID] = value; }
		}

        [DatabaseField("dentistId")]
		public int DentistId
		{
			get { return (int)Items[ITEM_DENTIST_ID]; }
			set { Items[ITEM_DENTIST_ID] = value; }
		}

        [DatabaseField("chairId")]
		public int ChairId
		{
			get { return (int)Items[ITEM_CHAIR_ID]; }
			set { Items[ITEM_CHAIR_ID] = value; }
		}

        [DatabaseField("dayOfWeek")]
		public int DayOfWeek
		{
			get { return (int)Items[ITEM_DAY_OF_WEEK]; }
			set { Items[ITEM_DAY_OF_WEEK] = value; }
		}

        [DatabaseField("period")]
		public int Period
		{
			get { return (int)Items[ITEM_PERIOD]; }
			set { Items[ITEM_PERIOD] = value; }
		}

        [DatabaseField("startTime")]
		public DateTime StartTime
		{
			get { return (DateTime)Items[ITEM_START_TIME]; }
			set { Items[ITEM_START_TIME] = value; }
		}

        [DatabaseField("endTime")]
		public DateTime EndTime
		{
			get { return (DateTime)Items[ITEM_END_TIME]; }
			set { Items[ITEM_END_TIME] = value; }
		}

        [DatabaseField("validFrom")]
		public DateTime ValidFrom
		{
			get { return (DateTime)Items[ITEM_VALID_FROM]; }
			set { Items[ITEM_VALID_FROM] = value; }
		}

        [DatabaseField("validTo")]
		public DateTime ValidTo
		{
			get { return (DateTime)Items[ITEM_VALID_TO]; }
			set { Items[ITEM_VALID_TO] = value; }
		}

        [DatabaseField("allocationType")]
		public int AllocationType
		{
			get { return (int)Items[ITEM_ALLOCATION_TYPE]; }
			set { Items[ITEM_ALLOCATION_TYPE] = value; }
		}
		#endregion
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
            get
            {
                // Gives the length in whole minutes, truncated; 08:00 to 09:30 gives 90.
                return (int)EndTime.Subtract(StartTime).TotalMinutes;
            }
        }

        public DateTime CEStartTime
        {
            get 
            {
                return StartTime;
            }
        }

        /// <summary>
        /// The chair is the primary resource and the dentist the secondary one, each returned in a
        /// new one-element list.
        /// </summary>
        public List<int> CEPrimaryResourceIds
        {
            get 
            {
                List<int> list = new List<int>();
                list.Add(ChairId);
                return list;
            }
        }

        public List<int> CESecondaryResourceIds
        {
            get 
            {
                List<int> list = new List<int>();
                list.Add(DentistId);
                return list;
            }
        }

        /// <summary>
        /// If DT falls before ValidFrom's date, or DT's date is after ValidTo's date, the rule is
        /// excluded; both ends of the window count as valid days.
        /// </summary>
        public bool CEIsIncluded(Interfaces.ICalendarResource[] Resources, DateTime DT)
        {
            // First test environment related determinants
            // If the date of the appointment is outside the validity of the availability 
            // we should not continue eligibility checks regarding the duration and the time slot
            if (DateTime.Compare(DT, ValidFrom.Date) < 0)
            {
                return false;
            }
            else if (DateTime.Compare(DT.Date, ValidTo.Date) > 0)
            {
                return false;
            }
            else
            {
                // Every chair or dentist resource passed must carry this rule's id, so one
                // mismatch excludes the rule. Resources of other types are not checked.
                foreach (ICalendarResource r in Resources)
                {
                    if (typeof(ChairObject).IsAssignableFrom(r.GetType()))
                    {
                        ChairObject o = (ChairObject)r;
                        if (ChairId != o.CalendarResourceId)
                        {
                            return false;
                        }
                    }
                    if (typeof(DentistObject).IsAssignableFrom(r.GetType()))
                    {
                        DentistObject o = (DentistObject)r;
                        if (DentistId != o.CalendarResourceId)
                        {
                            return false;
                        }
                    }
                }

                if (DayOfWeek != 0)
                {
                    // DayOfWeek 0 means any day. Otherwise 1 is Sunday through 7 Saturday, so a
                    // Monday DT gives 1 + 1 = 2.
                    if (!(((int)DT.DayOfWeek) + 1 == this.DayOfWeek))
                    {
                        return false;
                    }
                }

                // Periods 0 and 3 apply every week. Otherwise week-number parity picks the period:
                // week 14 gives 14 % 2 + 1 = 1 and week 15 gives 2, the same mapping the clipboard
                // uses when pasting.
                if (Period != 0 && Period != 3)
                {
                    GregorianCalendar c = new GregorianCalendar();
                    int currentWeek = c.GetWeekOfYear(DT, CalendarWeekRule.FirstFourDayWeek, System.DayOfWeek.Monday);
                    if (!((currentWeek % 2) + 1 == Period))
                    {
                        return false;
                    }
                }
                return true;
            }
        }
        #endregion
    }
}
