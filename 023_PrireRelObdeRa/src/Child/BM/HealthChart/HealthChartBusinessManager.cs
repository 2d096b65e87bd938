/*
 * Builds a plain-text health-chart summary and files it as a continuation note whenever a
 * health-chart journal schema is saved. The class plugs into GenericOneItemManager by supplying
 * its own data object type and two fixed codes. After the base save handling runs, the saved
 * object is cast to the health-chart type and passed to GenerateContinuationNote. That method
 * fills a ContinuationNoteBuilder in a fixed order of sections. The resulting text becomes a
 * Healthcare Note item that is added through a ContinuationBusinessManager for the same entity.
 */
using System.Collections.Generic;
using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.Framework;

namespace PrireRel.ObdeRa.Child.BM.HealthChart
{
    /// <summary>
    /// The base class drives the save; this subclass fills in type-specific hooks.
    /// </summary>
    public class HealthChartBusinessManager : GenericOneItemManager
    {
        /// <summary>
        /// These two codes are returned unchanged by getDiagnoseCode and getInternvetionCode for
        /// every instance.
        /// </summary>
        private static string DIAGNOSE_CODE = "DZ010D";
        private static string INTERVENTION_CODE = "AUX30044";

        /// <summary>
        /// All three arguments go straight to the base; the inherited _entityId is later reused for
        /// the continuation manager.
        /// </summary>
        public HealthChartBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM)
            : base(entityId, JRM, JEM)
        { }

        /// <summary>
        /// Returning the health-chart subtype here is what lets OnJournalSchemaSaved cast the saved
        /// object without failing.
        /// </summary>
        public override JournalSchemaDataObject newDataObject()
        {
            return new JournalSchemaHealthChartDataObject();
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
        /// Overrides the base method to add a ContinuationItems on save.
        /// </summary>
        /// <param name="journalSchemaDataObject"></param>
        protected override void OnJournalSchemaSaved(PrireRel.Journal.JournalSchemaDataObject journalSchemaDataObject)
        {
            // The base handling runs first, so the continuation note is added only after it
            // returns. The cast below throws InvalidCastException if a different schema subtype
            // arrives.
            base.OnJournalSchemaSaved(journalSchemaDataObject);
            AddJournalContinuationItems((JournalSchemaHealthChartDataObject)journalSchemaDataObject);
        }

        /// <summary>
        /// Adds JournalContinuation Items when saving this JournalSchemaObject
        /// </summary>
        /// <param name="data"></param>
        private void AddJournalContinuationItems(JournalSchemaHealthChartDataObject data)
        {
            // Create Continuation Manager
            var continuationBusinessManager = new ContinuationBusinessManager(_entityId);

            // Create a ContinutationItem Healthcare - Note
            var healthcareItem = new ContinuationItem();
            // Each save adds one new item with this category and type; nothing here checks for an
            // earlier note.
            healthcareItem.ContinuationCategory = enumContinuationCategory.Healthcare;
            healthcareItem.ContinuationType = enumContinuationType.Note;

            // Set the text
            healthcareItem.Text = GenerateContinuationNote(data);

            // Save Continuation
            continuationBusinessManager.add(healthcareItem);
        }

        /// <summary>
        /// Sections are written in a fixed order: illness, medicine, illnesses, allergies,
        /// hospitalisations, vaccinations, other examinations and note. A heading line precedes the
        /// rows of the sections that have one.
        /// </summary>
        internal string GenerateContinuationNote(JournalSchemaHealthChartDataObject obj)
        {
            var b = new ContinuationNoteBuilder("Helbredsskema");

            b.AppendLine("Sygdom/Handicap:");
            b.AddSectionSimpleSameLine("0-1 år", obj.DisabilitiesAndMalformationChildZero, obj.DisabilitiesAndMalformationReasonChildZero, addNewLine: false);
            b.AddSectionSimpleSameLine("1-5 år", obj.DisabilitiesAndMalformationChildFive, obj.DisabilitiesAndMalformationReasonChildFive, addNewLine: false);
            b.AddSectionSimpleSameLine("Indskoling", obj.DisabilitiesAndMalformationChildPreSchool, obj.DisabilitiesAndMalformationReasonChildPreSchool, addNewLine: false);
            b.AddSectionSimpleSameLine("Udskoling", obj.DisabilitiesAndMalformationChildPostSchool, obj.DisabilitiesAndMalformationReasonChildPostSchool, addNewLine: false);

            b.AppendLine("Medicin:");
            b.AddSectionSimpleSameLine("0-1 år", obj.ChildMedicine, obj.ChildMedicineDescription, addNewLine: false);

            b.AppendLine("Sygdomme:");
            // Each illness becomes one dated line, e.g. 5 March 2020 gives "05-03-2020: " followed
            // by the description. An empty list leaves only the heading.
            foreach (JournalSchemaHealthChartDataObject.IllnessWrapper illness in obj.Illnesses)
            {
                b.AppendLineFormat("{0}: {1}", illness.DiagnoseDate.ToString("dd-MM-yyyy"), illness.Description);
            }

            b.AppendLine("Allergi:");
            b.AddSectionSimpleSameLine("0-1 år", obj.AllergiesChildZero, obj.AllergiesDescriptionChildZero, addNewLine: false);
            b.AddSectionSimpleSameLine("1-5 år", obj.AllergiesChildFive, obj.AllergiesDescriptionChildFive, addNewLine: false);
            b.AddSectionSimpleSameLine("Indskoling", obj.AllergiesChildPreSchool, obj.AllergiesDescriptionChildPreSchool, addNewLine: false);
            b.AddSectionSimpleSameLine("Udskoling", obj.AllergiesChildPostSchool, obj.AllergiesDescriptionChildPostSchool, addNewLine: false);

            // Only the flags that are set add a label, in this fixed order. For example, Neonatal
            // plus WithinTwoWeeks gives two entries and omits the maternity label.
            var hospistalization = new List<string>();
            if (obj.HospitalizedMaternityHall)
                hospistalization.Add("Barselsgang");
            if (obj.HospitalizedNeonatal)
                hospistalization.Add("Neonatal");
            if (obj.HospitalizedWithinTwoWeeks)
                hospistalization.Add("Genindlagt inden for 14 dage");

            b.AddSectionSimple("Indlæggelser", hospistalization);
            b.AppendLine("Andre Indlæggelser:");
            // Same per-line date format as the illnesses, with the diagnosis text in place of a
            // description.
            foreach (JournalSchemaHealthChartDataObject.HospitalisationWrapper category in obj.Hospitalisations)
            {
                b.AppendLineFormat("{0}: {1}", category.HospitalisationDate.ToString("dd-MM-yyyy"), category.Diagnose);
            }
            
            b.AppendLine("Vaccinationer og lægeundersøgelser:");

            // These three rows pass true as the fourth argument, unlike the other same-line rows,
            // which pass addNewLine: false.
            b.AddSectionSimpleSameLine("0-1 år", obj.MedicalExaminationFollowProgramZero, obj.MedicalExaminationFollowProgramDescriptionZero, true);
            b.AddSectionSimpleSameLine("1-5 år", obj.MedicalExaminationFollowProgramFive, obj.MedicalExaminationFollowProgramDescriptionFive, true);
            b.AddSectionSimpleSameLine("5-12 år", obj.MedicalExaminationFollowProgramTwelve, obj.MedicalExaminationFollowProgramDescriptionTwelve, true);
            // This row has no description text, and its value is converted with Bool() before it
            // is passed.
            b.AddSectionSimpleSameLine("Mor 8 uger efter fødslen", obj.MedicalExaminationsMother8WeeksAfterBirth.Bool(), null, addNewLine: false);
            b.AddSectionSimpleSameLine("Andre vaccinationer", obj.VaccinationsOthers);

            // Built like the hospitalisation list: one label per set flag, PKU before hearing.
            var medicalExaminations = new List<string>();
            if (obj.MedicalExaminationPKU)
                medicalExaminations.Add("PKU");
            if (obj.MedicalExaminationHearing)
                medicalExaminations.Add("Hørescreening");

            b.AddSectionSimple("Andre undersøgelser", medicalExaminations);
            b.AddSectionSimple("Notat", obj.Note);

            // The builder's accumulated text is the note body stored by
            // AddJournalContinuationItems.
            return b.ToString();
        }
    }
}
