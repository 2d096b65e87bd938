using System;
using System.Collections.Generic;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Calendar;
using PrireRel.Calendar.Interfaces;

namespace PrireRel.General
{
    /// <summary>
    /// Filter that keeps bookings containing every selected chair.
    /// </summary>
    public class BookingChairFilter
    : PrireRel.Data.Filters.DataFilter
    {
        public List<int> _List;
        public BookingChairFilter() { }

        public override void SetCriteriaValues(ref PrireRel.Data.DataObject Criteria)
        {
            // The server criteria receive the list itself under "chairIds".
            Criteria.SetItem("chairIds", _List);
        }

        public BookingChairFilter(List<int> ChairIds)
        {
            _List = ChairIds;
        }

        /// <summary>
        /// Checks if all the selected chairs are included in the bookingobjects.
        /// </summary>
        /// <param name="DataObj"></param>
        /// <returns></returns>
        public override bool IsIncluded(PrireRel.Data.DataObject DataObj)
        {
            BookingObject baseBookingObject = null;
            baseBookingObject = (BookingObject)DataObj;

            // The booking is included only if all selected chairs appear in its ChairIds. With an
            // empty _List, any booking that has a non-null chair list matches.
            System.Collections.Generic.List<int> lstChairIds = baseBookingObject.ChairIds;

            // A booking with no chair list never matches, even when nothing is selected.
            if (lstChairIds != null)
            {
                foreach (int chairId in _List)
                {
                    if (!lstChairIds.Contains(chairId)) // if a selected chair is not included in the chairlist of the booking
                    {
                        return false;
                    }
                    continue;
                } 
                
                return true;
            }
            else
                return false;

        }
    }
}
