using log4net;
using System.Reflection;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters
{
    /// <summary>
    /// CompletedFilter
    /// </summary>
    public class CompletedFilter : StatusFilter
    {
        /// <summary>
        /// Initializes a new instance of the <see cref="CompletedFilter"/> class.
        /// </summary>
        public CompletedFilter()
            : base(new string[] { "TMTABB10", "TMTABA05" })
        {
        }

        /// <summary>
        /// Determines whether [is included] [the specified JBM].
        /// </summary>
        /// <param name="jbm">The journal item.</param>
        /// <returns>
        /// <c>true</c> if [is included] [the specified JBM]; otherwise, <c>false</c>.
        /// </returns>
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
