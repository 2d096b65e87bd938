/*
 * Filters booking objects by clinic. The constructor stores the clinic id and loads that clinic's
 * child resources from the resource provider. SetCriteriaValues writes the id into the criteria
 * under "clinicId". IsIncluded accepts a booking when any of its chair ids matches one of those
 * resources.
 */
using System;
using System.Collections.Generic;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Calendar;
using PrireRel.Calendar.Interfaces;

namespace PrireRel.General
{
    public class BookingClinicFilter
    : PrireRel.Data.Filters.DataFilter
    {
        private String _ClinicId;
        public IEnumerable<ICalendarResource> chairs;
        public ChairCriteria cc = new ChairCriteria();


        public BookingClinicFilter() { }

        public override void SetCriteriaValues(ref PrireRel.Data.DataObject Criteria)
        {
            Criteria.SetItem("clinicId", _ClinicId);
        }

        public BookingClinicFilter(String ClinicId, ICalendarResourceProvider CM)
        {
            _ClinicId = ClinicId;
            // int.Parse requires a numeric clinic id: "12" loads the resources whose parent is 12,
            // and a non-numeric id throws before any lookup.
            chairs = CM.GetCalendarResourcesByParentId(int.Parse(ClinicId));
        }

        

        /// <summary>
        /// Checks if the chairs included in the bookingObject corresponds to any of the chairs of this clinic.
        /// </summary>
        /// <param name="DataObj"></param>
        /// <returns></returns>
        public override bool IsIncluded(PrireRel.Data.DataObject DataObj)
        {
            BookingObject baseBookingObject = null;
            baseBookingObject = (BookingObject)DataObj;
            // A booking without a chair list never matches, and an empty chair list also ends in
            // false after the loops.
            if (baseBookingObject.ChairIds == null)
                return false;

            foreach (int chairId in baseBookingObject.ChairIds)
            {
              foreach (ChairObject chair in chairs)
                  {
                    if (chair.ChairId == chairId)
                    {
                     return true;                      
                    }
                }                
            }
            return false;    
        }
    }
}
