namespace PrireRel.Calendar
{
    using System;
    using System.Drawing;
    using PrireRel.Calendar.Interfaces;

    /// <summary>
    /// One entry drawn as a block in a calendar column. The calendar's slot format chooses its
    /// band colour and text from the entry in Tag.
    /// </summary>
    public class CalendarSlot
    {
        public object Tag;
        public Color BandColor = Color.LightSteelBlue;
        public string Text = "";
        public Rectangle Bounds;
        public bool Selected;

        public CalendarSlot(ICalendarEntry entry)
        {
            Tag = entry;
        }

        public ICalendarEntry Entry
        {
            get { return (ICalendarEntry)Tag; }
        }
    }
}
