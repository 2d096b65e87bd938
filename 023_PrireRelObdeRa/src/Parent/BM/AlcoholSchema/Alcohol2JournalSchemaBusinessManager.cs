/*
 * Specialises the alcohol journal schema manager for the second alcohol variant. Its constructor
 * only forwards to the base. Its overrides supply an Alcohol2JournalSchemaDataObject for new data
 * objects, along with this variant's own diagnose and intervention codes, which are held in the
 * two static fields.
 */
using TimeCareJournal = PrireRel.Journal;
using TimeCareObdeRaChild = PrireRel.ObdeRa.Child;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.Journal;


namespace PrireRel.ObdeRa.Parent.BM.AlcoholSchema
{
    public class Alcohol2JournalSchemaBusinessManager : AlcoholJournalSchemaBusinessManager
    {
        private static string DIAGNOSE_CODE = "DZ010V2";
        private static string INTERVENTION_CODE = "AUX30067";

        public Alcohol2JournalSchemaBusinessManager(int entityId,
            TimeCareJournal.JournalInterventionResultManager JRM, TimeCareJournal.JournalEntryManager JEM)
            : base(entityId, JRM, JEM)
        { }

        public override JournalSchemaDataObject newDataObject()
        {
            return new Alcohol2JournalSchemaDataObject();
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
