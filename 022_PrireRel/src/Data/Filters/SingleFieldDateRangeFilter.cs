/*
 * Widens both bounds to whole days: a start at 14:20 becomes 00:00:00 of that day, and an end at
 * 09:00 becomes 23:59:59 of its day.
 */
using System;
using PrireRel.Data.PropertyAttributes;

namespace PrireRel.Data.Filters
{
    public class SingleFieldDateRangeFilter : SingleFieldDateTimeRangeFilter
    {
        public SingleFieldDateRangeFilter(string FieldName, DateTime StartDate, DateTime EndDate)
            : base(FieldName, new DateTime(StartDate.Year, StartDate.Month, StartDate.Day, 0,0,0), new DateTime(EndDate.Year, EndDate.Month, EndDate.Day, 23, 59, 59))
        {
        }
        
    }
}
