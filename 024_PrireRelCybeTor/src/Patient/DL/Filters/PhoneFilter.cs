/*
 * Selects patients with any phone number beginning with a given text. SetCriteriaValues stores the
 * text as the "phone" criteria item, and IsIncluded tests a loaded patient's private, mobile and
 * normal numbers in that order.
 */
using System;
using PrireRel.Data.Filters;
using PrireRel.Data;
using System.Reflection;
using log4net;

namespace PrireRel.CybeTor.Patient.DL.Filters
{
    public class PhoneFilter : DataFilter 
    {
        private string _phoneNumber;
        public ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        public PhoneFilter(string phoneNumber)
        {
            _phoneNumber = phoneNumber;
        }

        public override void SetCriteriaValues(ref DataObject Criteria)
        {
            Criteria.SetItem("phone", _phoneNumber);
        }

        override public bool IsIncluded(DataObject DataObj)
        {
            PatientObject patientObj = (PatientObject)DataObj;
            string phone1 = patientObj.PrivatePhonenumber;
            string phone2 = patientObj.MobilePhonenumber;
            string phone3 = patientObj.NormalPhonenumber;

            // Each test is a case-sensitive prefix match, and null numbers are skipped. The first
            // match includes the patient, so "555" matches a mobile number "5551234" even when the
            // private number is null.
            if (phone1 != null && phone1.StartsWith(_phoneNumber))
                return true;

            if (phone2 != null && phone2.StartsWith(_phoneNumber))
                return true;

            if (phone3 != null && phone3.StartsWith(_phoneNumber))
                return true;

            return false;
        }
    }

}
