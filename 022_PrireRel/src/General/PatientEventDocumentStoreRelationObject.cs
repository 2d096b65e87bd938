/*
 * Maps one relation row onto the keyed Items collection inherited from DataObject. The row joins a
 * document-store document id to a patient event id. The relation id alone identifies the row: it
 * is both the UniqueKey text and the single key tag.
 */
using PrireRel.Data;

namespace PrireRel.General
{
    /// <summary>
    /// Links a document of the document store to a patient event.
    /// </summary>
    public class PatientEventDocumentStoreRelationObject : DataObject
    {
        public const string XMLTAG_ENTITY = "patientEventDocumentStoreRelation";
        public const string ITEM_DOCUMENT_ID = "documentId";
        public const string ITEM_EVENT_ID = "eventId";
        public const string ITEM_RELATION_ID = "relationId";

        public override string UniqueKey
        {
            get { return Items[ITEM_RELATION_ID].ToString(); }
            // Parsing stores an int, so the getter's ToString round-trips. Setting "42" stores 42,
            // RelationId then returns 42, and UniqueKey returns "42". Text that is not an integer
            // throws.
            set { Items[ITEM_RELATION_ID] = int.Parse(value); }
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        public override string[] KeyTags
        {
            get { return new string[] { ITEM_RELATION_ID }; }
        }

        [DatabaseField("eventId")]
        public int EventId
        {
            get { return (int)Items[ITEM_EVENT_ID]; }
            set { Items[ITEM_EVENT_ID] = value; }
        }

        [DatabaseField("documentId")]
        public int DocumentId
        {
            get { return (int)Items[ITEM_DOCUMENT_ID]; }
            set { Items[ITEM_DOCUMENT_ID] = value; }
        }

        [DatabaseField("relationId")]
        public int RelationId
        {
            get { return (int)Items[ITEM_RELATION_ID]; }
            set { Items[ITEM_RELATION_ID] = value; }
        }
    }
}
