/*
 * Manages the PUF schema for one entity in the same way as the other one-item managers. After each
 * save it adds a Healthcare home-visit continuation item whose text summarises the schema.
 */
using System;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Child.BM.PUFSchema
{
    public class PUFSchemaBusinessManager : GenericOneItemManager
    {
        public PUFSchemaBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM) : base (entityId, JRM, JEM)
        {
        }

        public override JournalSchemaDataObject newDataObject()
        {
            return new PUFSchemaDataObject();
        }

        protected override string getDiagnoseCode()
        {
            return DIAGNOSE_CODE;
        }

        protected override string getInternvetionCode()
        {
            return INTERVENTION_CODE;
        }

        /// <summary>
        /// Base save handling runs before the continuation item is created. The cast throws if the
        /// saved object is not a PUFSchemaDataObject.
        /// </summary>
        protected override void OnJournalSchemaSaved(
            JournalSchemaDataObject journalSchemaDataObject)
        {
            base.OnJournalSchemaSaved(journalSchemaDataObject);
            AddJournalContinuationItems((PUFSchemaDataObject) journalSchemaDataObject, _entityId);
        }

        internal void AddJournalContinuationItems(PUFSchemaDataObject obj, int entityId)
        {
            ContinuationBusinessManager manager = new ContinuationBusinessManager(entityId);
            ContinuationItem item = new ContinuationItem();
            item.ContinuationCategory = enumContinuationCategory.Healthcare;
            item.ContinuationType = enumContinuationType.HomeVisit;
            item.Text = GenerateContinuationNote(obj);
            manager.add(item);
        }

        /// <summary>
        /// The note's shape depends only on IsAnyQuestionAnsweredANotNormalAnswer, and
        /// ListOfNotNormalAnswers is copied in as is. Both are public fields on the data object
        /// that this method reads but never computes, so they must be set before the save for the
        /// long form to appear.
        /// </summary>
        internal string GenerateContinuationNote(PUFSchemaDataObject obj)
        {
            ContinuationNoteBuilder sb = new ContinuationNoteBuilder();
            if (obj.IsAnyQuestionAnsweredANotNormalAnswer) {
                sb.AppendLine(String.Format("{0} " + "- PUF skema gemt med afvigende flueben.", obj.Visitationsdato.ToString("dd-MM-yyyy")));
                sb.AppendLine("");
                sb.AppendLine("Afvigende flueben:");
                sb.AppendLine(obj.ListOfNotNormalAnswers);
                sb.AppendLine("Handling/overvejelser:");
                sb.AppendLine(obj.Comment);
            } else {
                // Without deviating answers the note is a single line with the visit date, and the
                // list and comment are left out.
                sb.AppendLine(String.Format("{0} " + "- PUF skema gemt uden afvigende flueben.", obj.Visitationsdato.ToString("dd-MM-yyyy")));
            }
            return sb.ToString();
        }
        
        private static string DIAGNOSE_CODE = "DZ011A7";
        private static string INTERVENTION_CODE = "AUX30079";


    }
}
