using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Filters
{
    /// <summary>
    /// EditedPriorityFilter
    /// </summary>
    public class EditedPriorityFilter : BaseJournalItemFilter
    {
        /// <summary>
        /// Checks priority and allow priorities registrered with import xml file
        /// </summary>
        /// <param name="jbm">JournalBaseItem</param>
        /// <returns>bool</returns>
        public override bool IsIncluded(Model.JournalBaseItem jbm)
        {
            // Non-diagnose items are always excluded.
            if (jbm is DiagnoseItem)
            {
                // Priority 9 is excluded; every other diagnose priority passes.
                if ((jbm as DiagnoseItem).Status.Priority != 9)
                    return true;
            }
            return false;
        }
    }
}
