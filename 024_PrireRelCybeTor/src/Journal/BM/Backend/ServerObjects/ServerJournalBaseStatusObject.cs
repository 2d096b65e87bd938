/*
 * Holds one status entry of a journal item as keyed values in the inherited Items store: who
 * documented and who approved it, when, its priority, its SKS code and a note. Its identity is the
 * context id: KeyTags names that field, and UniqueKey converts it to and from text.
 * ServerJournalInterventionStatusObject inherits both and adds planning fields under its own tag.
 */
using System;
using PrireRel.Data;

namespace PrireRel.CybeTor.Journal.BM.Backend.ServerObjects
{
    /// <summary>
    /// Base journal status server object
    /// </summary>
    public class ServerJournalBaseStatusObject : DataObject
    {
        /// <summary>
        /// Each ITEM_ constant is both the key in Items and the field name given to DatabaseField,
        /// so changing one moves the stored key and the mapped field name together.
        /// </summary>
        public const string XMLTAG = "journalStatusItem";
        public const string ITEM_DOCUMENTED_BY = "dokumenteretAf";
        public const string ITEM_DOCUMENTED = "dokumenteret";
        public const string ITEM_APPROVED_BY = "besluttetAf";
        public const string ITEM_APPROVED = "besluttet";
        public const string ITEM_SKSCODE = "sksCode";
        public const string ITEM_NOTE = "note";
        public const string ITEM_CONTEXT_ID = "kontekstId";
        public const string ITEM_PRIORITY = "prioritet";

        public ServerJournalBaseStatusObject() { }

        /// <summary>
        /// Status context id
        /// </summary>
        [DatabaseField(ITEM_CONTEXT_ID)]
        public int ContextId
        {
            // The ContextId, DocumentedBy, Documented and Priority getters unbox with a
            // non-nullable cast, so they expect a value to be stored. Approved and ApprovedBy use
            // nullable casts and can return null.
            get { return (int)this.Items[ITEM_CONTEXT_ID]; }
            set { this.Items[ITEM_CONTEXT_ID] = value; }
        }

        /// <summary>
        /// User id that documented the status
        /// </summary>
        [DatabaseField(ITEM_DOCUMENTED_BY)]
        public int DocumentedBy
        {
            get { return (int)this.Items[ITEM_DOCUMENTED_BY]; }
            set { this.Items[ITEM_DOCUMENTED_BY] = value; }
        }

        /// <summary>
        /// Date when status was documented
        /// </summary>
        [DatabaseField(ITEM_DOCUMENTED)]
        public DateTime Documented
        {
            get { return (DateTime)this.Items[ITEM_DOCUMENTED]; }
            set { this.Items[ITEM_DOCUMENTED] = value; }
        }

        /// <summary>
        /// Date when the status was approved
        /// </summary>
        [DatabaseField(ITEM_APPROVED)]
        public DateTime? Approved
        {
            get { return (DateTime?)this.Items[ITEM_APPROVED]; }
            set { this.Items[ITEM_APPROVED] = value; }
        }

        /// <summary>
        /// Employee id that made the approval
        /// </summary>
        [DatabaseField(ITEM_APPROVED_BY)]
        public int? ApprovedBy
        {
            get { return (int?)this.Items[ITEM_APPROVED_BY]; }
            set { this.Items[ITEM_APPROVED_BY] = value; }
        }

        /// <summary>
        /// Priority of status
        /// </summary>
        [DatabaseField(ITEM_PRIORITY)]
        public int Priority
        {
            get { return (int)this.Items[ITEM_PRIORITY]; }
            set { this.Items[ITEM_PRIORITY] = value; }
        }

        /// <summary>
        /// SKS code for status
        /// </summary>
        [DatabaseField(ITEM_SKSCODE)]
        public String SKSCode
        {
            get { return (String)this.Items[ITEM_SKSCODE]; }
            set { this.Items[ITEM_SKSCODE] = value; }
        }

        /// <summary>
        /// Note for status
        /// </summary>
        [DatabaseField(ITEM_NOTE)]
        public string Note
        {
            get { return (string)this.Items[ITEM_NOTE]; }
            set { this.Items[ITEM_NOTE] = value; }
        }

        public override string EntityTag()
        {
            return XMLTAG;
        }

        /// <summary>
        /// Only the context id is listed as a key, so two status entries with the same context id
        /// share one key.
        /// </summary>
        public override string[] KeyTags
        {
            get { return new string[] { ITEM_CONTEXT_ID }; }
        }

        public override string UniqueKey
        {
            get { return this.ContextId.ToString(); }
            // int.Parse turns the text back into ContextId; for example "42" sets 42. Text that is
            // not an integer throws FormatException.
            set { this.ContextId = int.Parse(value); }
        }
    }
}
