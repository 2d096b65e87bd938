/*
 * Plain data holder for an external vendor's identity and contact details, kept in public string
 * fields with no validation; VendorList fills one with fixed values.
 */
namespace PrireRel.CybeTor.IExternalVendor
{
    /// <summary>
	/// ExternalVendor
	/// </summary>
	public class ExternalVendor
	{
		#region constructors
		public ExternalVendor()
		{}
		#endregion

		#region members
		public string ID;
		public string Name;
		public string Address;
		public string ContractorId;
		public string CVR;
		public string Zip;
		public string City;
		public string Phone;
		public string Fax;
		public string Email;
		public string CountyCode;
		#endregion
	}
}
