/*
 * Turns an intervention into a createIntervention operation carrying its GepjId, SKS code and
 * location list. AssocId takes the parent intervention's GepjId; with no parent it stays at 0 and
 * is never written into Items.
 */
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Backend
{
    internal class CreateInterventionOperation : BaseJournalOperation
    {
        public CreateInterventionOperation(InterventionItem intervention)
        {
            Operation = JournalOperation.createIntervention;
            GepjId = intervention.GepjId;
            SKSCode = intervention.SKSCode;
            Location = JournalHelper.ConvertJLOToArrayList(intervention.Location.Locations);
            if (intervention.ParentIntervention != null)
            {
                AssocId = intervention.ParentIntervention.GepjId;
            }

        }
    }
}
