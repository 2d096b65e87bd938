namespace PrireRel.Calendar
{
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using PrireRel.Calendar.Interfaces;

    /// <summary>
    /// One column of the calendar: a date and the resources (chair, dentist) it shows, with the
    /// slots of the entries that fall in it.
    /// </summary>
    public class CalendarColumn
    {
        public DateTime _Date;
        public ICalendarResource[] Resources;
        public List<CalendarSlot> Slots = new List<CalendarSlot>();
        public Rectangle Bounds;

        public CalendarColumn(DateTime date, ICalendarResource[] resources)
        {
            _Date = date.Date;
            Resources = resources;
        }

        /// <summary>
        /// The date first, then the column's own resources, as the entries and callers expect them.
        /// </summary>
        public ICalendarResource[] ResourcesWithDate()
        {
            List<ICalendarResource> list = new List<ICalendarResource>();
            list.Add(new CalendarDate(_Date));
            list.AddRange(Resources);
            return list.ToArray();
        }
    }
}
