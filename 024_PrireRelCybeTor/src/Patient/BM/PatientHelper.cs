using System;
using System.Collections.Generic;
using System.Linq;

using PrireRel.CybeTor.Patient.DL;
using PrireRel.CybeTor.Data;
using PrireRel.Data;
using PrireRel.Data.Filters;

namespace PrireRel.CybeTor.Patient.BM
{
    public class PatientHelper
    {
        /// <summary>
        /// Returns null when the data manager has no patient with this id.
        /// </summary>
        public static PatientObject GetPatient(int PatientId)
        {
            Object o = DataManagerFactory.PatientDataManager.GetObjectByID(PatientId.ToString());
            if (o == null)
                return null;
            else
                return (PatientObject)o;
        }

        /// <summary>
        /// Get a patient with the specified CPR number
        /// </summary>
        /// <param name="cpr">The CPR</param>
        /// <returns>The patient or null</returns>
        public static PatientObject GetPatientByCPR(string cpr)
        {
            // Dashes are removed before the lookup, so "123456-7890" and "1234567890" find the
            // same patient. A null cpr throws at Replace.
            DataList data = DataManagerFactory.PatientDataManager.GetDataList(new SingleFieldFilter("cpr", cpr.Replace("-", "")));
            if (data.Count == 0)
                return null;
            // Only the first match is returned if more than one patient has this number.
            return (PatientObject)data.First;
        }

        /// <summary>
        /// Finds patients by a list of id's.
        /// </summary>
        /// <param name="ids">The list of ids</param>
        public static PatientObject[] FindPatientsByIds(IEnumerable<int> ids)
        {
            // Ids with no patient are skipped, so the array can be shorter than the input. Order
            // follows the input, and a repeated id returns that patient again.
            List<PatientObject> patientObj = new List<PatientObject>();

            foreach (int intId in ids)
            {
                // Each id is a separate GetObjectByID call.
                PatientObject patient_obj = GetPatient(intId);
                if (patient_obj != null){
                    patientObj.Add(patient_obj);
                }
            }
            return patientObj.ToArray();
        }
    }
}
