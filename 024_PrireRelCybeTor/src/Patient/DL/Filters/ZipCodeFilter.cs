/*
 * Selects patients whose first or second zip code equals a given text. SetCriteriaValues stores
 * the text as the "zip" criteria item, and IsIncluded compares a loaded patient's zip values after
 * converting them to text.
 */
using System;
using PrireRel.Data.Filters;
using PrireRel.Data;
using System.Reflection;
using log4net;
namespace PrireRel.CybeTor.Patient.DL.Filters
{
    public class ZipCodeFilter : DataFilter 
    {
        private string _zipCode;
        public ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        public ZipCodeFilter(string zipCode)
        {
            _zipCode = zipCode;
        }

        public override void SetCriteriaValues(ref DataObject Criteria)
        {
            Criteria.SetItem("zip", _zipCode);
        }

        override public bool IsIncluded(DataObject DataObj)
        {
            PatientObject patientObj = (PatientObject)DataObj;

            string zip1 = patientObj.Zip1.ToString();
            string zip2 = patientObj.Zip2.ToString(); ;

            // The match is exact and ordinal, so "2100" matches neither zip text "21000" nor "
            // 2100".
            if (zip1 != null && zip1.Equals(_zipCode))
                return true;

            if (zip2 != null && zip2.Equals(_zipCode))
                return true;
            
            return false;
        }
    }
}
