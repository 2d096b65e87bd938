/*
 * Supplies a fixed list of external vendors. GetExternalVendors builds one ExternalVendor with
 * hard-coded contact, registration and identifier values and returns it in a new ArrayList.
 */
using System.Windows.Forms;
using System.Collections;
using PrireRel.CybeTor.Framework;
using PrireRel.Framework;
using PrireRel.Controls.Interfaces;
using PrireRel.Data;
using PrireRel.Data.Filters;
using log4net;
using PrireRel.CybeTor.IExternalVendor;

namespace PrireRel.CybeTor.DefaultExternalVendorList
{
	public class VendorList
	{
		public VendorList()
		{
		}

        /// <summary>
        /// Each call creates a new vendor and a new list, so a caller that changes the result
        /// leaves later calls unaffected.
        /// </summary>
        public ArrayList GetExternalVendors()
		{
			ExternalVendor externalVendor = new ExternalVendor();
			
			externalVendor.Address = "Eksempelvej 1";
			externalVendor.City = "København";
			externalVendor.ContractorId = "99787"; 
			externalVendor.CountyCode = "461";
			externalVendor.CVR = "1234567890";
			externalVendor.Email = "vendor@mail.example";
			externalVendor.Fax = "00000000";
			externalVendor.ID = "883344552233";
			externalVendor.Name = "PrireRel a/s";
			externalVendor.Phone = "00000001";
			externalVendor.Zip = "1662";

			return new ArrayList { externalVendor };
		}
	}
}
