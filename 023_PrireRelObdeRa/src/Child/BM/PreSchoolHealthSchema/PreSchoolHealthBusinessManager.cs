/*
 * Builds the journal handling for a preschool health visit on top of GenericOneItemManager. It
 * supplies a new PreSchoolHealthDataObject and fixed diagnose and intervention codes to the base
 * class. After the base save logic runs, it turns the saved data into a Danish-language note. That
 * note is stored as one healthcare consultation continuation item for the same entity. Saved
 * objects must be PreSchoolHealthDataObject instances, because the save hook casts to that type
 * without checking.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Child.BM.PreSchoolHealthSchema
{
    public class PreSchoolHealthBusinessManager : GenericOneItemManager
    {
        public PreSchoolHealthBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM)
            : base(entityId, JRM, JEM)
        {
        }

        /// <summary>
        /// Each call returns a new, unfilled data object, which keeps the cast in
        /// OnJournalSchemaSaved valid for objects created here.
        /// </summary>
        public override JournalSchemaDataObject newDataObject()
        {
            PreSchoolHealthDataObject result = new PreSchoolHealthDataObject();

            return result;
        }

        /// <summary>
        /// These codes reach the base class only through the two overrides below.
        /// </summary>
        private static String DIAGNOSE_CODE = "DZ010P";
        private static String INTERVENTION_CODE = "AUX30057";

        protected override String getDiagnoseCode()
        {
            return DIAGNOSE_CODE;
        }

        protected override String getInternvetionCode()
        {
            return INTERVENTION_CODE;
        }

        protected override void OnJournalSchemaSaved(JournalSchemaDataObject journalSchemaDataObject)
        {
            // Base save handling runs first, so the continuation item is added only after it
            // returns; if it throws, no item is added.
            base.OnJournalSchemaSaved(journalSchemaDataObject);

            // Automatically add journal continuation items from data in the journal
            AddJournalContinuationItems((PreSchoolHealthDataObject)journalSchemaDataObject);
        }

        private void AddJournalContinuationItems(PreSchoolHealthDataObject data)
        {
            // A new continuation manager is made on every save and scoped to this entity, so
            // saving the schema twice adds two separate items.
            ContinuationBusinessManager mSMSBM = new ContinuationBusinessManager(this._entityId);

            ContinuationItem journalItemHealth = new ContinuationItem();

            journalItemHealth.ContinuationCategory = enumContinuationCategory.Healthcare;
            journalItemHealth.ContinuationType = enumContinuationType.Consultation;
            // The whole visit summary goes into this single text field rather than one item per
            // topic.
            journalItemHealth.Text = GenerateContinuationNote(data);

            mSMSBM.add(journalItemHealth);
        }

        /// <summary>
        /// Assembles the note in three parts: a date prefix, a summary of four topics, then the
        /// child's two wellbeing answers, with each line ending in Environment.NewLine.
        /// </summary>
        internal string GenerateContinuationNote(PreSchoolHealthDataObject objPSH)
        {
            string strNote, mainString, childString;

            // The visit date is rendered in day-month-year order with dashes, followed by a colon
            // and a space.
            String date = objPSH.PreSchoolHealthVisitationDate.ToString("dd-MM-yyyy") + ": ";
            mainString = "";
            childString = "";

            // Only the first true answer is used, checked from very happy down to unhappy; if none
            // is set, the label stays empty but the line is still written.
            if (objPSH.ChildMostlyFeelVeryHappy.IsTrue)
            {
                childString += "meget glad";
            }
            else if (objPSH.ChildMostlyFeelHappy.IsTrue)
            {
                childString += "glad";
            }
            else if (objPSH.ChildMostlyFeelNeutral.IsTrue)
            {
                childString += "midt i mellem";
            }
            else if (objPSH.ChildMostlyFeelUnhappy.IsTrue)
            {
                childString += "ikke glad";
            }

            mainString += "Barnets perspektiv på egen sundhed/trivsel: " + childString + Environment.NewLine;
            // Reset so the school answer does not inherit the previous label.
            childString = "";

            if (objPSH.ChildInSchoolMostlyFeelVeryHappy.IsTrue)
            {
                childString += "meget glad";
            }
            else if (objPSH.ChildInSchoolMostlyFeelHappy.IsTrue)
            {
                childString +="glad";
            }
            else if (objPSH.ChildInSchoolMostlyFeelNeutral.IsTrue)
            {
                childString += "midt i mellem";
            }
            else if (objPSH.ChildInSchoolMostlyFeelUnhappy.IsTrue)
            {
                childString += "ikke glad";
            }

            mainString += "Barnets perspektiv på egen sundhed/trivsel i skolen: " + childString + Environment.NewLine;

            // When all four topics are marked "no comments", the summary collapses to one line.
            // Otherwise each topic adds its own lines for its no-comments flag, non-empty comment
            // text and referral, independently of each other. This means one topic can add zero to
            // three lines.
            if (objPSH.PhysicalActivityNoComments.IsTrue &&
                objPSH.MealNoComments.IsTrue &&
                objPSH.ParentChildRelationNoComments.IsTrue &&
                objPSH.ChildObservationNoComments.IsTrue)
            {
                strNote = date + "Sundhedssamtalen. Sammenfatning: Ingen bemærkninger" + Environment.NewLine;
            }
            else
            {
                strNote = date + "Sundhedssamtalen. Sammenfatning:" + Environment.NewLine;

                if (objPSH.PhysicalActivityNoComments.IsTrue)
                {
                    strNote += "Fysisk aktivitet: Ingen bemærkninger" + Environment.NewLine;
                }
                // A comment counts only when its text is non-empty; the comment fields are read
                // through Length, so they are expected to be non-null.
                if (objPSH.PhysicalActivityComments.Length>0)
                {
                    strNote += "Fysisk aktivitet: Bemærkning - " + objPSH.PhysicalActivityComments + Environment.NewLine;
                }
                if (objPSH.PhysicalActivityReferral.IsTrue)
                {
                    strNote += "Fysisk aktivitet: Henvist" + Environment.NewLine;
                }
                if (objPSH.MealNoComments.IsTrue)
                {
                    strNote += "Mad og måltider: Ingen bemærkninger" + Environment.NewLine;
                }
                if (objPSH.MealComments.Length > 0)
                {
                    strNote += "Mad og måltider: Bemærkning - " + objPSH.MealComments + Environment.NewLine;
                }
                if (objPSH.MealReferral.IsTrue)
                {
                    strNote += "Mad og måltider: Henvist" + Environment.NewLine;
                }
                if (objPSH.ParentChildRelationNoComments.IsTrue)
                {
                    strNote += "Forældre/barn relation: Ingen bemærkninger" + Environment.NewLine;
                }
                if (objPSH.ParentChildRelationComments.Length > 0)
                {
                    strNote += "Forældre/barn relation: Bemærkning - " + objPSH.ParentChildRelationComments + Environment.NewLine;
                }
                if (objPSH.ParentChildRelationReferral.IsTrue)
                {
                    strNote += "Forældre/barn relation: Henvist" + Environment.NewLine;
                }
                if (objPSH.ChildObservationNoComments.IsTrue)
                {
                    strNote += "Sundhedsplejerskens observationer: Ingen bemærkninger" + Environment.NewLine;
                }
                if (objPSH.ChildObservationComments.Length > 0)
                {
                    strNote += "Sundhedsplejerskens observationer: Bemærkning - " + objPSH.ChildObservationComments + Environment.NewLine;
                }
                if (objPSH.ChildObservationReferral.IsTrue)
                {
                    strNote += "Sundhedsplejerskens observationer: Henvist" + Environment.NewLine;
                }
            }

            // Example: if all four topics are marked "no comments", the child is happy and school
            // is neutral, the result is the date-prefixed "Ingen bemærkninger" line, the "glad"
            // line, the "midt i mellem" school line, and one extra newline.
            strNote = strNote + mainString+Environment.NewLine;
            return strNote;
        }
    }
}
