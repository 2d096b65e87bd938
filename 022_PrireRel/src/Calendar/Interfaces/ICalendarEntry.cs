/*
 * Describes a calendar item: its start, end and length, its primary and secondary resource ids,
 * and whether it belongs in a resource view at a date.
 */
namespace PrireRel.Calendar.Interfaces
{
    using System;
    using System.Collections.Generic;

    public interface ICalendarEntry
    {
        DateTime CEStartTime { get; }
        DateTime CEEndTime { get; }

        List<int> CEPrimaryResourceIds { get; }

        List<int> CESecondaryResourceIds { get; }

        int CELength { get; }

        bool CEIsIncluded(Interfaces.ICalendarResource[] Resources, DateTime DT);
    }
}
