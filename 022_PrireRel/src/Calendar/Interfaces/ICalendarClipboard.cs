/*
 * Pastes clipboard calendar content at a date onto the given resources, taking weekend visibility
 * into account.
 */
namespace PrireRel.Calendar.Interfaces
{
    using System;

    public interface ICalendarClipboard
    {
        void Paste(DateTime DT, ICalendarResource[] Resources, bool showSaturday, bool showSunday);
    }
}
