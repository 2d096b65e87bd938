/*
 * Manages the NBO schema for one entity. It hands the shared manager a fresh NBOSchemaDataObject
 * and fixed codes, and hooks the save event. After the base save handling runs, the saved object
 * is turned into a Danish continuation note. The note lists the visit date, who was present, each
 * numbered section's answer and each guidance text, and it is added as a Healthcare home-visit
 * continuation item for the same entity. Answer enums become text through GenerateAnswerAsText,
 * which picks one of three section-specific phrases.
 */
using System.Collections.Generic;
using System.Linq;
using System.Text;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Child.BM.NBOSchema
{
    public class NBOSchemaBusinessManager : GenericOneItemManager
    {
        public NBOSchemaBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM) : base (entityId, JRM, JEM)
        {
        }

        /// <summary>
        /// Creates the empty data object the base manager fills. It must be an NBOSchemaDataObject
        /// because OnJournalSchemaSaved casts to that type.
        /// </summary>
        public override JournalSchemaDataObject newDataObject()
        {
            return new NBOSchemaDataObject();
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
        /// Runs the base save handling first and only then creates the continuation item, so the
        /// item is added only if the base call returns normally.
        /// </summary>
        protected override void OnJournalSchemaSaved(
            JournalSchemaDataObject journalSchemaDataObject)
        {
            base.OnJournalSchemaSaved(journalSchemaDataObject);
            // The cast throws InvalidCastException if a different data object type is passed;
            // _entityId is the id held by the base manager.
            AddJournalContinuationItems((NBOSchemaDataObject) journalSchemaDataObject, _entityId);
        }

        /// <summary>
        /// Creates a new ContinuationBusinessManager for the given entity on each call and adds
        /// exactly one item whose text is the generated note.
        /// </summary>
        internal void AddJournalContinuationItems(NBOSchemaDataObject obj, int entityId)
        {
            ContinuationBusinessManager manager = new ContinuationBusinessManager(entityId);
            ContinuationItem item = new ContinuationItem();
            item.ContinuationCategory = enumContinuationCategory.Healthcare;
            item.ContinuationType = enumContinuationType.HomeVisit;
            item.Text = GenerateContinuationNote(obj);
            manager.add(item);
        }

        /// <summary>
        /// Builds the note in a fixed order, with one AddSectionSimpleSameLine call per heading and
        /// the schema title passed to the builder. The result is the builder's string form.
        /// </summary>
        internal string GenerateContinuationNote(NBOSchemaDataObject obj)
        {
            ContinuationNoteBuilder sb = new ContinuationNoteBuilder(obj.SchemaTitle);
            // The visit date is formatted as two-digit day, two-digit month and four-digit year
            // joined by hyphens.
            sb.AddSectionSimpleSameLine("Besøgsdato", obj.VisitationDate.ToString("dd-MM-yyyy"));
            // Each person not marked Present.Yes contributes an empty string rather than being
            // dropped, so the list always holds three entries. "Ingen" is passed alongside it for
            // the builder to use.
            sb.AddSectionSimpleSameLine(
                "Til stede",
                new List<string> {
                    obj.MotherPresent == NBOSchemaDataObject.Present.Yes ? "Mor" : "" ,
                    obj.FatherPresent == NBOSchemaDataObject.Present.Yes ? "Far/partner" : "" ,
                    obj.OthersPresent == NBOSchemaDataObject.Present.Yes ? "Andre" : "" },
                "Ingen");
            // Numbered sections go through GenerateAnswerAsText with three phrases ordered Low,
            // Mid, High. For example, Section1 set to Mid yields "med lidt vanskelighed".
            sb.AddSectionSimpleSameLine(
                "1. Habituering på lys (lygte)",
                GenerateAnswerAsText(obj.Section1, "med lethed", "med lidt vanskelighed", "med megen vanskelighed"));
            sb.AddSectionSimpleSameLine(
                "2. Habituering på lyd (rangle)",
                GenerateAnswerAsText(obj.Section2, "med lethed", "med lidt vanskelighed", "med megen vanskelighed"));
            // Guidance fields are passed through as stored text without any mapping.
            sb.AddSectionSimpleSameLine(
                "Sovemønstre",
                obj.GuideSleepPatterns);
            sb.AddSectionSimpleSameLine(
                "Søvnbeskyttelse",
                obj.GuideSleepProtection);
            // Here, as in several later sections, the High phrase names both extremes in one
            // string.
            sb.AddSectionSimpleSameLine(
                "3. Muskeltonus: ben og arme",
                GenerateAnswerAsText(obj.Section3, "stærk", "rimelig stærk", "meget stærk / meget lav"));
            sb.AddSectionSimpleSameLine(
                "4. Søge refleks",
                GenerateAnswerAsText(obj.Section4, "stærk", "rimelig stærk", "meget stærk / meget svag"));
            sb.AddSectionSimpleSameLine(
                "5. Sutte refleks",
                GenerateAnswerAsText(obj.Section5, "stærk", "rimelig stærk", "meget stærk / meget svag"));
            sb.AddSectionSimpleSameLine(
                "6. Gribe refleks - hænder",
                GenerateAnswerAsText(obj.Section6, "stærk", "rimelig stærk", "meget stærk / meget svag"));
            sb.AddSectionSimpleSameLine(
                "7. Skulder og nakke tone (trække-up-til-siddende)",
                GenerateAnswerAsText(obj.Section7, "stærk", "rimelig stærk", "meget stærk / meget svag"));
            sb.AddSectionSimpleSameLine(
                "8. Kravle refleks",
                GenerateAnswerAsText(obj.Section8, "stærk", "rimelig stærk", "meget stærk / meget svag"));
            sb.AddSectionSimpleSameLine(
                "Muskeltonus",
                obj.GuideMuscleTonus);
            sb.AddSectionSimpleSameLine(
                "Tegn på sult",
                obj.GuideSignsOfHunger);
            sb.AddSectionSimpleSameLine(
                "Berøring/kontakt",
                obj.GuideTouchContact);
            sb.AddSectionSimpleSameLine(
                "Soveposition og sikkerhed",
                obj.GuideSleepPosition);
            sb.AddSectionSimpleSameLine(
                "9. Reaktion på ansigt og stemme",
                GenerateAnswerAsText(obj.Section9, "megen reaktion", "moderat reaktion", "ingen reaktion"));
            sb.AddSectionSimpleSameLine(
                "10. Synlig reaktion (til ansigt)",
                GenerateAnswerAsText(obj.Section10, "megen reaktion", "moderat reaktion", "ingen reaktion"));
            sb.AddSectionSimpleSameLine(
                "11. Orientering af lyd",
                GenerateAnswerAsText(obj.Section11, "megen reaktion", "moderat reaktion", "ingen reaktion"));
            sb.AddSectionSimpleSameLine(
                "12. Orientering af lyd (rangle)",
                GenerateAnswerAsText(obj.Section12, "megen reaktion", "moderat reaktion", "ingen reaktion"));
            sb.AddSectionSimpleSameLine(
                "13. Synlig orientering (rød bold)",
                GenerateAnswerAsText(obj.Section13, "megen reaktion", "moderat reaktion", "ingen reaktion"));
            sb.AddSectionSimpleSameLine(
                "Social gensidighed",
                obj.GuideSocialReciprocity);
            sb.AddSectionSimpleSameLine(
                "Syn",
                obj.GuideSight);
            sb.AddSectionSimpleSameLine(
                "Hørelse",
                obj.GuideHearing);
            sb.AddSectionSimpleSameLine(
                "Komm. sign. / koder",
                obj.GuideCommunicationSignals);
            sb.AddSectionSimpleSameLine(
                "14. Gråd",
                GenerateAnswerAsText(obj.Section14, "meget lidt", "af og til", "meget"));
            sb.AddSectionSimpleSameLine(
                "15. Trøstbarhed",
                GenerateAnswerAsText(obj.Section15, "trøstes let", "trøstes med lidt besvær", "trøstes med megen besvær"));
            sb.AddSectionSimpleSameLine(
                "Gråd og trøstbarhed",
                obj.GuideCryingAndComfort);
            sb.AddSectionSimpleSameLine(
                "Selvberoligende",
                obj.GuideSelfCalming);
            sb.AddSectionSimpleSameLine(
                "16. Organisering af stadierne",
                GenerateAnswerAsText(obj.Section16, "meget organiseret", "noget organiseret", "ikke organiseret"));
            sb.AddSectionSimpleSameLine(
                "17. Reaktion på stress",
                GenerateAnswerAsText(obj.Section17, "ingen stress", "rimelig stress", "megen stress"));
            sb.AddSectionSimpleSameLine(
                "18. Aktivitet",
                GenerateAnswerAsText(obj.Section18, "optimal", "moderat", "meget høj / lav"));
            sb.AddSectionSimpleSameLine(
                "Organisering af stadierne",
                obj.GuideOrganizationOfStages);
            sb.AddSectionSimpleSameLine(
                "Begrænsning af stimulering",
                obj.GuideLimitationOfStimulation);
            sb.AddSectionSimpleSameLine(
                "Støtte",
                obj.GuideSupport);
            // The four single-letter headings A, M, O and R take their text from AmorA, AmorM,
            // AmorO and AmorR, in that order.
            sb.AddSectionSimpleSameLine("A",
                obj.AmorA);
            sb.AddSectionSimpleSameLine("M",
                obj.AmorM);
            sb.AddSectionSimpleSameLine("O",
                obj.AmorO);
            sb.AddSectionSimpleSameLine("R",
                obj.AmorR);
            sb.AddSectionSimpleSameLine(
                "Bekymringer/anbefalinger",
                obj.Recomendations);
            sb.AddSectionSimpleSameLine(
                "Bemærkninger",
                obj.Comments);
            return sb.ToString();
        }

        /// <summary>
        /// Returns "ikke taget stilling til" when no answer was given, and otherwise the phrase for
        /// Low, Mid or High. Any other enum value falls to the default case and yields an empty
        /// string. The StringBuilder receives at most one append.
        /// </summary>
        private string GenerateAnswerAsText(
            NBOSchemaDataObject.Answers? answer, 
            string answer1, string answer2, string answer3)
        {
            StringBuilder sb = new StringBuilder();
            if (answer.HasValue)
            {
                switch(answer)
                {
                    case NBOSchemaDataObject.Answers.Low:
                        sb.Append(answer1);
                        break;
                    case NBOSchemaDataObject.Answers.Mid:
                        sb.Append(answer2);
                        break;
                    case NBOSchemaDataObject.Answers.High:
                        sb.Append(answer3);
                        break;
                    default:
                        break;
                }
            } else
            {
                sb.Append("ikke taget stilling til");
            }
            return sb.ToString();
        }

        /// <summary>
        /// Fixed codes returned to the base manager through getDiagnoseCode and
        /// getInternvetionCode.
        /// </summary>
        private static string DIAGNOSE_CODE = "DZ011A8";
        private static string INTERVENTION_CODE = "AUX30080";

    }
}
