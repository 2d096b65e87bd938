/*
 * Carries one patient's journal as returned by the server. Each property reads and writes the
 * Items map directly under its ITEM_ key, with no backing fields. GetChildObject turns a child tag
 * name into a fresh server object for a diagnose, material, intervention, result or status item.
 * EntityId is both the key field and, as text, the UniqueKey.
 */
using System;
using System.Collections;
using PrireRel.Data;

namespace PrireRel.CybeTor.Journal.BM.Backend.ServerObjects
{

    public class PatientJournalObject : DataObject
    {
        public const string ITEM_ENTITY_ID = "entityId";
        public const string ITEM_JOURNAL = "journal";
        public const string ITEM_DIAGNOSES = "diagnoses";
        public const string ITEM_INTERVENTIONS = "interventions";
        public const string ITEM_MATERIALS = "materials";
        public const string ITEM_RESULTS = "results";
        public const string ITEM_SNAPSHOT_DATE = "snapshotDate";

        public PatientJournalObject()
        {
        }

        [DataObject.DatabaseField("entityId")]
        public int EntityId
        {
            get
            {
                // Unboxing throws NullReferenceException if the stored value is null, and
                // InvalidCastException if it is not a boxed int.
                return (int)this.Items[ITEM_ENTITY_ID];
            }
            set
            {
                this.Items[ITEM_ENTITY_ID] = value;
            }
        }

        [DataObject.DatabaseField("journal")]
        public ArrayList Journal
        {
            get
            {
                return (ArrayList)this.Items[ITEM_JOURNAL];
            }
            set
            {
                Items[ITEM_JOURNAL] = value;
            }
        }

        [DataObject.DatabaseField("diagnoses")]
        public ArrayList Diagnoses
        {
            get
            {
                return (ArrayList)this.Items[ITEM_DIAGNOSES];
            }
            set
            {
                Items[ITEM_DIAGNOSES] = value;
            }
        }

        [DataObject.DatabaseField("interventions")]
        public ArrayList Interventions
        {
            get
            {
                return (ArrayList)this.Items[ITEM_INTERVENTIONS];
            }
            set
            {
                Items[ITEM_INTERVENTIONS] = value;
            }
        }

        [DataObject.DatabaseField("materials")]
        public ArrayList Materials
        {
            get
            {
                return (ArrayList)this.Items[ITEM_MATERIALS];
            }
            set
            {
                Items[ITEM_MATERIALS] = value;
            }
        }

        [DataObject.DatabaseField("results")]
        public ArrayList Results
        {
            get
            {
                return (ArrayList)this.Items[ITEM_RESULTS];
            }
            set
            {
                Items[ITEM_RESULTS] = value;
            }
        }

        [DataObject.DatabaseField("snapshotDate")]
        public DateTime? SnapshotDate
        {
            get
            {
                // The cast turns a null entry into a DateTime? without a value, and a boxed
                // DateTime into one with that value.
                return (DateTime?)this.Items[ITEM_SNAPSHOT_DATE];
            }
            set
            {
                Items[ITEM_SNAPSHOT_DATE] = value;
            }
        }

        public override string EntityTag()
        {
            return "patientJournal";
        }

        /// <summary>
        /// Tag names match case-sensitively, and each call returns a new object. journalStatusItem
        /// and journalInterventionStatusItem map to different status types.
        /// </summary>
        public override DataObject GetChildObject(string ChildTagName)
        {
            switch (ChildTagName)
            {
                case "journalDiagnoseItem":
                    return new ServerDiagnoseObject();
                case "journalMaterialItem":
                    return new ServerMaterialObject();
                case "journalInterventionItem":
                    return new ServerInterventionObject();
                case "journalResultItem":
                    return new ServerResultObject();
                case "journalStatusItem":
                    return new ServerJournalBaseStatusObject();
                case "journalInterventionStatusItem":
                    return new ServerJournalInterventionStatusObject();
            }

            // Any other tag name gives null.
            return null;
        }

        public override string[] KeyTags
        {
            get
            {
                return new string[] { ITEM_ENTITY_ID };
            }
        }

        /// <summary>
        /// EntityId as text, for example 42 gives "42"; the setter uses Int32.Parse, so non-numeric
        /// text throws FormatException and leaves EntityId unchanged.
        /// </summary>
        public override string UniqueKey
        {
            get
            {
                return "" + EntityId;
            }
            set
            {
                EntityId = Int32.Parse(value);
            }
        }
    }
}
