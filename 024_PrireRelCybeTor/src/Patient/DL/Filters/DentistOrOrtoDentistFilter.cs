/*
 * Matches patients whose dentist id or ortho dentist id equals one given id, passed to the base
 * filter under the field name "dentistIdAndOrtoDentistId".
 */
using System;
using PrireRel.Data.Filters;
using PrireRel.Data;

namespace PrireRel.CybeTor.Patient.DL.Filters
{
    public class DentistOrOrtoDentistFilter : SingleFieldFilter
    {
        public DentistOrOrtoDentistFilter(int DentistId)
            : base("dentistIdAndOrtoDentistId", DentistId)
        {

        }

        public override bool IsIncluded(DataObject DataObj)
        {
            PatientObject patient = DataObj as PatientObject;
            if (patient.Dentistid != null)
            {
                // The int id is compared as decimal text with the base filter's Value, so id 42
                // matches only when Value is "42".
                if (patient.Dentistid.Value.ToString().Equals(Value))
                    return true;
            }
            if (patient.OrthoDentistid != null)
            {
                if (patient.OrthoDentistid.Value.ToString().Equals(Value))
                    return true;
            }
            return false;
        }
    }
}
