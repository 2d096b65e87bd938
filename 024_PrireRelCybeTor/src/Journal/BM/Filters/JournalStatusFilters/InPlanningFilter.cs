/*
 * A StatusFilter that includes items whose first status history entry has one of the five listed
 * codes.
 */
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters
{
    /// <summary>
    /// InPlanningFilter
    /// </summary>
    public class InPlanningFilter : StatusFilter
    {
        public InPlanningFilter()
            : base(new string[] { "TMTAB01", "TMTABB01", "TMTABB03", "TMTABB07", "TMTABD01" })
        {
        }
    }
}
