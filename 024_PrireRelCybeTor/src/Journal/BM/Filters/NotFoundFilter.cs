namespace PrireRel.CybeTor.Journal.BM.Filters
{
    /// <summary>
    /// Not Found Filter excludes everything.
    /// </summary>
    public class NotFoundFilter : BaseJournalItemFilter
    {
        public override bool IsIncluded(Model.JournalBaseItem jbm)
        {
            // Used where a lookup finds nothing, so the result list is empty.
            return false;
        }
    }
}
