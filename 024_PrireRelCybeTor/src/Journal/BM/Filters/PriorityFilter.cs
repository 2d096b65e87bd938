/*
 * Includes only diagnose items whose status priority is 1, 3, 5 or 7. For example, priority 3
 * passes while 2 or 9 fail. Every item that is not a diagnose is excluded.
 */
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Filters
{
    /// <summary>
    /// PriorityFilter
    /// </summary>
    public class PriorityFilter : BaseJournalItemFilter
    {
        /// <summary>
        /// Check priority
        /// </summary>
        /// <param name="jbm">JournalBaseItem</param>
        /// <returns>bool</returns>
        public override bool IsIncluded(Model.JournalBaseItem jbm)
        {
            if (jbm is DiagnoseItem)
            {
                DiagnoseItem di = jbm as DiagnoseItem;
                if (di.Status.Priority == 1 || di.Status.Priority == 3 || di.Status.Priority == 5 || di.Status.Priority == 7)
                    return true;
            }
            return false;
        }
    }
}
