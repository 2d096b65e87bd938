/*
 * A minimal calendar resource: an integer id and a name.
 */
namespace PrireRel.Calendar.Interfaces
{
    public interface ICalendarResource
    {
        int CalendarResourceId { get; }

        string CalendarResourceName { get; }

    }
}
