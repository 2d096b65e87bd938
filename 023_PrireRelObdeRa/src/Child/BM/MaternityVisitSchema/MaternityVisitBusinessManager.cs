/*
 * Turns a saved maternity home-visit schema into a follow-up note. After the base save handling,
 * the saved object is cast to JournalSchemaMaternityVisitDataObject and stored as one
 * Healthcare/HomeVisit continuation item, whose text GenerateContinuationNote builds. The note has
 * three sections in a fixed order. Each section lists a Danish label for every ticked checkbox and
 * passes the section's nullable no-comments flag and its comment to the ContinuationNoteBuilder.
 */
using System.Collections.Generic;
using NullableTypes;

namespace PrireRel.ObdeRa.Child.BM.MaternityVisitSchema
{
    public class MaternityVisitBusinessManager : PrireRel.ObdeRa.Journal.BM.GenericOneItemManager
    {
        /// <summary>
        /// Static codes supplied to the base through the two overridden getters; every instance
        /// reports the same pair.
        /// </summary>
        private static string DIAGNOSE_CODE = "DZ010T";
        private static string INTERVENTION_CODE = "AUX30064";

        public MaternityVisitBusinessManager(int entityId, PrireRel.Journal.JournalInterventionResultManager JRM, PrireRel.Journal.JournalEntryManager JEM)
            : base(entityId, JRM, JEM)
        { 
        }


        public override PrireRel.Journal.JournalSchemaDataObject newDataObject()
        {
            return new PrireRel.ObdeRa.Child.BM.MaternityVisitSchema.JournalSchemaMaternityVisitDataObject();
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
        /// The base handling runs before the continuation item is added, so an exception there
        /// leaves no item behind.
        /// </summary>
        protected override void OnJournalSchemaSaved(PrireRel.Journal.JournalSchemaDataObject journalSchemaDataObject)
        {
            base.OnJournalSchemaSaved(journalSchemaDataObject);

            // Throws InvalidCastException if the saved object is not the type newDataObject
            // creates.
            AddJournalContinuationItems((JournalSchemaMaternityVisitDataObject)journalSchemaDataObject);
        }

        private void AddJournalContinuationItems(JournalSchemaMaternityVisitDataObject data)
        {
            var cbm = new Journal.BM.ContinuationBusinessManager(_entityId);
            var obj = new Journal.BM.ContinuationItem();

            obj.ContinuationCategory = Journal.BM.enumContinuationCategory.Healthcare;
            // HomeVisit, rather than Consultation, is the continuation type for this schema.
            obj.ContinuationType = Journal.BM.enumContinuationType.HomeVisit;
            obj.Text = GenerateContinuationNote(data);
            

            cbm.add(obj);
        }
        /// <summary>
        /// Unlike the school-leaving note, these sections have no not-discussed case. The note
        /// title is taken as-is from SchemaTitel and dated with VisitationDate.
        /// </summary>
        internal string GenerateContinuationNote(JournalSchemaMaternityVisitDataObject data)
        {
            var cnb = new Journal.BM.ContinuationNoteBuilder(data.SchemaTitel, data.VisitationDate);

            var checkboxes = new List<string>();

            if (data.ExAndObsCyanotic) checkboxes.Add("Cyanotisk");
            if (data.ExAndObsMottled) checkboxes.Add("Marmoreret");
            if (data.ExAndObsIcteric) checkboxes.Add("Icterisk");
            if (data.ExAndObsSearchReflex) checkboxes.Add("Sutte / søgerefleks");
            if (data.ExAndObsCleft) checkboxes.Add("Læbe / ganespalte");
            if (data.ExAndObsTightTongues) checkboxes.Add("Stramt tungebånd");
            if (data.ExAndObsSkin) checkboxes.Add("Hud");
            if (data.ExAndObsNavel) checkboxes.Add("Navle");
            if (data.ExAndObsUrination) checkboxes.Add("Vandladning");
            if (data.ExAndObsStool) checkboxes.Add("Afføring");
            if (data.ExAndObsOther) checkboxes.Add("Andet");
            // "Henvist" is added last, so when ticked it always ends this section's label list.
            if (data.ExAndObsReferred) checkboxes.Add("Henvist");

            // A null ExAndObsNoComments counts as false. For example, a null flag with only
            // Cyanotic ticked gives a section listing "Cyanotisk" followed by ExAndObsComment.
            cnb.AddSection("Undersøgelser og observationer", checkboxes, data.ExAndObsNoComments ?? false, data.ExAndObsComment);

            // Each section starts from a fresh list, so labels from the previous section are not
            // carried over.
            checkboxes = new List<string>();

            if (data.ContactLax) checkboxes.Add("Sløv / slap");
            if (data.ContactReactionOnStimuli) checkboxes.Add("Reaktion på stimuli");
            if (data.ContactQuivers) checkboxes.Add("Sitrer");
            if (data.ContactOther) checkboxes.Add("Andet");
            if (data.ContactReferred) checkboxes.Add("Henvist");

            cnb.AddSection("Kontakt", checkboxes, data.ContactNoComments ?? false, data.ContactComment);

            checkboxes = new List<string>();

            if (data.NutritionAdditionMme) checkboxes.Add("Tilskud af MME");
            if (data.NutritionOnlyMme) checkboxes.Add("Udelukkende MME");
            if (data.NutritionRegurgigation) checkboxes.Add("Gylp");
            if (data.NutritionFeedingTechnique) checkboxes.Add("Sutteteknik");
            if (data.NutritionMealFrequency) checkboxes.Add("Måltidshyppighed");
            if (data.NutritionOther) checkboxes.Add("Andet");
            if (data.NutritionReferred) checkboxes.Add("Henvist");

            cnb.AddSection("Spisning og ernæring", checkboxes, data.NutritionNoComments ?? false, data.NutritionComment);
            // The returned text is the builder's rendering of the three sections in the order they
            // were added.
            return cnb.ToString();
        }
    }
}
