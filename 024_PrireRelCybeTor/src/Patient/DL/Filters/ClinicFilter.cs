/*
 * Matches patients linked to one clinic id through any of three clinic fields. SetCriteriaValues
 * stores the id as the "clinicId" criteria item, and IsIncluded checks a loaded patient against
 * the same id.
 */
using System;
using PrireRel.Data.Filters;
using PrireRel.Data;
using System.Reflection;
using log4net;

namespace PrireRel.CybeTor.Patient.DL.Filters
{
    public class ClinicFilter : DataFilter 
    {
        private int _clinicId;

        public ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        public ClinicFilter(int clinicId)
        {
            _clinicId = clinicId;
        }

        public override void SetCriteriaValues(ref DataObject Criteria)
        {
            Criteria.SetItem("clinicId", _clinicId);
        }

        /// <summary>
        /// Checks the private, preferred ortho and preferred dental clinic ids in that order and
        /// returns true on the first equal one. A field with no value is skipped, so a patient with
        /// all three empty is excluded.
        /// </summary>
        override public bool IsIncluded(DataObject DataObj)
        {
            PatientObject patientObj = (PatientObject)DataObj;

            if (patientObj.PrivateClinicid != null)
            {
                if (patientObj.PrivateClinicid.Value == _clinicId)
                {
                    return true;
                }
            }

            if (patientObj.PreferredOrthoClinicid != null)
            {
                if (patientObj.PreferredOrthoClinicid.Value.Equals(_clinicId))
                {
                    return true;
                }
            }

            if (patientObj.PreferredDentalClinicid != null)
            {
                if (patientObj.PreferredDentalClinicid.Value.Equals(_clinicId))
                {
                    return true;
                }
            }

            return false;
        }
    }
}
