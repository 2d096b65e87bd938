/*
 * A StatusFilter that includes items whose first status history entry has one of the three listed
 * codes.
 */
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters
{
    /// <summary>
    /// MarkedAsErrorFilter
    /// </summary>
    public class MarkedAsErrorFilter : StatusFilter
    {
        public MarkedAsErrorFilter()
            : base(new string[] { "TMTABA02", "TMTABB02", "TMTABD03" })
        {
        }
    }
}
