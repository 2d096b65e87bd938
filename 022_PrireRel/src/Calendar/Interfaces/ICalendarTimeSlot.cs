/*
 * A slot that pairs a primary id and a secondary id with a start time and a length.
 */
namespace PrireRel.Calendar.Interfaces
{
    using System;

    public interface ICalendarTimeSlot
    {
        int PrimaryId { get; }

        int SecondaryId { get; }

        int Length { get; }

        DateTime StartTime { get; }
    }
}
