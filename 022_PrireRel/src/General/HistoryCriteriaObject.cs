namespace PrireRel.General
{
	using PrireRel.Data;

	/// <summary>
	/// Represents a criteria for searching for Historys.
	/// </summary>
	public class HistoryCriteriaObject : HistoryObject
	{
		/// <summary>
		/// Constructs a HistoryCriteriaObject
		/// </summary>
		public HistoryCriteriaObject()
		{
		}
	}
}
