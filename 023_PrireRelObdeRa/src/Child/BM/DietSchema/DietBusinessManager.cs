/*
 * Implements the diet schema manager: it supplies the diet data object and the diet diagnose and
 * intervention codes to GenericOneItemManager, and extends the saved hook. After the base class
 * handles a saved schema, the object is cast to JournalSchemaDietDataObject and summarised into
 * Danish note text by GenerateContinuationNote. That text is stored as a healthcare home-visit
 * continuation item through a ContinuationBusinessManager created for the same entity id.
 */
using System;
using System.Text;
using log4net;
using System.Reflection;

using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Child.BM.DietSchema
{
	/// <summary>
	/// Business logic for the diet schema.
	/// </summary>
    public class DietBusinessManager : GenericOneItemManager
    {
        private static string DIAGNOSE_CODE = "DZ010L";
        private static string INTERVENTION_CODE = "AUX30052";

        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public DietBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM)
            : base(entityId, JRM, JEM)
        {
		}

		public override JournalSchemaDataObject newDataObject()
		{
			return new JournalSchemaDietDataObject();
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
		/// Runs the base save handling before adding the continuation item. The cast throws
		/// InvalidCastException if an object of another schema type is passed in.
		/// </summary>
		protected override void OnJournalSchemaSaved(JournalSchemaDataObject journalSchemaDataObject)
		{
			base.OnJournalSchemaSaved(journalSchemaDataObject);
            AddJournalContinuationItems((JournalSchemaDietDataObject)journalSchemaDataObject);
		}

        /// <summary>
        /// Creates a new ContinuationBusinessManager for each call, scoped to this manager's
        /// _entityId. The item is added every time, even when the note only says there are no
        /// remarks.
        /// </summary>
        private void AddJournalContinuationItems(JournalSchemaDietDataObject obj)
        {
            ContinuationBusinessManager cbm = new ContinuationBusinessManager(_entityId);
            ContinuationItem continuationItem = new ContinuationItem();
            continuationItem.ContinuationCategory = enumContinuationCategory.Healthcare;
            continuationItem.ContinuationType = enumContinuationType.HomeVisit;
            continuationItem.Text = GenerateContinuationNote(obj);
            cbm.add(continuationItem);
        }

        /// <summary>
        /// Each free-text field adds one line only when it is neither null nor empty, so unanswered
        /// questions leave no trace in the note.
        /// </summary>
        internal string GenerateContinuationNote(JournalSchemaDietDataObject obj)
        {
            StringBuilder s = new StringBuilder();

            if (!string.IsNullOrEmpty(obj.MotherWantsToBreastFeedText))
            {
                s.AppendFormat("Mor ønsker ikke at amme p.g.a.: {0}", obj.MotherWantsToBreastFeedText);
                s.AppendLine();
            }

            if (!string.IsNullOrEmpty(obj.ExperienceWithBreastFeedingText))
            {
                s.AppendFormat("Erfaring og viden om amning: {0}", obj.ExperienceWithBreastFeedingText);
                s.AppendLine();
            }

            if (!string.IsNullOrEmpty(obj.PutToBreastWithingTwoHoursText))
            {
                s.AppendFormat("Ikke lagt til brystet de første 2 timer efter fødslen p.g.a.: {0}", obj.PutToBreastWithingTwoHoursText);
                s.AppendLine();
            }

            if (!string.IsNullOrEmpty(obj.DifficultiesWithBreastfeedingText))
            {
                s.AppendFormat("Vanskeligheder ved etablering af amning, hvilke: {0}", obj.DifficultiesWithBreastfeedingText);
                s.AppendLine();
            }

            if (!string.IsNullOrEmpty(obj.MMEDuringHospitilzationText))
            {
                s.AppendFormat("Tilskud af MME under indlæggelse p.g.a.: {0}", obj.MMEDuringHospitilzationText);
                s.AppendLine();
            }

            // The full-breastfeeding line needs both months and weeks; with months set and weeks
            // null, nothing is written. For months 4 and weeks 2 the line ends in "4 måned(er), 2
            // uge(r)".
            if (!obj.MMEMonths.IsNull)
            {
				if (!obj.MMEWeeks.IsNull)
				{
					s.AppendFormat("Fuld amning efter Sundhedsstyrelsens anbefalinger : {0} måned(er), {1} uge(r)", obj.MMEMonths.Value, obj.MMEWeeks.Value);
					s.AppendLine();
				}

            }

            // Only a true answer adds a line; false and unanswered are treated alike.
            if (obj.BreastfeedingAt8Months.HasValue)
            {
                if (obj.BreastfeedingAt8Months.Value)
                {
                    s.AppendLine("Ammes delvist ved 8 måneder");
                }
            }

            if (!string.IsNullOrEmpty(obj.VitaminsText))
            {
                s.AppendFormat("Følger ikke Sundhedsstyrelsens anbefalinger om vitaminer p.g.a.: {0}", obj.VitaminsText);
                s.AppendLine();
            }

            if (!string.IsNullOrEmpty(obj.IronText))
            {
                s.AppendFormat("Følger ikke Sundhedsstyrelsens anbefalinger om jern p.g.a.: {0}", obj.IronText);
                s.AppendLine();
            }

            // Guidance text goes on its own line under a label line rather than inline after it.
            if (!string.IsNullOrEmpty(obj.Text))
            {
                s.AppendLine("Vejledning:");
                s.AppendLine(obj.Text);
            }

            // The text is logged before the header is added, so the debug output shows only the
            // collected lines.
            if (log.IsDebugEnabled)
            {
                log.DebugFormat("Tekst til kontinuation: {0}", s.ToString());
            }

            // Both inserts go to position 0, so the header, inserted second, ends up first. With
            // only IronText "x", the result is the header, a newline, then the iron line. With no
            // lines at all, a single no-remarks header line is returned instead.
            if (s.Length > 0)
            {
                s.Insert(0, Environment.NewLine);
                s.Insert(0, "Kostskema. Sammenfatning:");
            }
            else
            {
                s.Clear();
                s.AppendLine("Kostskema. Sammenfatning: Ingen bemærkninger");
            }

            return s.ToString();
        }
	}
}
