using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Parent.BM.BrilatoSchema
{
    /// <summary>
    /// Manager for the first Brilato form; it only supplies its own data object and the diagnose
    /// and intervention codes, and all saving and note logic sits in the shared base.
    /// </summary>
    public class Brilato1JournalSchemaBusinessManager : BrilatoJournalSchemaBusinessManager
    {
        private static string DIAGNOSE_CODE = "DZ010S1";
        static string INTERVENTION_CODE = "AUX30061";

        public Brilato1JournalSchemaBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM)
            : base(entityId, JRM, JEM)
        {

        }
        
        public override PrireRel.Journal.JournalSchemaDataObject newDataObject()
        {
            return new Brilato1JournalSchemaDataObject();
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
