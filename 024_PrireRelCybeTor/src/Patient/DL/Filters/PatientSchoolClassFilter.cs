/*
 * Selects patients whose school class starts with a given text, ignoring case. The comparison type
 * is forced to StartsWith after the base constructor runs.
 */
using System;
using PrireRel.Data.Filters;
using PrireRel.Data.PropertyAttributes;
using PrireRel.Data;

namespace PrireRel.CybeTor.Patient.DL.Filters
{
    public class PatientSchoolClassFilter : SingleFieldFilter
    {
        public PatientSchoolClassFilter(string schoolClass)
            : base("schoolClass", schoolClass)
        {
            _compareType = CompareAttribute.Types.StartsWith;
        }

        public override bool IsIncluded(DataObject DataObj)
        {
            PatientObject patient = DataObj as PatientObject;
            if (patient != null && _compareType == CompareAttribute.Types.StartsWith)
            {
                // A null class becomes empty text, and empty text passes the prefix test only when
                // Value is itself empty.
                string result = patient.SchoolClass ?? "";
                // A search for "1" would otherwise also match classes starting with "10". So "1b"
                // passes while "10a" is rejected; any other value uses a plain prefix test.
                if (Value == "1")
                {
                    if (result.StartsWith(Value, StringComparison.CurrentCultureIgnoreCase) && !result.StartsWith("10", StringComparison.CurrentCultureIgnoreCase))
                        return true;
                }
                else
                {
                    if (result.StartsWith(Value, StringComparison.CurrentCultureIgnoreCase))
                        return true;
                }
            }
            return false;
        }
    }
}
