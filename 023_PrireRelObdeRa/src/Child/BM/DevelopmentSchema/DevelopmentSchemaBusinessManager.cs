/*
 * Supplies the development schema's data objects, its diagnose and intervention codes, and its
 * continuation note text, filling in the hooks that GenericOneItemManager declares. A caller gets
 * a data object either generically or for a specific visitation type, and the two codes are
 * exposed through the overridden getters. GenerateContinuationNote turns a development schema
 * object into a note headed by a visitation type. AddJournalContinuationItems wraps that note in a
 * healthcare home-visit item and hands it to a ContinuationBusinessManager for the same entity.
 */
using System;
using log4net;
using System.Reflection;
using PrireRel.Journal;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Child.BM.DevelopmentSchema
{
	/// <summary>
	/// This class implements the development schema business logic.
	/// </summary>
	public class DevelopmentSchemaBusinessManager : GenericOneItemManager
	{
        /// <summary>
        /// Both codes are exposed only through the overridden getDiagnoseCode and
        /// getInternvetionCode below.
        /// </summary>
        private static string DIAGNOSE_CODE = "DZ010E";
        private static string INTERVENTION_CODE = "AUX30045";

        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public DevelopmentSchemaBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM)
            : base(entityId, JRM, JEM)
        {
		}

		/// <summary>
		/// Returns the base development schema object, which is not tied to a visitation type; the
		/// overload below picks a per-visit subclass instead.
		/// </summary>
		public override JournalSchemaDataObject newDataObject()
		{
			return new JournalSchemaDevelopmentSchemaDataObject();
		}

        /// <summary>
        /// Chooses the concrete development schema subclass for a visitation type, with one class
        /// each for A1, B1, C1 and D1. Any other value throws ApplicationException rather than
        /// returning null.
        /// </summary>
        public JournalSchemaDataObject newDataObject(enumVisitationType visitation)
        {
            JournalSchemaDevelopmentSchemaDataObject journalSchemaDataObject;

            switch (visitation)
            { 
                case enumVisitationType.A1:
                    journalSchemaDataObject = new JournalSchemaDevelopmentSchemaDataObjectA1();
                    break;

                case enumVisitationType.B1:
                    journalSchemaDataObject = new JournalSchemaDevelopmentSchemaDataObjectB1();
                    break;

                case enumVisitationType.C1:
                    journalSchemaDataObject = new JournalSchemaDevelopmentSchemaDataObjectC1();
                    break;

                case enumVisitationType.D1:
                    journalSchemaDataObject = new JournalSchemaDevelopmentSchemaDataObjectD1();
                    break;

                default:
                    throw new ApplicationException("Unable to create data object. Unknown visitation type code.");                
            }

            return journalSchemaDataObject;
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
		}

        /// <summary>
        /// Creates a continuation item only when the object's visitation type has been resolved.
        /// With no value it logs a warning and adds nothing, so an unresolved visitation type never
        /// produces a note.
        /// </summary>
        private void AddJournalContinuationItems(JournalSchemaDevelopmentSchemaDataObject obj)
        {
            if (obj.DevelopmentSchemaVisitationTypes.HasValue)
            {
                ContinuationBusinessManager cbm = new ContinuationBusinessManager(_entityId);
                ContinuationItem continuationItem = new ContinuationItem();
                continuationItem.ContinuationCategory = enumContinuationCategory.Healthcare;
                continuationItem.ContinuationType = enumContinuationType.HomeVisit;
                // The resolved nullable value decides which heading the note gets.
                continuationItem.Text = GenerateContinuationNote(obj,
                                                    obj.DevelopmentSchemaVisitationTypes.Value);
                cbm.add(continuationItem);
            } else
            {
                log.Warn("Unable to add journalContinuation items. Dev Schema Visit type are not resolved.");
            }
        }

        /// <summary>
        /// Builds the note line by line, taking the heading from the visitType argument rather than
        /// from the object itself.
        /// </summary>
        internal string GenerateContinuationNote(JournalSchemaDevelopmentSchemaDataObject obj, enumVisitationType visitType)
        {
            // Starts as null; C# string concatenation treats null as empty, so the first += yields
            // just the appended text. A visitType outside A1 to D1 matches no case, so the note
            // then has no heading line and holds only the line added below.
            string s = null;

            switch (visitType)
            { 
                case enumVisitationType.A1:
                    s += "Udviklingsbesøg " + SchemaUIHelper.SchemaTextA1 + ". Sammenfatning:" + Environment.NewLine;
                    break;

                case enumVisitationType.B1:
                    s += "Udviklingsbesøg " + SchemaUIHelper.SchemaTextB1 + ". Sammenfatning:" + Environment.NewLine;
                    break;

                case enumVisitationType.C1:
                    s += "Udviklingsbesøg " + SchemaUIHelper.SchemaTextC1 + ". Sammenfatning:" + Environment.NewLine;
                    break;

                case enumVisitationType.D1:
                    s += "Udviklingsbesøg " + SchemaUIHelper.SchemaTextD1 + ". Sammenfatning:" + Environment.NewLine;
                    break;
            }

            // VisitType is read through Length, so it must be non-null here. An empty string gives
            // the fixed no-remarks line instead of a blank value. For B1 with VisitType "calm",
            // the result is the B1 heading line followed by a line ending in "calm".
            if (obj.VisitType.Length > 0)
            {
                s += "Forældrendes beskrivelse af barnets personlighed: " + obj.VisitType + Environment.NewLine;
            }
            else
            {
                s += "Forældrendes beskrivelse af barnets personlighed: Ingen bemærkninger" + Environment.NewLine;
            }

            return s;
        }
	}
}
