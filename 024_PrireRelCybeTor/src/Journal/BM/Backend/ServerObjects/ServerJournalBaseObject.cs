using PrireRel.Data;
using System.Collections;

namespace PrireRel.CybeTor.Journal.BM.Backend.ServerObjects
{
    /// <summary>
    /// Base journal server object
    /// </summary>
    public abstract class ServerJournalBaseObject : DataObject
    {
        public ServerJournalBaseObject()
        {
        }

        /// <summary>
        /// These keys are static fields, not constants, so they can be reassigned at run time; the
        /// DatabaseField attributes below name the same fields as text, so that the reply parser
        /// converts their values to the property types.
        /// </summary>
        public static string ITEM_GEPJ_ID = "gepjId";
        public static string ITEM_SKSCODE = "sksCode";
        public static string ITEM_LOCALISATION = "location";
        public static string ITEM_STATUS = "status";

        /// <summary>
        /// Journal number
        /// </summary>
        [DatabaseField("gepjId")]
        public virtual int GepjId
        {
            // A missing entry throws here, because null cannot be unboxed to int.
            get { return (int)this.Items[ITEM_GEPJ_ID]; }
            set { this.Items[ITEM_GEPJ_ID] = value; }
        }

        /// <summary>
        /// Status for the journal
        /// </summary>
        public ArrayList Status
        {
            get { return (ArrayList)this.Items[ITEM_STATUS]; }
            set { this.Items[ITEM_STATUS] = value; }
        }

        /// <summary>
        /// Localisation of the journal
        /// </summary>
        [DatabaseField("location")]
        public virtual ArrayList Localisation
        {
            get { return (ArrayList)this.Items[ITEM_LOCALISATION]; }
            set { this.Items[ITEM_LOCALISATION] = value; }
        }

        /// <summary>
        /// Easy access to localisation as a list of source anatomy id's
        /// </summary>
        internal int[] AnatomyIds
        {
            get
            {
                // Each localisation entry must be a string holding an integer, e.g. "12" gives 12;
                // anything else throws.
                int[] anatomyIds = new int[this.Localisation.Count];
                for (int i = 0; i < this.Localisation.Count; i++)
                {
                    anatomyIds[i] = int.Parse((string)this.Localisation[i]);
                }
                return anatomyIds;
            }
        }

        /// <summary>
        /// SKS code for the item
        /// </summary>
        public string SKSCode
        {
            get { return (string)this.Items[ITEM_SKSCODE]; }
            set { this.Items[ITEM_SKSCODE] = value; }
        }

        /// <summary>
        /// Only the generic status item is known here; subclasses add their own tags after this
        /// check.
        /// </summary>
        public override DataObject GetChildObject(string ChildTagName)
        {
            switch (ChildTagName)
            {
                case ServerJournalBaseStatusObject.XMLTAG:
                    return new ServerJournalBaseStatusObject();
            }
            return null;
        }

        /// <summary>
        /// GepjId is the only key, so two objects with the same journal number are treated as the
        /// same record.
        /// </summary>
        public override string[] KeyTags
        {
            get { return new string[] { ITEM_GEPJ_ID }; }
        }

        public override string UniqueKey
        {
            get { return this.GepjId.ToString(); }
            // The value must parse as an int or int.Parse throws.
            set { this.GepjId = int.Parse(value); }
        }
    }
}
