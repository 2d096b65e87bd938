namespace PrireRel.ObdeRa.Framework
{
	/// <summary>
	/// Codes a task sends with an object push about its own object.
	/// </summary>
	public class UITask
	{
		public enum ObjectStatus
		{
			DataSaved
		}
	}
}
