/*
 * Configures the generic one-item journal manager with the diagnosis and intervention codes and
 * the data object for the BOEL schema. It also hooks the save step so that each saved schema adds
 * one home-visit healthcare continuation item. That item's text is a one-line summary built from
 * the schema's BOEL type and its pass/fail check.
 */
using System;
using log4net;
using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.Journal.ArcheTypes;

namespace PrireRel.ObdeRa.Child.BM.BOEL
{
    public class BOELBusinessManager : GenericOneItemManager
    {
        private static string DIAGNOSE_CODE = "DZ010G";
        private static string INTERVENTION_CODE = "AUX30047";

        public BOELBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM) : base(entityId, JRM, JEM) { }

        public override JournalSchemaDataObject newDataObject()
        {
            return new JournalSchemaBOELDataObject();
        }

        protected override string getDiagnoseCode()
        {
            return DIAGNOSE_CODE;
        }

        protected override string getInternvetionCode()
        {
            return INTERVENTION_CODE;
        }

        /// <summary>
        /// The base save handling runs first, and then the continuation item is added. The cast
        /// assumes the saved object came from newDataObject; any other subtype would throw an
        /// InvalidCastException here.
        /// </summary>
        protected override void OnJournalSchemaSaved(JournalSchemaDataObject journalSchemaDataObject)
        {
            base.OnJournalSchemaSaved(journalSchemaDataObject);
            AddJournalContinuationItems((JournalSchemaBOELDataObject)journalSchemaDataObject);
        }

        private void AddJournalContinuationItems(JournalSchemaBOELDataObject data)
        {
            ContinuationBusinessManager BM =  new ContinuationBusinessManager(_entityId);
            ContinuationItem CI = new ContinuationItem();

            CI.ContinuationCategory = enumContinuationCategory.Healthcare;
            CI.ContinuationType = enumContinuationType.HomeVisit;
            CI.Text = GenerateContinuationNote(data);

            BM.add(CI);
        }

        /// <summary>
        /// Starts from null, which string concatenation treats as empty. For example, BOEL_1 with
        /// every check passing gives "BOEL 1 gennemført. Sammenfatning:OK" followed by a newline. A
        /// type matching neither case yields only "OK" or "Ikke OK" plus the newline.
        /// </summary>
        internal string GenerateContinuationNote(JournalSchemaBOELDataObject obj)
        {
            string text = null;

            switch (obj.BOELTypeAsEnum)
            {
                case enumBOELType.BOEL_1:
                    text += "BOEL 1 gennemført. Sammenfatning:";
                    break;
                case enumBOELType.BOEL_2:
                    text += "BOEL 2 gennemført. Sammenfatning:";
                    break;
            }

            if (obj.IsBOELOk)
            {
                text += "OK" + Environment.NewLine;
            }
            else
            {
                text += "Ikke OK" + Environment.NewLine;
            }
            
            return text;
        }
    }
}
