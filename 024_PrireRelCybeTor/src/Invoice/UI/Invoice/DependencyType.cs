
namespace PrireRel.CybeTor.Invoice.UI.Invoice
{
	/// <summary>
	/// Summary description for DependencyType.
	/// </summary>
	public enum DependencyType
	{
		/// <summary>
		/// No explicit values, so reordering members changes their stored numbers.
		/// </summary>
		inclusive,
		exclusive,
		locationExclusive
	}


}
