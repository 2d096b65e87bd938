/*
 * Selects patients whose first or second street address begins with a given text, ignoring case.
 * The constructor gives the base filter the field name "streetAddress" and the StartsWith
 * comparison. IsIncluded repeats the same test on a loaded patient object.
 */
using System;
using PrireRel.Data.Filters;
using PrireRel.Data;
using PrireRel.Data.PropertyAttributes;
using System.Reflection;
using log4net;

namespace PrireRel.CybeTor.Patient.DL.Filters
{
    public class AddressFilter : SingleFieldFilter
    {
        private string _address;

        public ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public AddressFilter(string address)
            : base("streetAddress", address, CompareAttribute.Types.StartsWith)
        {
            _address = address;
        }

        /// <summary>
        /// Example: a filter for "Main" accepts "main st 4" on either address line. A null line is
        /// skipped, so a patient with both lines null is excluded.
        /// </summary>
        override public bool IsIncluded(DataObject DataObj)
        {
            PatientObject patientObj = (PatientObject)DataObj;

            String address1 = patientObj.Streetaddress1;
            String address2 = patientObj.Streetaddress2;

            if (address1 != null && address1.ToLower().StartsWith(_address.ToLower()))
                return true;

            if (address2 != null && address2.ToLower().StartsWith(_address.ToLower()))
                return true;

            return false;
        }
    }
}
