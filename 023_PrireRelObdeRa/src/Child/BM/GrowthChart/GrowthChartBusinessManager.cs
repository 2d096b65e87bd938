/*
 * Supplies the shared one-item journal manager with a fresh growth chart data object and the fixed
 * diagnose and intervention codes for this schema. The entity id goes to the base constructor and
 * is also kept in the public EntityId property.
 */
using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Child.BM.GrowthChart
{
    public class GrowthChartBusinessManager : GenericOneItemManager
    {
        public int EntityId { get; set; }

        public GrowthChartBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM) : base (entityId, JRM, JEM)
        {
            EntityId = entityId;
        }   

        public override JournalSchemaDataObject newDataObject()
        {
            return new JournalSchemaGrowthChartDataObject();
        }

        protected override string getDiagnoseCode()
        {
            return DIAGNOSE_CODE;
        }

        protected override string getInternvetionCode()
        {
            return INTERVENTION_CODE;
        }

        private static string DIAGNOSE_CODE = "DZ010A";
        private static string INTERVENTION_CODE = "AUX30041";
    }
}
