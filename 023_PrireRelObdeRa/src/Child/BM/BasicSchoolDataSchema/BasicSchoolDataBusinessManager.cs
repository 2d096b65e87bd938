/*
 * Configures the generic one-item journal manager for the basic school data schema by supplying
 * its diagnosis code, its intervention code and a new BasicSchoolDataObject as the data object.
 * All other behaviour comes from GenericOneItemManager.
 */
using log4net;
using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;


namespace PrireRel.ObdeRa.Child.BM.BasicSchoolDataSchema
{
    public class BasicSchoolDataBusinessManager : GenericOneItemManager
    {
        private static string DIAGNOSE_CODE = "DZ010Q";
        private static string INTERVENTION_CODE = "AUX30058";

        public BasicSchoolDataBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM): base(entityId, JRM, JEM) { }

        public override JournalSchemaDataObject newDataObject()
        {
            return new BasicSchoolDataObject();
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
