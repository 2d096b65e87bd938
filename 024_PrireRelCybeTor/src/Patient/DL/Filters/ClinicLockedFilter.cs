/*
 * Selects patients whose preferred ortho or preferred dental clinic is locked, using a fixed
 * criteria item and no constructor arguments.
 */
using PrireRel.Data.Filters;
using PrireRel.Data;
using System.Reflection;
using log4net;

namespace PrireRel.CybeTor.Patient.DL.Filters
{
    public class ClinicLockedFilter : DataFilter 
    {
        public ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        public ClinicLockedFilter()
        {
        }

        /// <summary>
        /// The item is always true, so this filter cannot select unlocked patients.
        /// </summary>
        public override void SetCriteriaValues(ref DataObject Criteria)
        {
            Criteria.SetItem("isClinicLocked", true);
        }

        /// <summary>
        /// A flag with no value counts as unlocked, and either flag being true is enough to include
        /// the patient.
        /// </summary>
        override public bool IsIncluded(DataObject DataObj)
        {
            PatientObject patientObj = (PatientObject)DataObj;
            if (patientObj.IsPreferredOrthoClinicLocked != null && patientObj.IsPreferredOrthoClinicLocked.Value == true)
                return true;
            if (patientObj.IsPreferredDentalClinicLocked != null && patientObj.IsPreferredDentalClinicLocked.Value == true)
                return true;
            return false;
        }
    }
}
