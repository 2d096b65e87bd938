namespace PrireRel.ObdeRa.MedCom.UI.Address
{
	/// <summary>
	/// Raised by MedComAddressImportThread when an import has finished or failed.
	/// </summary>
	public delegate void MedComAddressImportDoneEventHandler(object sender, MedComAddressImportEventArgs e);
}
