/*
 * Includes only intervention items that JournalHelper does not report as stopped; every other item
 * type is excluded.
 */
using PrireRel.CybeTor.Journal.BM.Model;
using log4net;

namespace PrireRel.CybeTor.Journal.BM.Filters
{
    /// <summary>
    /// Status filter class
    /// </summary>
    public class InterventionStatusFilter : BaseJournalItemFilter
    {
        /// <summary>
        /// Handles arguement filtering
        /// </summary>
        public override bool IsIncluded(Model.JournalBaseItem jbm)
        {
            if (jbm is InterventionItem && !JournalHelper.IsInterventionStopped(jbm as InterventionItem))
                return true;
            return false;
        }
    }
}
