using PrireRel.Data;

namespace PrireRel.ObdeRa.MedCom.DL
{
	/// <summary>
	/// MedComAddressCriteria Description
	/// </summary>
	public class MedComAddressCriteria : MedComAddressObject
	{
		#region Constructors
		/// <summary>
		/// MedComAddressCriteria initialization
		/// </summary>
		public MedComAddressCriteria()
		{
		}
		#endregion
	}
}
