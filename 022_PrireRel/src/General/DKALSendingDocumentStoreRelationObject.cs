using PrireRel.Data;

namespace PrireRel.General
{
    /// <summary>
    /// Entity class for DKALSendingDocumentStoreRelation.
    /// </summary>
    public class DKALSendingDocumentStoreRelationObject : DataObject
    {
        /// <summary>
        /// XML tag/entity keyword.
        /// </summary>
        public const string XMLTAG_ENTITY = "dKALSendingDocumentStoreRelation";
        /// <summary>
        /// DKALSendingDocumentStoreRelation class field token.
        /// </summary>
        public const string ITEM_DOCUMENT_ID = "documentId";
        public const string ITEM_SENDING_ID = "sendingId";
        /// <summary>
        /// relationId is the key here, unlike the pickup relation, so one document can have several
        /// sending relations.
        /// </summary>
        public const string ITEM_RELATION_ID = "relationId";

        /// <summary>
        /// Key value field, used as unique identifier.
        /// </summary>
        public override string UniqueKey
        {
            get
            {
                // Reading the key before relationId is set throws; assigning via UniqueKey stores
                // the parsed int so that RelationId can unbox it.
                return Items[ITEM_RELATION_ID].ToString();
            }
            set
            {
                Items[ITEM_RELATION_ID] = int.Parse(value);
            }
        }

        public override string EntityTag()
        {
            return DKALSendingDocumentStoreRelationObject.XMLTAG_ENTITY;
        }

        /// <summary>
        /// Defines the primary key tags used by DataObject.
        /// </summary>
        public override string[] KeyTags
        {
            get
            {
                return new string[] { ITEM_RELATION_ID };
            }
        }

        [DatabaseField("sendingId")]
        public int SendingId
        {
            get { return (int)Items[ITEM_SENDING_ID]; }
            set { Items[ITEM_SENDING_ID] = value; }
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
