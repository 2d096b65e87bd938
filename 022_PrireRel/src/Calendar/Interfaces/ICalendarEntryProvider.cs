/*
 * Supplies calendar entries as a DataList for a date range, filtered by dentist, chair, clinic, or
 * clinic plus one dentist. The two clinic variants also take a resource provider.
 */
namespace PrireRel.Calendar.Interfaces
{
    using System;

    using PrireRel.Data;

    public interface ICalendarEntryProvider
    {
        DataList GetEntriesByDentist(int DentistId, DateTime StartDate, DateTime EndDate);

        DataList GetEntriesByChair(int ChairId, DateTime StartDate, DateTime EndDate);

        DataList GetEntriesByClinic(int ClinicId, DateTime StartDate, DateTime EndDate, ICalendarResourceProvider CM);

        DataList GetEntriesByClinicSingleUser(int ClinicId, int DentistId, DateTime StartDate, DateTime EndDate, ICalendarResourceProvider CM);
    }
}
