/*
 * Holds one intervention result of a journal reply, keyed by its own result id and linked to its
 * intervention by InterventionId. GepjId is rerouted to InterventionResultId, so code that sorts
 * or keys server objects by GepjId, such as ServerItemComparer, works on result ids here.
 */
using System;
using System.Collections;
using PrireRel.Data;

namespace PrireRel.CybeTor.Journal.BM.Backend.ServerObjects
{
    public class ServerResultObject : ServerJournalBaseObject
    {
        public const string XMLTAG = "journalResultItem";
        public const string ITEM_INTERVENTION_RESULT_ID = "interventionResultId";
        public const string ITEM_INTERVENTION_ID = "interventionId";

        public ServerResultObject()
        {
        }

        /// <summary>
        /// Results are not localised directly
        /// </summary>
        public override ArrayList Localisation
        {
            // Localisation throws on both get and set. The inherited AnatomyIds reads
            // Localisation, so it throws on a result as well.
            get { throw new NotSupportedException("Lokalisation is not supported on results"); }
            set { throw new NotSupportedException("Lokalisation is not supported on results"); }
        }

        public override int GepjId
        {
            get { return this.InterventionResultId; }
            set { this.InterventionResultId = value; }
        }

        [DatabaseField(ITEM_INTERVENTION_RESULT_ID)]
        public int InterventionResultId
        {
            get { return (int)this.Items[ITEM_INTERVENTION_RESULT_ID]; }
            set { this.Items[ITEM_INTERVENTION_RESULT_ID] = value; }
        }

        [DatabaseField(ITEM_INTERVENTION_ID)]
        public int InterventionId
        {
            get { return (int)this.Items[ITEM_INTERVENTION_ID]; }
            set { this.Items[ITEM_INTERVENTION_ID] = value; }
        }

        public override DataObject GetChildObject(string ChildTagName)
        {
            // This override does not call the base, and it recognises only the base status tag;
            // the intervention status tag gives null here.
            switch (ChildTagName)
            {
                case ServerJournalBaseStatusObject.XMLTAG:
                    return new ServerJournalBaseStatusObject();
            }
            return null;
        }

        public override string EntityTag()
        {
            return XMLTAG;
        }

        public override string[] KeyTags
        {
            get { return new string[] { ITEM_INTERVENTION_RESULT_ID }; }
        }

        public override string UniqueKey
        {
            get { return this.InterventionResultId.ToString(); }
            set { this.InterventionResultId = int.Parse(value); }
        }
    }
}
