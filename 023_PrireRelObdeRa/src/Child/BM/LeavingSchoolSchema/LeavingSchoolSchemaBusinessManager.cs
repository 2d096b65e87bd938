/*
 * Turns a saved school-leaving health schema into a follow-up note. After the base class handles
 * the save, OnJournalSchemaSaved casts the saved object to LeavingSchoolSchemaDataObject.
 * AddJournalContinuationItems then stores one Healthcare/Consultation continuation item whose text
 * comes from GenerateContinuationNote. That method walks seven topic sections in a fixed order and
 * collects a Danish label for each ticked checkbox. It routes each section through the AddSection
 * overloads, which turn the section's optional no-answer reason into either a one-line "Ikke
 * drøftet" entry or a full section on the shared ContinuationNoteBuilder.
 */
using System.Collections.Generic;
using System.Linq;
using System.Text;
using PrireRel.ObdeRa.Child.BM.LeavingSchoolSchema;
using PrireRel.ObdeRa.Journal;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.Journal;

namespace PrireRel.ObdeRa.Child.BM.LeavingSchoolSchema
{
    /// <summary>
    /// Only the data object type, the two codes and the post-save hook are specific to this schema;
    /// the constructor passes all its arguments straight to the base.
    /// </summary>
    public class LeavingSchoolSchemaBusinessManager : GenericOneItemManager
    {
        /// <summary>
        /// Fixed codes handed to the base through getDiagnoseCode and getInternvetionCode; being
        /// static, every instance reports the same pair.
        /// </summary>
        private static string DIAGNOSE_CODE = "DZ010Y";
        private static string INTERVENTION_CODE = "AUX30070";

        public LeavingSchoolSchemaBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM)
            : base(entityId, JRM, JEM)
        { 
        }

        public override JournalSchemaDataObject newDataObject()
        {
            return new LeavingSchoolSchemaDataObject();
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
        /// The base handling runs first, so if it throws, the exception propagates and no
        /// continuation item is created for this save.
        /// </summary>
        protected override void OnJournalSchemaSaved(PrireRel.Journal.JournalSchemaDataObject journalSchemaDataObject)
        {
            base.OnJournalSchemaSaved(journalSchemaDataObject);            
            
            // The cast assumes the saved object is a LeavingSchoolSchemaDataObject, as
            // newDataObject creates; any other JournalSchemaDataObject subtype makes it throw
            // InvalidCastException.
            AddJournalContinuationItems((LeavingSchoolSchemaDataObject)journalSchemaDataObject);
        }

        private void AddJournalContinuationItems(LeavingSchoolSchemaDataObject data)
        {
            // The continuation manager is scoped by the inherited _entityId, so the item is
            // attached to the same entity this manager works on.
            var cbm = new Journal.BM.ContinuationBusinessManager(_entityId);
            var obj = new Journal.BM.ContinuationItem();

            obj.ContinuationCategory = Journal.BM.enumContinuationCategory.Healthcare;
            obj.ContinuationType = Journal.BM.enumContinuationType.Consultation;
            obj.Text = GenerateContinuationNote(data);

            cbm.add(obj);
        }

        /// <summary>
        /// Each section builds its own list of labels in the order the checks appear, with
        /// "Henvist" last when referred is ticked; a section with nothing ticked passes an empty
        /// list.
        /// </summary>
        internal string GenerateContinuationNote(LeavingSchoolSchemaDataObject data)
        {
            // Only EighthGrade gives "8. klasse"; every other Grade value falls through to "9.
            // klasse". For example, Grade = EighthGrade yields the title "Udskoling 8. klasse".
            string title = "Udskoling " + (data.Grade == LeavingSchoolSchemaDataObject.Grades.EighthGrade ? "8. klasse" : "9. klasse");
            var cnb = new Journal.BM.ContinuationNoteBuilder(title, data.ExaminationDate);           

            var checkboxes = new List<string>();
            if (data.PhysicalWellBeingHeadache)
                checkboxes.Add("Hovedpine");
            if (data.PhysicalWellBeingSkin)
                checkboxes.Add("Hudproblemer");
            if (data.PhysicalWellBeingPeriod)
                checkboxes.Add("Menstruation");
            if (data.PhysicalWellBeingStomack)
                checkboxes.Add("Maveproblemer");
            if (data.PhysicalWellBeingPuperty)
                checkboxes.Add("Pubertet");
            if (data.PhysicalWellBeingOther)
                checkboxes.Add("Andet");
            if (data.PhysicalWellBeingReferred) 
                checkboxes.Add("Henvist");
            // Example: Headache and Referred ticked with no reason set gives ["Hovedpine",
            // "Henvist"], written as a normal section together with PhysicalWellBeingComments.
            AddSection(cnb, "Fysisk trivsel", checkboxes, data.PhysicalWellBeingNoAnswerReason, data.PhysicalWellBeingComments);

            checkboxes = new List<string>();
            if (data.SleepNotRested)
                checkboxes.Add("Ikke udhvilet om morgenen");
            if (data.SleepTired)
                checkboxes.Add("Hverdagen er påvirket af træthed");
            if (data.SleepOther)
                checkboxes.Add("Andet");
            if (data.SleepReferred) 
                checkboxes.Add("Henvist");
            AddSection(cnb, "Søvn/træthed", checkboxes, data.SleepNoAnswerReason, data.SleepComments);
            
            checkboxes = new List<string>();
            if (data.DietBodyImage)
                checkboxes.Add("Kropsopfattelse");
            if (data.DietWeightChange)
                checkboxes.Add("Pludselig vægtændring");
            if (data.DietEatingDisorder)
                checkboxes.Add("Spiseforstyrrelse");
            if (data.DietInactivity)
                checkboxes.Add("Inaktivitet");
            if (data.DietUnhealthy)
                checkboxes.Add("Usunde kostvaner");
            if (data.DietSkipsMeals)
                checkboxes.Add("Springer måltider over");
            if (data.DietExcessiveExercise)
                checkboxes.Add("Overdreven motion");
            if (data.DietOther)
                checkboxes.Add("Andet");
            if (data.DietReferred) 
                checkboxes.Add("Henvist");
            AddSection(cnb, "Spisning, kost og motion", checkboxes, data.DietNoAnswerReason, data.DietComments);

            checkboxes = new List<string>();
            if (data.WellBeingHome)
                checkboxes.Add("Trivsel i hjemmet");
            if (data.WellBeingComparedToOthers)
                checkboxes.Add("Trivsel ift. jævnaldrende");
            if (data.WellBeingExposedToViolence)
                checkboxes.Add("Udsat for fysisk/psykisk trusler og/eller vold");
            if (data.WellBeingPerformsViolence)
                checkboxes.Add("Udøver selv fysisk/psykisk trusler og/eller vold");
            if (data.WellBeingSchool)
                checkboxes.Add("Trivsel i skolen");
            if (data.WellBeingOther)
                checkboxes.Add("Andet");
            if (data.WellBeingReferred) 
                checkboxes.Add("Henvist");
            AddSection(cnb, "Trivsel", checkboxes, data.WellBeingNoAnswerReason, data.WellBeingComments);

            checkboxes = new List<string>();
            if (data.SexualBehaviourNoKnowledge)
                checkboxes.Add("Manglende viden");
            if (data.SexualBehaviourPressure)
                checkboxes.Add("Udsat for pres/krænkelser");
            if (data.SexualBehaviourPerformsPressure)
                checkboxes.Add("Udsætter andre for pres/krænkelser");
            if (data.SexualBehaviourRiskBehaviour)
                checkboxes.Add("Risikoadfærd");
            if (data.SexualBehaviourOther)
                checkboxes.Add("Andet");
            if (data.SexualBehaviourReferred) 
                checkboxes.Add("Henvist");
            AddSection(cnb, "Seksuel adfærd", checkboxes, data.SexualBehaviourNoAnswerReason, data.SexualBehaviourComments);

            checkboxes = new List<string>();
            if (data.AddictionsTobacco)
                checkboxes.Add("Tobak");
            if (data.AddictionsAlcohol)
                checkboxes.Add("Alkohol");
            if (data.AddictionsOtherDrugs)
                checkboxes.Add("Andre rusmidler");
            if (data.AddictionsReferred) 
                checkboxes.Add("Henvist");
            AddSection(cnb, "Tobak, Alkohol, andre rusmidler", checkboxes, data.AddictionsNoAnswerReason, data.AddictionsComments);

            checkboxes = new List<string>();
            if (data.MentalHealthStress)
                checkboxes.Add("Stress");
            if (data.MentalHealthAnxiety)
                checkboxes.Add("Angst");
            if (data.MentalHealthMentalDisease)
                checkboxes.Add("Diagnosticeret psykisk sygdom");
            if (data.MentalHealthNobodyToTalkTo)
                checkboxes.Add("Ingen at tale med om svære ting / ensomhed");
            if (data.MentalHealthLife)
                checkboxes.Add("Ikke at kunne overkomme sit liv");
            if (data.MentalHealthHarmSelf)
                checkboxes.Add("Selvskadende adfærd");
            if (data.MentalHealthVulnerability)
                checkboxes.Add("Psykisk sårbarhed");
            if (data.MentalHealthDepressiveThoughts)
                checkboxes.Add("Depressive tanker");
            if (data.MentalHealthBully)
                checkboxes.Add("Mobning / krænkende adfærd");
            if (data.MentalHealthBehaviouralProblems)
                checkboxes.Add("Adfærdsvanskeligheder");
            if (data.MentalHealthOther)
                checkboxes.Add("Andet");
            if (data.MentalHealthReferred) 
                checkboxes.Add("Henvist");

            AddSection(cnb, "Mental sundhed", checkboxes, data.MentalHealthNoAnswerReason, data.MentalHealthComments);
            // The returned text is whatever the builder renders after all seven sections have been
            // added in this order.
            return cnb.ToString();
        }

        /// <summary>
        /// NotDiscussed takes precedence: when it is set, the ticked labels, the noComments flag
        /// and the comments are all dropped, and only the title with "Ikke drøftet" is written on
        /// one line.
        /// </summary>
        private static void AddSection(ContinuationNoteBuilder cnb, string title, List<string> fields, bool noComments, string comments, bool notDiscussed)
        {
            if (notDiscussed)
                cnb.AddSectionSimpleSameLine(title, "Ikke drøftet");
            else
                cnb.AddSection(title, fields, noComments, comments);
        }

        /// <summary>
        /// Translates the optional NoAnswerReasons into two flags; because it is a single enum
        /// value, at most one flag is true. For example, NoComments gives (true, false) and
        /// NotDiscussed gives (false, true). A null reason makes both flags false, so the section
        /// is written normally with its labels and comments.
        /// </summary>
        private static void AddSection(ContinuationNoteBuilder cnb, string title, List<string> fields, LeavingSchoolSchemaDataObject.NoAnswerReasons? noAnswerReasons, string comments)
        {
            AddSection(cnb, title, fields, noAnswerReasons.HasValue && noAnswerReasons.Value == LeavingSchoolSchemaDataObject.NoAnswerReasons.NoComments,
                    comments, noAnswerReasons.HasValue && noAnswerReasons.Value == LeavingSchoolSchemaDataObject.NoAnswerReasons.NotDiscussed);
        }

        /// <summary>
        /// Formats one section as a single line. NoComments is checked before NotDiscussed, so when
        /// both are true only "Ingen bemærkninger" is written. Example: Title "Søvn", both flags
        /// false, Comments "x" and Referred true give "Søvn : Bemærkninger : x - Henvist" followed
        /// by a newline.
        /// </summary>
        internal string GenerateContinuationNoteOld(string Title, bool NoComments, bool NotDiscussed, string Comments, bool Referred)
        {
            var s = new StringBuilder();
            s.AppendFormat("{0} : ", Title);
            if (NoComments) s.AppendFormat("Ingen bemærkninger");
            else if (NotDiscussed) s.Append("Ikke drøftet");
            else
            {
                s.Append("Bemærkninger : ");
                s.Append(Comments);
            }
            // The referred suffix is appended in every branch, including after "Ingen
            // bemærkninger" and "Ikke drøftet".
            if (Referred) s.Append(" - Henvist");
            s.AppendLine();
            return s.ToString();
        }
    }
}
