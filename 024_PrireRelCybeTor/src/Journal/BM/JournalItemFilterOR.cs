namespace PrireRel.CybeTor.Journal.BM
{
	/// <summary>
	/// Includes an item when at least one child filter includes it; with no children no item is
	/// included.
	/// </summary>
	public class JournalItemFilterOR : BaseJournalItemFilter
	{
		public override bool IsIncluded(Model.JournalBaseItem jbm)
		{
			foreach (IJournalItemFilter fil in ChildFilters)
			{
				if (fil.IsIncluded(jbm))
					return true;
			}
			return false;
		}
	}
}
