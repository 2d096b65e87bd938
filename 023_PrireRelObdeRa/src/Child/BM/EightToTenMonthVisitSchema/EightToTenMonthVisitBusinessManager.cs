/*
 * Builds the journal manager for the eight-to-ten-month visit schema on top of
 * GenericOneItemManager. It supplies that base with a data object factory and two fixed codes.
 * After a schema is saved, the base save handling runs first. A healthcare home-visit continuation
 * item is then added for the same entity. The item's text is assembled section by section from the
 * saved form's checkbox flags, the "no remarks" flags and the free-text remarks.
 */
using System.Collections.Generic;
using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Child.BM.EightToTenMonthVisitSchema
{
    public class EightToTenMonthVisitBusinessManager : GenericOneItemManager
    {

        public EightToTenMonthVisitBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM) : base(entityId, JRM, JEM)
        {
        }

        /// <summary>
        /// Both codes are returned unchanged by getDiagnoseCode and getInternvetionCode, so every
        /// instance of this manager reports the same pair.
        /// </summary>
        static private string DIAGNOSE_CODE = "DZ010K";
        static private string INTERVENTION_CODE = "AUX30051";

        static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// OnJournalSchemaSaved casts its argument back to
        /// JournalSchemaEightToTenMonthVisitDataObject. Any object that reaches it must therefore
        /// be of that type, or the cast throws InvalidCastException.
        /// </summary>
        public override JournalSchemaDataObject newDataObject()
        {
            return new JournalSchemaEightToTenMonthVisitDataObject();
        }

        protected override string getDiagnoseCode()
        {
            return DIAGNOSE_CODE;
        }

        protected override string getInternvetionCode()
        {
            return INTERVENTION_CODE;
        }

        protected override void OnJournalSchemaSaved(JournalSchemaDataObject journalSchemaDataObject)
        {
            // Base handling runs before the continuation item is written. If it throws, no
            // continuation item is added for this save.
            base.OnJournalSchemaSaved(journalSchemaDataObject);

            AddJournalContinuationItems((JournalSchemaEightToTenMonthVisitDataObject) journalSchemaDataObject);
        }




        /// <summary>
        /// A new ContinuationBusinessManager is created for the current entity id on every call.
        /// Each save therefore passes one newly built item to add.
        /// </summary>
        private void AddJournalContinuationItems(JournalSchemaEightToTenMonthVisitDataObject data)
        {
            ContinuationBusinessManager continuationBusinessManager = new ContinuationBusinessManager(_entityId);

            ContinuationItem continuationItem = new ContinuationItem()
            {
                ContinuationCategory = enumContinuationCategory.Healthcare,
                ContinuationType = enumContinuationType.HomeVisit,
                Text = GenerateContinuationNote(data)
            };

            continuationBusinessManager.add(continuationItem);
        }

        /// <summary>
        /// This method is internal and returns only the text, so the note can be produced without
        /// saving anything. Each section gets a fresh list holding the labels of its set flags, in
        /// the order checked below. The section's "no remarks" flag and remark text go to
        /// AddSection alongside that list.
        /// </summary>
        internal string GenerateContinuationNote(JournalSchemaEightToTenMonthVisitDataObject data)
        {
            ContinuationNoteBuilder continuationNoteBuilder = new ContinuationNoteBuilder(data.SchemaTitel, data.Visitationsdato);
            List<string> lines;

            // This section has no checkbox labels. Only its "no remarks" flag and remark text are
            // passed on.
            lines = new List<string>();
            continuationNoteBuilder.AddSection("Siden sidst", lines, data.SidenSidst_IngenBemaerkninger,
                data.SidenSidstBemaerkning);

            lines = new List<string>();
            if (data.UsOgObs_Henvist) { lines.Add("Henvist"); }
            continuationNoteBuilder.AddSection("Undersøgelser og observationer", lines, data.UsOgObs_IngenBemaerkninger, data.USOgObsBemaerkning);

            lines = new List<string>();
            if (data.ErnaeringOgSpisning_ProblemerMedSpisningen) { lines.Add("Problemer med spisning"); }
            if (data.ErnaeringOgSpisning_DrikkerIkkeAfKop) { lines.Add("Drikker ikke af kop"); }
            if (data.NutritionNotUsingSpoon) { lines.Add("Spiser ikke af ske"); }
            if (data.ErnaeringOgSpisning_Andet) { lines.Add("Andet"); }
            if (data.ErnaeringOgSpisning_Henvist) { lines.Add("Henvist"); }
            continuationNoteBuilder.AddSection("Barnets ernæring og spisning", lines, data.ErnaeringOgSpisning_IngenBemaerkninger, data.ErnaeringOgSpisningBemaerkning);

            lines = new List<string>();
            // For example, if only KontaktOgSamspil_SoeskendesReaktioner and
            // KontaktOgSamspil_Henvist are set, the section receives ["Barn og forældre i
            // gensidigt samspil", "Henvist"] in that order.
            if (data.KontaktOgSamspil_BarnetsPasningOgPleje) { lines.Add("Barn foretrækker primære omsorgspersoner"); }
            if (data.KontaktOgSamspil_SoeskendesReaktioner) { lines.Add("Barn og forældre i gensidigt samspil"); }
            if (data.KontaktOgSamspil_SignalerOgFoelelsesmaessigeBehov) { lines.Add("Forældre forstår og handler på barnets signaler og behov"); }
            if (data.KontaktOgSamspil_AktiviteterEfterBarnetsBehov) { lines.Add("Barn har interesse for andre"); }
            if (data.SignalerOgReaktioner_DifferentieringForaeldreAndre) { lines.Add("Differentiering mellem forældrene og andre personer"); }
            if (data.KontaktOgSamspil_Andet) { lines.Add("Andet"); }
            if (data.KontaktOgSamspil_Henvist) { lines.Add("Henvist"); }
            continuationNoteBuilder.AddSection("Forældre - barn kontakt og samspil", lines, data.KontaktOgSamspil_IngenBemaerkninger, data.KontaktOgSamspilBemaerkning);

            lines = new List<string>();
            if (data.SignalerOgReaktioner_Doegnrytme) { lines.Add("Døgnrytme"); }
            if (data.SignalerOgReaktioner_Soevn) { lines.Add("Søvn"); }
            if (data.SignalerOgReaktioner_UroGraad) { lines.Add("Uro/gråd"); }
            if (data.SignalerOgReaktioner_Pirrelig) { lines.Add("Pirrelig"); }
            if (data.SignalerOgReaktioner_Trist) { lines.Add("Trist"); }
            if (data.SignalerOgReaktioner_Andet) { lines.Add("Andet"); }
            if (data.SignalerOgReaktioner_Henvist) { lines.Add("Henvist"); }
            continuationNoteBuilder.AddSection("Barnets signaler og reaktioner", lines, data.SignalerOgReaktioner_IngenBemaerkninger, data.SignalerOgReaktionerBemaerkning);

            lines = new List<string>();
            if (data.KontaktMedBarnet_Henvist) { lines.Add("Henvist"); }
            continuationNoteBuilder.AddSection("Sundhedsplejerskens kontakt med barnet", lines, data.KontaktMedBarnet_IngenBemaerkninger, data.KontaktMedBarnetBemaerkning);

            // The note's sections follow the order of the AddSection calls above.
            return continuationNoteBuilder.ToString();
        }
    }
}
