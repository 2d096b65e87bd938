namespace PrireRel.CybeTor.WaitingListCategory.DL
{
	/// <summary>
	/// Summary description for WaitingListCategoryCriteriaObject.
	/// </summary>
	public class WaitingListCategoryCriteriaObject: PrireRel.CybeTor.WaitingListCategory.DL.WaitingListCategoryObject
	{
		/// <summary>
		/// Criteria objects reuse every field of the category record and differ only in the XML
		/// element name, so a find request is recognised as criteria rather than a record.
		/// </summary>
		public override string EntityTag()
		{
			return "waitingListCategoryCriteria";
		}
	}
} //end namespace PrireRel.CybeTor.WaitingListCategory.DL
