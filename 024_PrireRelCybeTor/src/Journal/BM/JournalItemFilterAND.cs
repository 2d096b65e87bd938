namespace PrireRel.CybeTor.Journal.BM
{
	/// <summary>
	/// Includes an item only when every child filter includes it; with no children every item
	/// is included.
	/// </summary>
	public class JournalItemFilterAND : BaseJournalItemFilter
	{
		public override bool IsIncluded(Model.JournalBaseItem jbm)
		{
			foreach (IJournalItemFilter fil in ChildFilters)
			{
				if (!fil.IsIncluded(jbm))
					return false;
			}
			return true;
		}
	}
}
