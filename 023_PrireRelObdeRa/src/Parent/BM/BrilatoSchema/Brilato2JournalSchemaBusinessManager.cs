using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Parent.BM.BrilatoSchema
{
    /// <summary>
    /// Manager for the second Brilato form; it differs from the first only in its codes and in the
    /// data object it creates, which marks itself as the second time.
    /// </summary>
    public class Brilato2JournalSchemaBusinessManager : BrilatoJournalSchemaBusinessManager
    {
        private static string DIAGNOSE_CODE = "DZ010S2";
        static string INTERVENTION_CODE = "AUX30062";

        public Brilato2JournalSchemaBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM)
            : base(entityId, JRM, JEM)
        {

        }
        
        public override PrireRel.Journal.JournalSchemaDataObject newDataObject()
        {
            return new Brilato2JournalSchemaDataObject();
        }

        protected override string getDiagnoseCode()
        {
            return DIAGNOSE_CODE;
        }

        protected override string getInternvetionCode()
        {
            return INTERVENTION_CODE;
        }
    }
}
