/*
 * Selects patients by gender, read from the parity of the last character of the Cpr value.
 * SetCriteriaValues passes the chosen enum value as the "gender" criteria item, and IsIncluded
 * derives the gender from a loaded patient.
 */
using PrireRel.Data.Filters;
using PrireRel.Data;
using System.Reflection;
using log4net;

namespace PrireRel.CybeTor.Patient.DL.Filters
{
    public class GenderFilter : DataFilter 
    {
        public enum Gender
        {
            Female = 0,
            Male = 1
        }

        private Gender _gender;
        public ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        public GenderFilter(Gender gender)
        {
            _gender = gender;
        }

        public override void SetCriteriaValues(ref DataObject Criteria)
        {
            Criteria.SetItem("gender", _gender);
        }
        override public bool IsIncluded(DataObject DataObj)
        {
            PatientObject patientObj = (PatientObject)DataObj;
            string CPR = patientObj.Cpr;

            // A missing or empty Cpr excludes the patient, whichever gender was chosen.
            if (CPR == null || CPR == "")
            {
                return false;
            }

            // The last character must be a digit for int.Parse to succeed. Even digits mean Female
            // and odd digits mean Male, so a Cpr ending in 4 matches only Female.
            int gender = int.Parse(CPR.Substring(CPR.Length - 1));

            if(gender % 2 == 0 && _gender == Gender.Female)
            {
                return true;
            }
            if (gender % 2 == 1 && _gender == Gender.Male)
            {
                return true;
            }
            return false;
        }
    }
}
