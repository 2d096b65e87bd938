/*
 * Declares a read-only patient view that adds clinic, home county, school and orto status details
 * to the inherited person and entity members.
 */
using System;

namespace PrireRel.Interfaces
{
    /// <summary>
    /// Patient details
    /// </summary>
    public interface IPatient : IPerson, IEntity
    {
        int? ClinicId { get; }

        int? HomeCountyCode { get; }

        string SchoolClass { get; }

        int? SchoolCode { get; }

        int? SchoolDistrictCode { get; }

        string OrtoStatus { get; }

        /// <summary>
        /// Nullable, so a patient may have no orto status date.
        /// </summary>
        DateTime? OrtoStatusDate { get; }
    }
}
