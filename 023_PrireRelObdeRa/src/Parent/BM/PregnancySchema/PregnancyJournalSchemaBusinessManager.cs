/*
 * Turns a saved pregnancy journal schema into a Danish continuation note and files it as a
 * healthcare home-visit item for the same entity. The manager supplies its diagnose and
 * intervention codes and a PregnancyJournalSchemaDataObject to the generic base. After the
 * inherited save handling, the saved object is cast and passed, with the hospitalName keyword, to
 * GenerateContinuationNote. That method fills one ContinuationNoteBuilder in a fixed order and
 * returns its text: previous pregnancies, previous births, due date and birthplace, contacts, then
 * four topic sections. Problems resolving the hospital name are logged as warnings and do not stop
 * the note.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Journal.BM;
using log4net;
using System.Reflection;

namespace PrireRel.ObdeRa.Parent.BM.PregnancySchema
{
    public class PregnancyJournalSchemaBusinessManager : GenericOneItemManager
    {
        private static string DIAGNOSE_CODE = "DZ010H";
        private static string INTERVENTION_CODE = "AUX30048";
        /// <summary>
        /// Logger named after the declaring type; used here only for the hospital name warnings.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public PregnancyJournalSchemaBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM) : base(entityId, JRM, JEM) { }

        public override JournalSchemaDataObject newDataObject() { return new PregnancyJournalSchemaDataObject(); }

        protected override string getDiagnoseCode() { return DIAGNOSE_CODE; }

        protected override string getInternvetionCode() { return INTERVENTION_CODE; }

        /// <summary>
        /// Base handling runs before the note is added. The cast throws InvalidCastException if the
        /// saved object is not a PregnancyJournalSchemaDataObject.
        /// </summary>
        protected override void OnJournalSchemaSaved(JournalSchemaDataObject journalSchemaDataObject)
        {
            base.OnJournalSchemaSaved(journalSchemaDataObject);

            AddJournalContinuationItems((PregnancyJournalSchemaDataObject)journalSchemaDataObject);
        }

        /// <summary>
        /// The keyword lookup is done here so GenerateContinuationNote receives it as a parameter;
        /// a null keyword is handled further down.
        /// </summary>
        private void AddJournalContinuationItems(PregnancyJournalSchemaDataObject data)
        {
            ContinuationBusinessManager continuationManager = new ContinuationBusinessManager(_entityId);
            ContinuationItem item = new ContinuationItem
            {
                ContinuationCategory = enumContinuationCategory.Healthcare,
                ContinuationType = enumContinuationType.HomeVisit,
                Text = GenerateContinuationNote(data, Data.DataManagerFactory.keywordManager.GetKeyword("hospitalName"))
            };

            continuationManager.add(item);
        }

        internal string GenerateContinuationNote(PregnancyJournalSchemaDataObject data, PrireRel.General.Keyword hospitalKeyword)
        {
            // The title is "Graviditetsskema" with the documented date, and every later section is
            // appended below it in call order.
            ContinuationNoteBuilder continuationNoteBuilder = new ContinuationNoteBuilder("Graviditetsskema", data.DokumenteretDato);

            List<string> items;

            // Three-way branch: yes lists the checked complications in a section given "Ja",
            // dontknow writes a not-stated line, and any other choice value writes the
            // no-previous-pregnancies line.
            if (data.PreviousPregnancies == Framework.choices.yes)
            {
                items = new List<string>();
                if (data.TidligereGraviditeterFysiskeKomplikationer == true) items.Add("Fysiske komplikationer");
                if (data.TidligereGraviditeterPsykiskeKomplikationer == true) items.Add("Psykiske komplikationer");
                if (data.TidligereGraviditeterAndet == true) items.Add("Andet");

                continuationNoteBuilder.AddSection("Tidligere graviditeter", items, data.TidligereGraviditeterIngenKomplikationer, data.TidligereGraviditeterBemaerkninger, "Ja");
            }
            else if (data.PreviousPregnancies == Framework.choices.dontknow)
                continuationNoteBuilder.AppendLine("Tidligere graviditeter ikke oplyst.");
            else
                continuationNoteBuilder.AppendLine("Ingen tidligere graviditeter.");

            // Same three-way pattern as for previous pregnancies, applied to previous births.
            if (data.PreviousBirths == Framework.choices.yes)
            {
                items = new List<string>();
                if (data.TidligereFoedslerKomplikationer == true) items.Add("Komplikationer");
                if (data.TidligereFoedslerHarMistetBarn == true) items.Add("Har mistet barn");
                if (data.TidligereFoedslerAndet == true) items.Add("Andet");

                continuationNoteBuilder.AddSection("Tidligere fødsler", items, data.TidligereFoedslerIngenKomplikationer, data.TidligereFoedslerBemaerkninger, "Ja");
            }
            else if (data.PreviousBirths == Framework.choices.dontknow)
                continuationNoteBuilder.AppendLine("Tidligere fødsler ikke oplyst.");
            else
                continuationNoteBuilder.AppendLine("Ingen tidligere fødsler.");

            continuationNoteBuilder.AppendLine("Fødsel og fødested:");

            // The term date is written as day-month-year with dashes. The clinic and home flags
            // and the place are appended to this same line, which only ends at the AppendLine
            // after the place.
            continuationNoteBuilder.AppendFormat("Termin: {0}.", data.AktuelGraviditetTermin.ToString("dd-MM-yyyy"));

            if (data.AktuelGraviditetPlanlagtFoedestedKlinik == true) continuationNoteBuilder.Append(" Fødsel på klinik.");
            if (data.AktuelGraviditetPlanlagtFoedestedHjemme == true) continuationNoteBuilder.Append(" Hjemmefødsel.");

            // A blank or whitespace-only place writes "Ikke angivet" and skips the keyword lookup.
            if (String.IsNullOrWhiteSpace(data.AktuelGraviditetPlanlagtFoedested))
                continuationNoteBuilder.AppendFormat(" Sted: Ikke angivet.");
            else
            {
                string hospitalName = data.AktuelGraviditetPlanlagtFoedested;

                // The stored place is treated as a keyword item and swapped for its text. If the
                // keyword is missing, the raw stored value is printed. If the lookup yields null
                // or empty, a warning is logged but that empty name is still written.
                if (hospitalKeyword != null)
                {
                    hospitalName = hospitalKeyword.GetItemText(hospitalName);

                    if (String.IsNullOrEmpty(hospitalName))
                        log.WarnFormat("Hospital name resolved as null or empty. Check hospitalName keyword for value {0}", data.AktuelGraviditetPlanlagtFoedested);
                }
                else
                   log.Warn("Unable to resolve name of hospital, missing keyword : hospitalName");

                continuationNoteBuilder.AppendFormat(" Sted: {0}.", hospitalName);
            }
            continuationNoteBuilder.AppendLine();

            // Each section starts from a new list, so ticks from the previous section never carry
            // over.
            items = new List<string>();

            if (data.AktuelGraviditetKontakterJordmoder == true) items.Add("Jordemoder");
            if (data.AktuelGraviditetKontakterEgenLaege == true) items.Add("Egen læge");
            if (data.AktuelGraviditetKontakterSpeciallaege == true) items.Add("Speciallæge");
            if (data.AktuelGraviditetKontakterSagsbehandler == true) items.Add("Sagsbehandler");
            // Other contacts are listed by their free text, and only when the flag is set and the
            // text is not blank.
            if (data.AktuelGraviditetKontakterAndreKontakter == true && !String.IsNullOrWhiteSpace(data.AktuelGraviditetKontakterAndre)) items.Add(data.AktuelGraviditetKontakterAndre);
            if (data.AktuelGraviditetKontakterDeltagetIForaeldreforberedelse == true) items.Add("Deltaget i forældreforberedelse");

            // Contacts use AddSectionSimple with "Ingen" and pass no no-complication flag or
            // remarks, unlike the other sections.
            continuationNoteBuilder.AddSectionSimple("Kontakter i graviditeten", items, "Ingen");

            items = new List<string>();

            if (data.AktuelGraviditetKomplikationer == true) items.Add("Komplikationer");
            if (data.AktuelGraviditetForaeldrenesOplevelseAfGraviditeten == true) items.Add("Forældrenes oplevelse af graviditeten");
            if (data.AktuelGraviditetAndet == true) items.Add("Andet");
            if (data.AktuelGraviditetHenvist == true) items.Add("Henvist");

            // The four topic sections share one shape: ticked items ending with Henvist when
            // referred, the section's no-remarks or no-complications flag, and its free-text
            // remarks. None of them passes the extra "Ja" argument.
            continuationNoteBuilder.AddSection("Graviditet", items, data.AktuelGraviditetIngenKomplikationer, data.AktuelGraviditetBemaerkninger);


            items = new List<string>();

            if (data.MorsPsykiskeTilstandKedAfDetTrist == true) items.Add("Ked af det/trist");
            if (data.MorsPsykiskeTilstandAngst == true) items.Add("Angst");
            if (data.MorsPsykiskeTilstandSoevnproblemer == true) items.Add("Søvnproblemer");
            if (data.MorsPsykiskeTilstandBangeForFoedslen == true) items.Add("Bange for fødslen");
            if (data.MorsPsykiskeTilstandAndet == true) items.Add("Andet");
            if (data.MorsPsykiskeTilstandHenvist == true) items.Add("Henvist");

            continuationNoteBuilder.AddSection("Mors psykiske tilstand", items, data.MorsPsykiskeTilstandIngenBemaerkninger, data.MorsPsykiskeTilstandBemaerkninger);

            items = new List<string>();

            if (data.ForventningerTilForaeldrerollen == true) items.Add("Forventninger til forældrerollen");
            if (data.ForventningerForaeldrenesOpvaekst == true) items.Add("Forældrenes opvækst");
            if (data.ForventningerForventningerTilBarnet == true) items.Add("Forventninger til barnet");
            if (data.ForventningerAmning == true) items.Add("Amning");
            if (data.ForventningerAndet == true) items.Add("Andet");
            if (data.ForventningerHenvist == true) items.Add("Henvist");

            continuationNoteBuilder.AddSection("Forventninger til forældrerollen", items, data.ForventningerIngenBemaerkninger, data.ForventningerBemaerkninger);

            items = new List<string>();

            if (data.FamilieforholdMistetNaertstaaende == true) items.Add("Mistet nærtstående (forældre, søskende, kæreste)");
            if (data.FamilieforholdHarAnbragtBarn == true) items.Add("Har anbragt barn");
            if (data.FamilieforholdAndet == true) items.Add("Andet");
            if (data.FamilieforholdHenvist == true) items.Add("Henvist");

            continuationNoteBuilder.AddSection("Familieforhold", items, data.FamilieforholdIngenBemaerkninger, data.FamilieforholdBemaerkninger);

            // Returns the accumulated text only; the caller adds it to the continuation item.
            return continuationNoteBuilder.ToString();
        }
    }
}
