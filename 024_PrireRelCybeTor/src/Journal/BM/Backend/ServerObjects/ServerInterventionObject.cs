/*
 * Holds one intervention row of a journal reply as keyed values in the inherited Items store, and
 * adds a parent intervention id and a list of diagnose ids to the base journal fields. When the
 * reply parser asks for a child object by tag, the base status tag is tried first and the
 * intervention status tag second, so status entries under an intervention can be built as either
 * type.
 */
using PrireRel.Data;
using System.Collections;

namespace PrireRel.CybeTor.Journal.BM.Backend.ServerObjects
{
    /// <summary>
    /// Intervention object mapping of values returned from server (queryJournalIntervention method from database procedure)
    /// </summary>
    public class ServerInterventionObject : ServerJournalBaseObject
    {
        public const string XMLTAG = "journalInterventionItem";
        public const string ITEM_PARENT_INTERVENTION = "parentIntervention";
        public const string ITEM_DIAGNOSE_IDS = "diagnoseIds";

        [DatabaseField(ITEM_PARENT_INTERVENTION)]
        public int? ParentIntervention
        {
            get { return (int?)this.Items[ITEM_PARENT_INTERVENTION]; }
            set { this.Items[ITEM_PARENT_INTERVENTION] = value; }
        }

        [DatabaseField(ITEM_DIAGNOSE_IDS)]
        public ArrayList DiagnoseIds
        {
            get { return (ArrayList)this.Items[ITEM_DIAGNOSE_IDS]; }
            set { this.Items[ITEM_DIAGNOSE_IDS] = value; }
        }

        /// <summary>
        /// Any tag other than the two status tags gives null.
        /// </summary>
        public override PrireRel.Data.DataObject GetChildObject(string ChildTagName)
        {
            DataObject cur = base.GetChildObject(ChildTagName);
            if (cur != null)
                return cur;

            switch (ChildTagName)
            {
                case ServerJournalInterventionStatusObject.XMLTAG:
                    return new ServerJournalInterventionStatusObject();
            }
            return null;
        }

        public override string EntityTag()
        {
            return XMLTAG;
        }
    }
}
