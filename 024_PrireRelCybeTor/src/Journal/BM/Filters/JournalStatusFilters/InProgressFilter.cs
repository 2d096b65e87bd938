/*
 * A StatusFilter that includes items whose first status history entry has one of the four listed
 * codes.
 */
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters
{
    /// <summary>
    /// InProgressFilter
    /// </summary>
    public class InProgressFilter : StatusFilter
    {
        public InProgressFilter()
            : base(new string[] { "TMTABB06", "TMTABB09", "TMTABA01", "TMTABD02" })
        {
        }
    }
}
