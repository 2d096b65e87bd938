/*
 * Fills in the one-item schema manager for the two-to-three-month home visit with fixed diagnose
 * and intervention codes. After the base class saves a schema, it builds a note from the visit
 * data and adds it as a healthcare home-visit continuation item for the entity. The note gets the
 * schema title and visitation date, then one section per topic in a fixed order. Each section
 * receives its ticked items, its own no-remarks flag and its remark, all taken straight from the
 * data object.
 */
using System.Collections.Generic;
using PrireRel.Framework;
using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;
using NullableTypes;


namespace PrireRel.ObdeRa.Child.BM.TwoToThreeMonthVisitSchema
{
    public class TwoToThreeMonthVisitBusinessManager : GenericOneItemManager
    {

        private static string DIAGNOSE_CODE = "DZ010I"; // which diagnose belongs to this intervention
        private static string INTERVENTION_CODE = "AUX30049"; // which intervention belongs to this part

        // constructor
        public TwoToThreeMonthVisitBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM)
            : base(entityId, JRM, JEM)
        {

        }

        // override the datamanager to get another data object than base
        public override JournalSchemaDataObject newDataObject()
        {
            // OnJournalSchemaSaved casts to this type, so saved objects must come from here.
            return new JournalSchemaTwoToThreeMonthVisitDataObject();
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
            // Base save handling runs first. If it throws, no continuation item is added.
            base.OnJournalSchemaSaved(journalSchemaDataObject);
            AddJournalContinuationItems((JournalSchemaTwoToThreeMonthVisitDataObject)journalSchemaDataObject);
        }
        /// <summary>
        /// Adds a central journal continuation entry
        /// </summary>
        private void AddJournalContinuationItems(JournalSchemaTwoToThreeMonthVisitDataObject data)
        {
            // A new item is added on every save, so repeated saves give repeated entries.
            ContinuationBusinessManager continuationBusinessManager = new ContinuationBusinessManager(this._entityId);
            ContinuationItem continuationItem = new ContinuationItem();
            continuationItem.ContinuationCategory = enumContinuationCategory.Healthcare;
            continuationItem.ContinuationType = enumContinuationType.HomeVisit;
            continuationItem.Text = GenerateContinuationNote(data);
            continuationBusinessManager.add(continuationItem);
        }

        internal string GenerateContinuationNote(JournalSchemaTwoToThreeMonthVisitDataObject data)
        {
            // Here the builder also gets the schema title and visitation date from the data.
            var builder = new ContinuationNoteBuilder(data.SchemaTitel, data.Visitationsdato);

            List<string> infoItems = new List<string>();

            // Siden sidst
            builder.AddSection("Siden sidst", infoItems, data.SidenSidstIngenBemaerkninger, data.SidenSidstBemaerkning);

            //Undersøgelser og observationer
            infoItems = new List<string>();
            // Each section starts a new list so earlier items do not carry over. Items keep the
            // order of the checks, with "Henvist" last.
            if (data.UsOgObs_Henvist)
                infoItems.Add("Henvist");
            builder.AddSection("Undersøgelser og observationer", infoItems, data.UsOgObs_IngenBemaerkninger, data.UsOgObsBemaerkning);

            // Barnets ernæring og spisning
            infoItems = new List<string>();
            if (data.ErnaeringOgSpisning_TilskudAfMME)
                infoItems.Add("Tilskud af MME");
            if (data.ErnaeringOgSpisning_UdelukkendeMME)
                infoItems.Add("Udelukkende MME");
            if (data.ErnaeringOgSpisning_ProblemerMedSpisning)
                infoItems.Add("Problemer med spisning");
            if (data.ErnaeringOgSpisning_Andet)
                infoItems.Add("Andet");
            if (data.ErnaeringOgSpisning_Henvist)
                infoItems.Add("Henvist");
            // For example, TilskudAfMME and Henvist both true give ["Tilskud af MME", "Henvist"].
            builder.AddSection("Barnets ernæring og spisning", infoItems, data.ErnaeringOgSpisning_IngenBemaerkninger, data.ErnaeringOgSpisningBemaerkning);

            // Forældre - barn kontakt og samspil
            infoItems = new List<string>();
            if (data.KontaktOgSamspil_BarnetsPasningOgPleje)
                infoItems.Add("Barnet søger tilknytning til primære omsorgspersoner");
            if (data.KontaktOgSamspil_ForstaaelseOgHandlingPaaBarnetsSignalerOgBehov)
                infoItems.Add("Barn og forældre i gensidigt samspil");
            if (data.KontaktOgSamspil_ForstaaelseOgHandlingPaaSoeskendesReaktioner)
                infoItems.Add("Forældrene forstår og handler på barnets signaler og behov");
            if (data.KontaktOgSamspil_Andet)
                infoItems.Add("Andet");
            if (data.KontaktOgSamspil_Henvist)
                infoItems.Add("Henvist");
            builder.AddSection("Forældre - barn kontakt og samspil", infoItems, data.KontaktOgSamspil_IngenBemaerkninger, data.KontaktOgSamspilBemaerkning);

            // Barnets signaler og reaktioner
            infoItems = new List<string>();
            if (data.SignalerOgReaktioner_DoegnRytme)
                infoItems.Add("Døgnrytme");
            if (data.SignalerOgReaktioner_Soevn)
                infoItems.Add("Søvn");
            if (data.SignalerOgReaktioner_UroGraad)
                infoItems.Add("Uro/gråd");
            if (data.SignalerOgReaktioner_Pirrelig)
                infoItems.Add("Pirrelig");
            if (data.SignalerOgReaktioner_Trist)
                infoItems.Add("Trist");
            if (data.SignalerOgReaktioner_Andet)
                infoItems.Add("Andet");
            if (data.SignalerOgReaktioner_Henvist)
                infoItems.Add("Henvist");
            builder.AddSection("Barnets signaler og reaktioner", infoItems, data.SignalerOgReaktioner_IngenBemaerkninger, data.SignalerOgReaktionerBemaerkning);

            // Sundhedsplejerskens kontakt med barnet
            infoItems = new List<string>();
            if (data.KontaktMedBarnet_Henvist)
                infoItems.Add("Henvist");
            // This is the last section, so nothing is appended after its text.
            builder.AddSection("Sundhedsplejerskens kontakt med barnet", infoItems, data.KontaktMedBarnet_IngenBemaerkninger, data.KontaktMedBarnetBemaerkning); 

            // The caller stores this text as ContinuationItem.Text.
            return builder.ToString();
        }

    }
}
