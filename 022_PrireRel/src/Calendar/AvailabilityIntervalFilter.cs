/*
 * Keeps availabilities whose validity window contains one day. The date is reduced to midnight on
 * construction, copied into AvailabilityCriteria for the server query, and tested again locally in
 * IsIncluded.
 */
using PrireRel.Data;
using PrireRel.Data.Filters;
using System;

namespace PrireRel.Calendar
{
	/// <summary>
	/// Filters availabilities that are valid on a given date.
	/// </summary>
	public class AvailabilityIntervalFilter : DataFilter
	{
        public DateTime _CurrentDate;
        public DateTime _EndDate;

        public AvailabilityIntervalFilter()
        {
        }

        public override void SetCriteriaValues(ref DataObject Criteria)
        {
            AvailabilityCriteria c = (AvailabilityCriteria)Criteria;
            c.ValidAtDate = this._CurrentDate;
        }

		public AvailabilityIntervalFilter(DateTime CurrentDate)
        {
            // Strip the time portion of the date
            CurrentDate = DateTime.Parse(CurrentDate.Year + "-" + CurrentDate.Month + "-" + CurrentDate.Day + "T" + "00:00:00");

            this._CurrentDate = CurrentDate;
        }

        public override bool IsIncluded(DataObject DataObj)
        {
            AvailabilityObject o = null;
            o = (AvailabilityObject)DataObj;

            // Both bounds are inclusive, but midnight is compared with the full ValidFrom and
            // ValidTo. A ValidTo later than midnight still includes its own day, while a ValidFrom
            // later than midnight excludes it.
            if (DateTime.Compare(_CurrentDate, o.ValidFrom) >= 0 && DateTime.Compare(_CurrentDate, o.ValidTo) <= 0)
            {
                return true;
            }
            return false;
        }
	}
}
