/*
 * Specialises the alcohol journal schema manager for the third alcohol variant. It forwards its
 * constructor to the base and returns an Alcohol3JournalSchemaDataObject as the new data object.
 * The diagnose and intervention codes it reports come from its static fields.
 */
using PrireRel.Journal;

namespace PrireRel.ObdeRa.Parent.BM.AlcoholSchema
{
    public class Alcohol3JournalSchemaBusinessManager : AlcoholJournalSchemaBusinessManager
    {
        private static string DIAGNOSE_CODE = "DZ010V3";
        private static string INTERVENTION_CODE = "AUX30068";

        public Alcohol3JournalSchemaBusinessManager(int entityId,
            PrireRel.Journal.JournalInterventionResultManager JRM, PrireRel.Journal.JournalEntryManager JEM)
            : base(entityId, JRM, JEM)
        { }

        public override JournalSchemaDataObject newDataObject()
        {
            return new Alcohol3JournalSchemaDataObject();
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
