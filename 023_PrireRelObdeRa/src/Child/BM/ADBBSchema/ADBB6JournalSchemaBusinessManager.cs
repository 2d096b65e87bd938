/*
 * Supplies the sixth ADBB edition's parts to the shared ADBB manager base. It creates a fresh
 * ADBB6 data object for new schemas, and its two overridden getters return fixed diagnose and
 * intervention code strings.
 */
using PrireRel.Journal;

namespace PrireRel.ObdeRa.Child.BM.ADBBSchema
{
	public class ADBB6JournalSchemaBusinessManager : ADBBJournalSchemaBusinessManager
	{
		public ADBB6JournalSchemaBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM) : base (entityId, JRM, JEM) {}

		public override JournalSchemaDataObject newDataObject()
		{
			return new ADBB6JournalSchemaDataObject();
		}

		protected override string getDiagnoseCode() { return DIAGNOSE_CODE; }

		protected override string getInternvetionCode() { return INTERVENTION_CODE; }

		private static string DIAGNOSE_CODE = "DZ011A6";
		private static string INTERVENTION_CODE = "AUX30078";
	}
}
