using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.UI.NotesView;

namespace PrireRel.CybeTor.Journal.BM.Filters
{
    /// <summary>
    /// Filter on items that are a part of an imported department journal
    /// (e g diagnoses and interventions)
    /// </summary>
    public class ImportedJournalFilter : BaseJournalItemFilter
    {
        /// <summary>
        /// Is journal item included
        /// </summary>
        public override bool IsIncluded(Model.JournalBaseItem jbm)
        {
            // Only diagnoses have have parent-diagnosis with status
            DiagnoseItem di = jbm as DiagnoseItem;
            if (di != null && di.ParentDiagnose != null)
            {
                // Only a diagnose whose parent has this status is excluded; all other items pass.
                if (di.ParentDiagnose.Status.SKScode == "TMTABA04")
                    // Ignore items belonging to imported journals
                    return false;
            }
            return true;
        }
    }
}
