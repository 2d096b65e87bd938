using log4net;
using System.Reflection;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters
{
    /// <summary>
    /// CancelledFilter
    /// </summary>
    public class CancelledFilter : StatusFilter
    {
        /// <summary>
        /// Defaults this instance.
        /// </summary>
        public CancelledFilter()
            : base(new string[] { "TMTABB04", "TMTABB05", "TMTABB08", "TMTABA04" })
        {
        }

        /// <summary>
        /// Ises the included.
        /// </summary>
        /// <param name="jbm">The journal item.</param>
        /// <returns>True, if journal item is included, else false</returns>
        public override bool IsIncluded(JournalBaseItem jbm)
        {
            return base.IsIncluded(jbm);
        }

        /// <summary>
        /// The log
        /// </summary>
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
