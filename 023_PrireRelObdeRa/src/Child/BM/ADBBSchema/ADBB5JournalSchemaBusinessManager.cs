/*
 * Supplies the fifth ADBB edition's parts to the shared ADBB manager base. It creates a fresh
 * ADBB5 data object for new schemas, and its two overridden getters return fixed diagnose and
 * intervention code strings.
 */
using PrireRel.Journal;

namespace PrireRel.ObdeRa.Child.BM.ADBBSchema
{
	public class ADBB5JournalSchemaBusinessManager : ADBBJournalSchemaBusinessManager
	{
		public ADBB5JournalSchemaBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM) : base (entityId, JRM, JEM) {}

		public override JournalSchemaDataObject newDataObject()
		{
			return new ADBB5JournalSchemaDataObject();
		}

		protected override string getDiagnoseCode() { return DIAGNOSE_CODE; }

		protected override string getInternvetionCode() { return INTERVENTION_CODE; }

		private static string DIAGNOSE_CODE = "DZ011A5";
		private static string INTERVENTION_CODE = "AUX30077";
	}
}
