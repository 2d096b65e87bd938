/*
 * Handles saving of alcohol questionnaire schemas and, after each save, files a healthcare
 * home-visit continuation item whose text sums up the schema. OnJournalSchemaSaved runs the base
 * save handling first and then AddJournalContinuationItems. That method builds the text with
 * GenerateContinuationNote and adds it through a new ContinuationBusinessManager for the same
 * entity. ALCOHOL_COURSE_TITLE_NOTE_CHILD_ID is passed both to the base class and to the note
 * builder.
 */
using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa.Parent.BM.AlcoholSchema
{
    public abstract class AlcoholJournalSchemaBusinessManager : GenericOneItemManagerWithEntityNotePrefix
	{
		public const string ALCOHOL_COURSE_TITLE_NOTE_CHILD_ID	= "ALCOHOL";

		protected AlcoholJournalSchemaBusinessManager(int entityId,JournalInterventionResultManager JRM, JournalEntryManager JEM)
			: base(entityId,JRM,JEM, ALCOHOL_COURSE_TITLE_NOTE_CHILD_ID)
		{
		}

        protected override void OnJournalSchemaSaved(JournalSchemaDataObject journalSchemaDataObject)
        {
            base.OnJournalSchemaSaved(journalSchemaDataObject);

            // The cast throws InvalidCastException if the saved schema is not an
            // AlcoholJournalSchemaDataObject.
            AddJournalContinuationItems((AlcoholJournalSchemaDataObject)journalSchemaDataObject, _entityId);
        }

        /// <summary>
        /// A method that takes the data inside the DataObject, uses it to generate a string, which is put in a continuation note
        /// </summary>
        /// <param name="obj"></param>
        /// <param name="entityId"></param>
        internal void AddJournalContinuationItems(AlcoholJournalSchemaDataObject obj, int entityId)
        {
            // A new manager and item are created on every call, so each save adds another
            // continuation item rather than updating an earlier one.
            ContinuationBusinessManager cont = new ContinuationBusinessManager(entityId);
            ContinuationItem cont_item = new ContinuationItem();
            cont_item.ContinuationCategory = enumContinuationCategory.Healthcare;
            cont_item.ContinuationType = enumContinuationType.HomeVisit;
            cont_item.Text = GenerateContinuationNote(obj);
            cont.add(cont_item);
        }

        internal string GenerateContinuationNote(AlcoholJournalSchemaDataObject obj)
        {
            ContinuationNoteBuilder CNB = new ContinuationNoteBuilder("Alkoholskema", obj.Visitationsdato, obj, ALCOHOL_COURSE_TITLE_NOTE_CHILD_ID);
            // The score line is left out when the parent declined or could not fill in the form,
            // while a referral does not affect it. Example: no-fill-in true with score 5 gives
            // only the decline line, but reference true with score 5 gives the referral line
            // followed by the score line.
            bool isScored = true;
            if (obj.AlcoholSummarizeNoFillIn != null)
            {
                if (obj.AlcoholSummarizeNoFillIn.Value)
                {
                    isScored = false;
                    CNB.AppendLine("Mor/far ønsker ikke at udfylde spørgeskema.");
                }
            }
            if (obj.AlcoholSummarizeReasons != null)
            {
                if (obj.AlcoholSummarizeReasons.Value)
                {
                    isScored = false;
                    // A null reason text is joined as an empty string, so the line ends right
                    // after the fixed prefix.
                    CNB.AppendLine("Det kan ikke lade sig gøre at udfylde skemaet på grund af " + obj.AlcoholSummarizeReasonsText);
                }
            }
            if (obj.AlcoholSummarizeReference != null)
            {
                if (obj.AlcoholSummarizeReference.Value)
                {
                    CNB.AppendLine("Henvist.");
                }
            }
            if (isScored && obj.AlcoholSummarizeScore >= 0) { CNB.AppendLine("Samlet score: " + obj.AlcoholSummarizeScore); }
            return CNB.ToString();
        }
    }
}
