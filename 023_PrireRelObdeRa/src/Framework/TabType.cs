namespace PrireRel.ObdeRa.Framework
{
	/// <summary>
	/// Codes of the object pushes that tell the hosting tab to refresh.
	/// </summary>
	public enum TabType
	{
		Notification
	}
}
