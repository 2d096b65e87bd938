using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Parent.BM.BrilatoSchema
{
    /// <summary>
    /// Manager for the third Brilato form; its data object sets the third-time flag, and that flag
    /// decides both the schema type and the " 3" in the title.
    /// </summary>
    public class Brilato3JournalSchemaBusinessManager : BrilatoJournalSchemaBusinessManager
    {
        private static string DIAGNOSE_CODE = "DZ010S3";
        static string INTERVENTION_CODE = "AUX30063";

        public Brilato3JournalSchemaBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM)
            : base(entityId, JRM, JEM)
        {

        }
        
        public override PrireRel.Journal.JournalSchemaDataObject newDataObject()
        {
            return new Brilato3JournalSchemaDataObject();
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
