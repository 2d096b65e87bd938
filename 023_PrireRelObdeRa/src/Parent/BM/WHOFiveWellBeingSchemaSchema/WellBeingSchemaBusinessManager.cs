/*
 * Saves the well-being form and then adds one Healthcare/HomeVisit continuation note for it. The
 * note has the fixed title "Trivselsskema" and the visit date, then one line for each summary
 * choice and, unless a reason for not filling in the form is given, the total score.
 */
using log4net;
using System.Reflection;
using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Parent.BM.WellBeingSchema;

namespace PrireRel.ObdeRa.Parent.BM.WHOFiveWellBeingSchemaSchema
{
    /// <summary>
    /// Manager for the well-being form. It writes a home-visit note that works like the Brilato
    /// one, but with a fixed title and no numbered variants.
    /// </summary>
    public class WellBeingSchemaBusinessManager : GenericOneItemManager
    {
        private static log4net.ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        private static string DIAGNOSE_CODE = "DZ010U";
        static string INTERVENTION_CODE = "AUX30065";

        public WellBeingSchemaBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM)
            : base(entityId, JRM, JEM)
        {
        }

        public override PrireRel.Journal.JournalSchemaDataObject newDataObject()
        {
            return new WellBeingJournalSchemaDataObject();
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
		/// The base save runs first and the note is added afterwards; the cast throws if the object
		/// is not a WellBeingJournalSchemaDataObject.
		/// </summary>
		protected override void OnJournalSchemaSaved(PrireRel.Journal.JournalSchemaDataObject journalSchemaDataObject)
		{
			base.OnJournalSchemaSaved(journalSchemaDataObject);

			AddJournalContinuationItems((WellBeingJournalSchemaDataObject)journalSchemaDataObject);
		}

		private void AddJournalContinuationItems(WellBeingJournalSchemaDataObject data)
		{
			ContinuationBusinessManager JBM = new ContinuationBusinessManager(_entityId);
			ContinuationItem JRO = new ContinuationItem();
			JRO.ContinuationCategory = ObdeRa.Journal.BM.enumContinuationCategory.Healthcare;
			JRO.ContinuationType = ObdeRa.Journal.BM.enumContinuationType.HomeVisit;
			JRO.Text = GenerateContinuationNote(data);
			JBM.add(JRO);
		}

		internal string GenerateContinuationNote(WellBeingJournalSchemaDataObject obj)
		{
			// The title and visit date go to the builder's constructor, with no entity note prefix
			// and no AddTitle call.
			string continuationTitle = "Trivselsskema";

			ContinuationNoteBuilder builder = new ContinuationNoteBuilder(continuationTitle, obj.Visitationsdato);

			bool calculateResult = true;

			// Comparing a nullable flag with true treats null as not set.
			if (obj.WHOFiveSummarizeNoFillIn == true)
			{
				calculateResult = false;
				builder.AppendLine("Mor/far ønsker ikke at udfylde spørgeskema.");
			}

			if (obj.WHOFiveSummarizeReasons == true)
			{
				calculateResult = false;
				// A null reason text is concatenated as an empty string.
				builder.AppendLine("Det kan ikke lade sig gøre at udfylde skemaet på grund af " + obj.WHOFiveSummarizeReasonsText);
			}

			if (obj.WHOFiveSummarizeReference == true)
			{
				builder.AppendLine("Henvist.");
			}

			// As in the Brilato note, a reason for not filling in the form hides the score, while
			// a referral still shows it.
			if (calculateResult)
			{
				if (obj.WHOFiveSummarizeScore >= 0)
					builder.AppendLine("Samlet score: " + obj.WHOFiveSummarizeScore + ".");
			}

			return builder.ToString();
		}
    }
}
