/*
 * Holds one material row of a journal reply in the inherited Items store. It adds an optional
 * double dosage, the SKS code of its unit and the ids of the interventions it belongs to. Child
 * tags resolve as on an intervention: the base status tag is tried first, then the intervention
 * status tag, and any other tag gives null.
 */
using System.Collections.Generic;
using PrireRel.Data;

namespace PrireRel.CybeTor.Journal.BM.Backend.ServerObjects
{
    /// <summary>
    /// Material object mapping of values returned from server (queryJournalMaterial method from database procedure)
    /// </summary>
    public class ServerMaterialObject : ServerJournalBaseObject
    {
        public const string XMLTAG = "journalMaterialItem";
        public const string ITEM_UNIT_SKSCODE = "unitSksCode";
        public const string ITEM_DOSAGE = "amount";
        public const string ITEM_INTERVENTION_IDS = "interventionIds";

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

        [DatabaseField(ITEM_DOSAGE)]
        public double? Dosage
        {
            get { return (double?)this.Items[ITEM_DOSAGE]; }
            set { this.Items[ITEM_DOSAGE] = value; }
        }

        [DatabaseField(ITEM_UNIT_SKSCODE)]
        public string UnitSKSCode
        {
            get { return (string)this.Items[ITEM_UNIT_SKSCODE]; }
            set { this.Items[ITEM_UNIT_SKSCODE] = value; }
        }

        /// <summary>
        /// InterventionIds is a typed List&lt;int&gt;, unlike the ArrayList lists on the base and
        /// intervention objects. The stored value must be a List&lt;int&gt;, or the getter's cast
        /// throws InvalidCastException.
        /// </summary>
        [DatabaseField(ITEM_INTERVENTION_IDS)]
        public List<int> InterventionIds
        {
            get { return (List<int>)this.Items[ITEM_INTERVENTION_IDS]; }
            set { this.Items[ITEM_INTERVENTION_IDS] = value; }
        }

        public override string EntityTag()
        {
            return XMLTAG;
        }
    }
}
