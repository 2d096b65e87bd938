/*
 * Patient id, CPR and name shared by patient-related data objects.
 */
using System;

namespace PrireRel.CybeTor.Util.Data
{
    public interface IPatientDataObject
    {
        Int32 PatientId { get; set; }
        String PatientCPR { get; set; }
        String PatientName { get; set; }
    }
}
