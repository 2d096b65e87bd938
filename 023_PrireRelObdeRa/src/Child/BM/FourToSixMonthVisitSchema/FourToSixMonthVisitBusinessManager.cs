using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema
{
    /// <summary>
    /// The 4-6 month visit schema (C1). Its codes sit between the 2-3 month visit's
    /// (DZ010I/AUX30049) and the 8-10 month visit's (DZ010K/AUX30051).
    /// </summary>
    public class FourToSixMonthVisitBusinessManager : GenericOneItemManager
    {
        public FourToSixMonthVisitBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM) : base(entityId, JRM, JEM)
        {
        }

        static private string DIAGNOSE_CODE = "DZ010J";
        static private string INTERVENTION_CODE = "AUX30050";

        public override JournalSchemaDataObject newDataObject()
        {
            return new JournalSchemaFourToSixMonthVisitDataObject();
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
