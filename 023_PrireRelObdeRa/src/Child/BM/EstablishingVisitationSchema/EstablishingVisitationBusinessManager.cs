/*
 * Turns a saved home-visit journal schema into a follow-up note. The base manager creates the data
 * object through newDataObject and asks for the diagnose and intervention codes. After each save,
 * OnJournalSchemaSaved lets the base class finish, then files one home-visit continuation item.
 * The item's text is built by GenerateContinuationNote, which walks the schema's checkbox flags
 * section by section in a fixed order.
 */
using System.Collections.Generic;
using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema {

    public class EstablishingVisitationBusinessManager : GenericOneItemManager {

        public EstablishingVisitationBusinessManager( int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM)
            : base( entityId, JRM, JEM) {
        }

        /// <summary>
        /// OnJournalSchemaSaved casts the saved object back to this same type, so the two must stay
        /// in step.
        /// </summary>
        public override JournalSchemaDataObject newDataObject() {
            return new JournalSchemaEstablishingVisitationDataObject();
        }

        /// <summary>
        /// Both codes come from the static fields at the end of the class, so every instance
        /// reports the same values.
        /// </summary>
        protected override string getDiagnoseCode() {
            return DIAGNOSE_CODE;
        }

        protected override string getInternvetionCode() {
            return INTERVENTION_CODE;
        }

        /// <summary>
        /// The base save handling runs first, and the continuation item is added after it.
        /// </summary>
        protected override void OnJournalSchemaSaved( JournalSchemaDataObject journalSchemaDataObject) {
            base.OnJournalSchemaSaved( journalSchemaDataObject);

            // The cast throws InvalidCastException if the saved object is of any other schema
            // type.
            AddJournalContinuationItems( ( JournalSchemaEstablishingVisitationDataObject) journalSchemaDataObject);
        }

        private void AddJournalContinuationItems( JournalSchemaEstablishingVisitationDataObject data) {
            // A new continuation manager is created on every save, scoped to the same entity id
            // the journal managers were built with.
            var continuationItemManager = new ContinuationBusinessManager( _entityId);

            var item = new ContinuationItem();
            item.ContinuationCategory = enumContinuationCategory.Healthcare;
            item.ContinuationType = enumContinuationType.HomeVisit;
            item.Text = GenerateContinuationNote( data);
            // Exactly one item is added per save, so saving the same schema twice adds two items.
            continuationItemManager.add( item);
        }

        /// <summary>
        /// Builds the sections in a fixed order, using each section's checked flags as its element
        /// list. For example, if only PregnancyComplications and PregnancyOther are true, the first
        /// section gets ["Komplikationer", "Andet"].
        /// </summary>
        internal string GenerateContinuationNote( JournalSchemaEstablishingVisitationDataObject data) {
            var builder = new ContinuationNoteBuilder( data.SchemaTitel, data.VisitationDate);

            var elements = new List<string>();
            if( data.PregnancyComplications) elements.Add( "Komplikationer");
            if( data.PregnancyParentsExperience) elements.Add( "Forældrenes oplevelse af graviditeten");
            if( data.PregnancyOther) elements.Add( "Andet");
            builder.AddSection( "Graviditet", elements, data.PregnancyIA, data.PregnancyComments, null);

            // Each section starts with a fresh list, so labels never carry over from the previous
            // section.
            elements = new List<string>();
            if( data.BirthComplications) elements.Add( "Komplikationer");
            if( data.BirthParentsExperience) elements.Add( "Forældrenes oplevelse af fødslen");
            if( data.BirthOther) elements.Add( "Andet");
            builder.AddSection( "Fødsel", elements, data.BirthIA, data.BirthComments, null);

            elements = new List<string>();
            // This value is added whatever the flags say, ahead of any label.
            elements.Add( data.PlaceOfBirthHospital);
            // The discharge-duration labels are only listed when the clinic flag is set.
            if( data.PlaceOfBirthClinic) {
                elements.Add( "Hospital");
                if( data.Hospitalised_6_hours) elements.Add( "Udskrevet efter 6 timer");
                if( data.Hospitalised_24_hours) elements.Add( "Udskrevet efter 24 timer");
                if( data.Hospitalised_2_3_days) elements.Add( "Udskrevet efter 2-3 dage");
                if( data.Hospitalised_4_6_days) elements.Add( "Udskrevet efter 4-6 dage");
                if( data.Hospitalised_over_6_days) elements.Add( "Udskrevet efter mere end 6 dage");
            }
            if( data.PlaceOfBirthHome) elements.Add( "Hjemmefødsel");
            if( data.PlaceOfBirthMaternityWard) elements.Add( "Andet");
            // This section uses the simple variant and is given no comment or IA value.
            builder.AddSectionSimple( "Fødested og Udskrivelse", elements, null);

            elements = new List<string>();
            if( data.ObservationsReferred) elements.Add( "Henvist");
            builder.AddSection( "Undersøgelser og observationer", elements, data.ObservationsIA, data.ObservationComments, null);

            elements = new List<string>();
            if( data.NutritionPartialMME) elements.Add( "Tilskud af MME");
            if( data.NutritionOnlyMME) elements.Add( "Udelukkende MME");
            if( data.NutritionProblems) elements.Add( "Problemer med spisning");
            if( data.NutritionOther) elements.Add( "Andet");
            if( data.NutritionReferred) elements.Add( "Henvist");
            builder.AddSection( "Barnets ernæring og spisning", elements, data.NutritionIA, data.NutritionComments, null);

            elements = new List<string>();
            if( data.ContactCare) elements.Add( "Barn signalerer basale behov");
            if( data.ContactActivitiesAndTending) elements.Add( "Forældre handler på barnets signaler og behov");
            if( data.ContactUnderstandsSignals) elements.Add( "Barn og forældre i begyndende samspil");
            if( data.ContactOther) elements.Add( "Andet");
            if( data.ContactReferred) elements.Add( "Henvist");
            builder.AddSection( "Forældre - barn kontakt og samspil", elements, data.ContactIA, data.ContactComments, null);

            elements = new List<string>();
            if( data.SignalDayRythm) elements.Add( "Døgnrytme");
            if( data.SignalSleep) elements.Add( "Søvn");
            if( data.SignalCrying) elements.Add( "Uro/gråd");
            if( data.SignalIrritable) elements.Add( "Pirrelig");
            if( data.SignalOther) elements.Add( "Andet");
            if( data.SignalReferred) elements.Add( "Henvist");
            builder.AddSection( "Barnets signaler og reaktioner", elements, data.SignalIA, data.SignalComments, null);

            // The returned string becomes the continuation item's Text.
            return builder.ToString();
        }

        static string DIAGNOSE_CODE = "DZ010C";
        static string INTERVENTION_CODE = "AUX30043";
    }
}
