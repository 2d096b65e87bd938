/*
 * Specialises the alcohol journal schema manager for the first alcohol variant. It passes the
 * constructor arguments straight to the base and returns an Alcohol1JournalSchemaDataObject
 * whenever a new data object is requested. Its two overrides report this variant's fixed diagnose
 * and intervention codes.
 */
using TimeCareJournal = PrireRel.Journal;
using TimeCareObdeRaChild = PrireRel.ObdeRa.Child;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.Journal;

namespace PrireRel.ObdeRa.Parent.BM.AlcoholSchema
{
    public class Alcohol1JournalSchemaBusinessManager : AlcoholJournalSchemaBusinessManager
    {
        private static string DIAGNOSE_CODE = "DZ010V1";
        private static string INTERVENTION_CODE = "AUX30066";

        public Alcohol1JournalSchemaBusinessManager(int entityId,
            TimeCareJournal.JournalInterventionResultManager JRM, TimeCareJournal.JournalEntryManager JEM)
            : base(entityId, JRM, JEM)
        { }

        public override JournalSchemaDataObject newDataObject()
        {
            return new Alcohol1JournalSchemaDataObject();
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
