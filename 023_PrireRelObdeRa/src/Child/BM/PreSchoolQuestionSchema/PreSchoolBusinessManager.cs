/*
 * Manages a pre-school questionnaire journal on top of GenericOneItemManager, supplying its data
 * object type and its fixed diagnose and intervention codes to the base class. When a
 * questionnaire is saved, the base save handling runs first, and then a healthcare consultation
 * continuation item is added for the same entity. That item's text is a summary built from the
 * questionnaire's answers.
 */
using System;
using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Child.BM.PreSchoolQuestionSchema
{
    /// <summary>
    /// Business manager for the PreSchoolQuestion journal.
    /// </summary>
    public class PreSchoolBusinessManager : GenericOneItemManager
    {
        private static string DIAGNOSE_CODE = "DZ010O";

        private static string INTERVENTION_CODE = "AUX30056";

        public PreSchoolBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM) : base(entityId, JRM, JEM)
        {
        }
        /// <summary>
        /// The base manager gets new data objects from here, so each one it creates is a
        /// PreSchoolQuestionDataObject.
        /// </summary>
        public override JournalSchemaDataObject newDataObject()
        {
            PreSchoolQuestionDataObject retObject;
            retObject = new PreSchoolQuestionDataObject();
            return retObject;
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
            base.OnJournalSchemaSaved(journalSchemaDataObject);
            // The cast throws InvalidCastException if the saved object is any other schema type.
            this.AddJournalContinuationItems((PreSchoolQuestionDataObject)journalSchemaDataObject);
        }

        private void AddJournalContinuationItems(PreSchoolQuestionDataObject data)
        {
            // A new continuation manager is created on every save, bound to this manager's entity
            // id.
            ContinuationBusinessManager continuationBusinessManager = new ContinuationBusinessManager(this._entityId);
            ContinuationItem continuationItem = new ContinuationItem();
            continuationItem.ContinuationCategory = enumContinuationCategory.Healthcare;
            continuationItem.ContinuationType = enumContinuationType.Consultation;
            continuationItem.Text = this.GenerateContinuationNote(data);

            continuationBusinessManager.add(continuationItem);
        }

        internal string GenerateContinuationNote(PreSchoolQuestionDataObject objPSQ)
        {
            string text = "";

            // The header starts with the visitation date formatted day-month-year with dashes.
            string txtStart = objPSQ.PreSchoolVisitationDate.ToString("dd-MM-yyyy") + ": ";
            text = text + txtStart + "Spørgeskema. Sammenfatning:" + Environment.NewLine;
            // The "no comments" flag and the comment text are checked separately, so both lines
            // can appear in the note, or neither.
            if (objPSQ.PartnerInformationNoComments.IsTrue)
            {
                text = text + "Information fra samarbejdspartnere: Ingen bemærkninger" + Environment.NewLine;
            }
            if (objPSQ.PartnerInformationComments.Length > 0)
            {
                text = text + "Information fra samarbejdspartnere: Bemærkning - " + objPSQ.PartnerInformationComments + Environment.NewLine;
            }
            if (objPSQ.SurveyControlNoComments.IsTrue)
            {
                text = text + "Spørgeskema: Ingen bemærkninger" + Environment.NewLine;
            }
            if (objPSQ.SurveyControlComments.Length > 0)
            {
                text = text + "Spørgeskema: Bemærkning - " + objPSQ.SurveyControlComments + Environment.NewLine;
            }
            // Empty comment or resource texts add no line, so the note may hold only the header.
            if (objPSQ.ChildPotential.Length > 0)
            {
                text = text + "Barnets ressourcer: " + objPSQ.ChildPotential + Environment.NewLine;
            }

            return text;
        }
    }
}
