/*
 * Builds a journal operation linking an intervention to a diagnose: the diagnose's GepjId goes
 * into GepjId and the intervention's into AssocId, and each setter also records the value in
 * Items.
 */
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Backend
{
    // inweb: associateObjects/gepjId;123;assocId;321;
    // gepjId MUST be a diagnose, assocId must be an intervention

    internal class AddInterventionToDiagnoseOperation : BaseJournalOperation
    {
        public AddInterventionToDiagnoseOperation(DiagnoseItem diagnose, InterventionItem intervention)
        {
            Operation = JournalOperation.addInterventionToDiagnose;
            GepjId = diagnose.GepjId;
            AssocId = intervention.GepjId;
        }

        public override string ToString()
        {
            // Replaces the base text, which shows SKSCode and Location, with just the two linked
            // ids.
            return GetType().Name 
                + " Associate (GepjId: " + GepjId + " , Assoc: " + AssocId +")";
                
        }
    }
}
