/*
 * Builds a journal operation attaching a material to an intervention: the intervention's GepjId
 * goes into GepjId and the material's into AssocId, and each setter also records the value in
 * Items.
 */
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Backend
{
    //inweb: associateObjects/gepjId;123;assocId;321; gepjId must be an intervention, assocId MUST be the material..

    internal class AddMaterialtoInterventionOperation : BaseJournalOperation
    {
        public AddMaterialtoInterventionOperation(InterventionItem intervention, MaterialItem material)
        {
            Operation = JournalOperation.addMaterialToIntervention;
            GepjId = intervention.GepjId;
            AssocId = material.GepjId;
        }

         /// <summary>
         /// Replaces the base text, which shows SKSCode and Location, with just the two linked ids.
         /// </summary>
         public override string ToString()
        {
            return GetType().Name 
                + " Associate (GepjId: " + GepjId + " , Assoc: " + AssocId +")";
                
        }
    }
}
