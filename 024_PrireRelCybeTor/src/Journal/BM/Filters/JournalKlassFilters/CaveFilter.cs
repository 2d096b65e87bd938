/*
 * A KlassFilter that includes only items whose SKS code is TMTAR07.
 */
namespace PrireRel.CybeTor.Journal.BM.Filters.JournalKlassFilters
{
    /// <summary>
    /// KlassFilter
    /// </summary>
    public class CaveFilter : KlassFilter
    {
        public CaveFilter()
            : base(new string[] { "TMTAR07" })
        {
        }
    }
}
