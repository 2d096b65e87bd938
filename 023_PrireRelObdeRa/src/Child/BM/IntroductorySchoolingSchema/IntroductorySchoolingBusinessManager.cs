/*
 * Supplies the codes and data-object type for one journal schema to a generic one-item manager,
 * and after each save turns the saved answers into a free-text continuation note. The save hook
 * lets the base class run first. It then casts the saved object to
 * IntroductorySchoolingDataObject, renders it section by section through a
 * ContinuationNoteBuilder, and stores the text as a new healthcare consultation item for the same
 * entity id. GenerateContinuationNote is the only method here that reads answer fields; the other
 * overrides return constants or a fresh empty data object.
 */
using System.Collections.Generic;

using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Child.BM.IntroductorySchoolingSchema
{
public class IntroductorySchoolingBusinessManager : GenericOneItemManager
{
        /// <summary>
        /// All three arguments go straight to the base; the _entityId read in
        /// AddJournalContinuationItems is inherited, not set in this class.
        /// </summary>
        public IntroductorySchoolingBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM) : base(entityId, JRM, JEM) { }

        /// <summary>
        /// Returns a new, empty object on each call; its concrete type must stay
        /// IntroductorySchoolingDataObject because the save hook casts to it.
        /// </summary>
        public override JournalSchemaDataObject newDataObject()
        {
            return new IntroductorySchoolingDataObject();
        }

        /// <summary>
        /// Both code getters return the private static fields declared at the end of the class.
        /// </summary>
        protected override string getDiagnoseCode()
        {
            return DIAGNOSE_CODE;
        }

        protected override string getInternvetionCode()
        {
            return INTERVENTION_CODE;
        }

        // called when the schema is saved
        // adds a continuation item with the generated note
        protected override void OnJournalSchemaSaved(JournalSchemaDataObject journalSchemaDataObject)
        {
            // The base handling runs first, so if it throws, no continuation item is created for
            // this save.
            base.OnJournalSchemaSaved(journalSchemaDataObject);
            // The cast throws InvalidCastException for any other data-object type, which ties this
            // hook to what newDataObject creates.
            AddJournalContinuationItems((IntroductorySchoolingDataObject)journalSchemaDataObject);
        }

        private void AddJournalContinuationItems(IntroductorySchoolingDataObject data)
        {
            // A new manager is made for the same entity id on every save, and add is called once,
            // so each save adds exactly one item.
            ContinuationBusinessManager cbm = new ContinuationBusinessManager(_entityId);
            ContinuationItem item = new ContinuationItem();

            item.ContinuationCategory = enumContinuationCategory.Healthcare;
            item.ContinuationType = enumContinuationType.Consultation;
            item.Text = GenerateContinuationNote(data);

            cbm.add(item);
        }

        /// <summary>
        /// Sections are written in a fixed order: tactile sensing, language, motor function, then
        /// motor follow-up. In the first three, a no-comments flag wins over the not-completed or
        /// not-observed flag, which wins over the ticked list. For example, with
        /// TactileSensing1PointContact and TactileSensingReferral set and neither flag set,
        /// AddSection gets two labels, ending with the referral label, and false.
        /// </summary>
        internal string GenerateContinuationNote(IntroductorySchoolingDataObject data)
        {
            ContinuationNoteBuilder cnb = new ContinuationNoteBuilder("Undersøgelsesskema", data.Visitationdate);

            string name;
            List<string> valueList;

            #region Tactile sensing
            name = "Taktil sans";

            // A fresh list per section keeps labels from carrying over between sections; labels
            // follow the order of the if statements, not the order they were ticked.
            valueList = new List<string>();
            if (data.TactileSensing1PointContact.IsTrue) valueList.Add("Skelne 1 punkts berøring");
            if (data.TactileSensing2PointContact.IsTrue) valueList.Add("Skelne 2 punkts berøring");
            if (data.TactileSensingShapeContact.IsTrue) valueList.Add("Mærke former");
            if (data.TactileSensingReferral.IsTrue) valueList.Add("Henvist");

            // When either flag is set, the collected list is dropped; the no-comments case passes
            // null with true.
            if (data.TactileSensingNoComments.IsTrue)
                cnb.AddSection(name, null, true);
            else if (data.TactileSensingNotCompleted.IsTrue)
                cnb.AddSectionSimpleSameLine(name, "Ikke udført");
            else
                cnb.AddSection(name, valueList, false);
            #endregion

            #region Language
            name = "Sprogobservationer";

            valueList = new List<string>();
            if (data.LanguagePronunciation.IsTrue) valueList.Add("Udtale");
            if (data.LanguageVocabulary.IsTrue) valueList.Add("Sproganvendelse");
            if (data.LanguageAsksQuestions.IsTrue) valueList.Add("Koncentration");
            if (data.LanguageReferral.IsTrue) valueList.Add("Henvist");

            if (data.LanguageNoComments.IsTrue)
                cnb.AddSection(name, null, true);
            else if (data.LanguageNotObserved.IsTrue)
                cnb.AddSectionSimpleSameLine(name, "Ikke observeret");
            else
                cnb.AddSection(name, valueList, false);
            #endregion

            #region Motor function
            name = "Motorik";

            valueList = new List<string>();
            if (data.MotorFunction1Walking.IsTrue) valueList.Add("Gang");
            if (data.MotorFunction1Balance.IsTrue) valueList.Add("Balance");
            if (data.MotorFunction1Jumping.IsTrue) valueList.Add("Hoppe");
            if (data.MotorFunction1Running.IsTrue) valueList.Add("Gadedrengeløb");
            if (data.MotorFunction1RightLegStanding.IsTrue) valueList.Add("Stå på højre ben");
            if (data.MotorFunction1LeftLegStanding.IsTrue) valueList.Add("Stå på venstre ben");
            if (data.MotorFunction1RightHandThrowing.IsTrue) valueList.Add("Kaste bold med højre hånd");
            if (data.MotorFunction1LeftHandThrowing.IsTrue) valueList.Add("Kaste bold med vendstre hånd");
            if (data.MotorFunction1CatchBall.IsTrue) valueList.Add("Gribe bold");
            if (data.MotorFunction1HandChosen.IsTrue) valueList.Add("Valgt hånd");
            if (data.MotorFunction1HandGrip.IsTrue) valueList.Add("Håndgreb");
            if (data.MotorFunction1Referral.IsTrue) valueList.Add("Henvist");

            if (data.MotorFunction1NoComments.IsTrue)
                cnb.AddSection(name, null, true);
            else if (data.MotorFunction1NotCompleted.IsTrue)
                cnb.AddSectionSimpleSameLine(name, "Ikke udført");
            else
                cnb.AddSection(name, valueList, false);
            #endregion

            #region Motor function follow-up
            name = "Motorik opfølgning";

            valueList = new List<string>();
            if (data.MotorFunction2Walking.IsTrue) valueList.Add("Gang");
            if (data.MotorFunction2Balance.IsTrue) valueList.Add("Balance");
            if (data.MotorFunction2Jumping.IsTrue) valueList.Add("Hoppe");
            if (data.MotorFunction2Running.IsTrue) valueList.Add("Gadedrengeløb");
            if (data.MotorFunction2RightLegStanding.IsTrue) valueList.Add("Stå på højre ben");
            if (data.MotorFunction2LeftLegStanding.IsTrue) valueList.Add("Stå på venstre ben");
            if (data.MotorFunction2RightHandThrowing.IsTrue) valueList.Add("Kaste bold med højre hånd");
            if (data.MotorFunction2LeftHandThrowing.IsTrue) valueList.Add("Kaste bold med vendstre hånd");
            if (data.MotorFunction2CatchBall.IsTrue) valueList.Add("Gribe bold");
            if (data.MotorFunction2HandChosen.IsTrue) valueList.Add("Valgt hånd");
            if (data.MotorFunction2HandGrip.IsTrue) valueList.Add("Håndgreb");
            if (data.MotorFunction2Referral.IsTrue) valueList.Add("Henvist");

            // The follow-up section has no not-completed branch: the list is always passed
            // together with the no-comments flag, and the builder receives both.
            cnb.AddSection(name, valueList, data.MotorFunction2NoComments.IsTrue);
            #endregion

            // The note text is whatever the builder produces from its title, the visitation date
            // and the four sections added above.
            return cnb.ToString();
        }

        /// <summary>
        /// Static values read by getDiagnoseCode and getInternvetionCode; changing one changes what
        /// the base class receives for every instance.
        /// </summary>
        private static string DIAGNOSE_CODE = "DZ010N";
        private static string INTERVENTION_CODE = "AUX30055";
    }
}
