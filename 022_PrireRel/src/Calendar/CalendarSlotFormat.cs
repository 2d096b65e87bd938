namespace PrireRel.Calendar
{
    using System;

    /// <summary>
    /// Sets how the calendar draws an entry: Populate fills a slot (colour, text) from the entry
    /// in its Tag before the slot is drawn.
    /// </summary>
    public abstract class CalendarSlotFormat : IDisposable
    {
        protected CalendarSlotFormat()
        {
        }

        public abstract void Populate(CalendarSlot CS);

        public virtual void Dispose()
        {
        }
    }
}
