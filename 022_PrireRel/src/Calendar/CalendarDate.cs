namespace PrireRel.Calendar
{
    using System;
    using PrireRel.Calendar.Interfaces;

    /// <summary>
    /// The date of a calendar column, given to the calendar's callers among the column's resources.
    /// </summary>
    public class CalendarDate : ICalendarResource
    {
        public DateTime ResourceDate;

        public CalendarDate(DateTime date)
        {
            ResourceDate = date.Date;
        }

        /// <summary>
        /// The date as yyyyMMdd.
        /// </summary>
        public int CalendarResourceId
        {
            get { return ResourceDate.Year * 10000 + ResourceDate.Month * 100 + ResourceDate.Day; }
        }

        public string CalendarResourceName
        {
            get { return ResourceDate.ToShortDateString(); }
        }
    }
}
