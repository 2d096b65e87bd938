using PrireRel.Calendar;
using PrireRel.Data;

namespace PrireRel.General
{
    /// <summary>
    /// Entity class for DKALMessagePickupDocumentStoreRelation.
    /// </summary>
    public class DKALMessagePickupDocumentStoreRelationObject : DataObject
    {
        /// <summary>
        /// XML tag/entity keyword.
        /// </summary>
        public const string XMLTAG_ENTITY = "dKALMessagePickupDocumentStoreRelation";
        /// <summary>
        /// DKALMessagePickupDocumentStoreRelation class field token.
        /// </summary>
        public const string ITEM_DOCUMENT_ID = "documentId";
        /// <summary>
        /// Only documentId is a key, so at most one pickup relation per document can be identified
        /// by key.
        /// </summary>
        public const string ITEM_MESSAGE_PICKUP_ID = "messagePickupId";

        /// <summary>
        /// Key value field, used as unique identifier.
        /// </summary>
        public override string UniqueKey
        {
            get
            {
                // ToString on a missing entry throws a NullReferenceException; the setter parses the
                // string so the int DocumentId getter can unbox it afterwards.
                return Items[ITEM_DOCUMENT_ID].ToString();
            }
            set
            {
                Items[ITEM_DOCUMENT_ID] = int.Parse(value);
            }
        }

        public override string EntityTag()
        {
            return DKALMessagePickupDocumentStoreRelationObject.XMLTAG_ENTITY;
        }

        /// <summary>
        /// Defines the primary key tags used by DataObject.
        /// </summary>
        public override string[] KeyTags
        {
            get
            {
                return new string[] { ITEM_DOCUMENT_ID };
            }
        }

        [DatabaseField("messagePickupId")]
        public int MessagePickupId
        {
            get { return (int)Items[ITEM_MESSAGE_PICKUP_ID]; }
            set { Items[ITEM_MESSAGE_PICKUP_ID] = value; }
        }

        [DatabaseField("documentId")]
        public int DocumentId
        {
            get { return (int)Items[ITEM_DOCUMENT_ID]; }
            set { Items[ITEM_DOCUMENT_ID] = value; }
        }
    }
}
