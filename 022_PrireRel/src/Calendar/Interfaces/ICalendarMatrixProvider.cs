/*
 * Returns time-slot matrices for a date range: chairs for a dentist, dentists for a chair, or, for
 * several chairs, a dictionary of slot lists keyed by int.
 */
namespace PrireRel.Calendar.Interfaces
{
    using System;
    using System.Collections.Generic;

    using PrireRel.General;

    public interface ICalendarMatrixProvider
    {
        TimeSlotObject[] GetChairMatrixForDentistId(int DentistId, DateTime StartDate, DateTime EndDate);

        TimeSlotObject[] GetDentistMatrixForChairId(int ChairId, DateTime StartDate, DateTime EndDate);

        Dictionary<int, List<TimeSlotObject>> GetDentistMatrixForChairIds(int[] ChairIds, DateTime StartDate, DateTime EndDate);
    }
}
