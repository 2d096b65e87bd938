/*
 * Holds a filter that drops document-store objects whose first status has a given id, and a
 * computed history record keyed by its timestamp. The filter looks only at DocumentStoreObject
 * instances and lets every other object through. The history record stores its fields in Items and
 * turns its Documented time into a string key and back.
 */
using System;

using PrireRel.Data;
using PrireRel.Data.XMLCommands;
using PrireRel.Data.Filters;

namespace PrireRel.General.DocumentStore {


    public class DocumentStoreCurrentStatusNotValueFilter : SingleFieldFilter {

        /// <summary>
        /// The status id to exclude is stored as the filter value under the field name
        /// "currentStatus".
        /// </summary>
        public DocumentStoreCurrentStatusNotValueFilter(int status)
            : base("currentStatus", status) {
        }

        /// <summary>
        /// IsIncluded returns false only in one case: the object is a DocumentStoreObject, its
        /// first status and the filter value are both non-null, and the ids are equal. Every other
        /// case returns true.
        /// </summary>
        public override bool IsIncluded(DataObject DataObj) {
            if (DataObj is DocumentStoreObject) {
                DocumentStoreObject documentStore = DataObj as DocumentStoreObject;

                // Only the element at index 0 is examined, and statuses after it are ignored.
                if (documentStore.Status[0] != null) {
                    DocumentStoreStatusObject status = documentStore.Status[0];
                    if (Value != null) {
                        // The value goes through ToString and int.Parse. For a filter built with
                        // 3, a first status id of 3 is excluded and 4 is kept. Text that is not an
                        // integer throws FormatException.
                        if (status.DocumentStoreStatusId == int.Parse(Value.ToString())) {
                            return false;
                        }
                    }
                }
            }
            return true;
        }
    }


    public class DocumentStoreHistoryComputedObject : DataObject {
        public const string XMLTAG_ENTITY = "documentStoreHistoryComputed";
        public const string ITEM_DOCUMENTID = "documentId";
        public const string ITEM_DOCUMENTEDBY = "documentedBy";
        public const string ITEM_DOCUMENTED = "documented";
        public const string ITEM_STATUSID = "statusId";
        public const string ITEM_STATUSDESCRIPTION = "statusDescription";
        public const string ITEM_DOCUMENTEDBYINITIALS = "documentedByInitials";
        public const string ITEM_RECIPIENT = "recipient";
        public const string ITEM_SENDER = "sender";

        public DocumentStoreHistoryComputedObject() {
        }

        /// <summary>
        /// The key is Documented in the pattern dd-MM-yyyy HH:mm:ss.fff with the invariant culture.
        /// Two entries within the same millisecond therefore share a key, and DateTimeKind is not
        /// kept.
        /// </summary>
        public override string UniqueKey {
            get {
                return Documented.ToString("dd-MM-yyyy HH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture);
            }
            // ParseExact accepts only that exact pattern and throws FormatException on any other
            // text.
            set {
                Documented = DateTime.ParseExact(value, "dd-MM-yyyy HH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture);
            }
        }

        public override string EntityTag() {
            return XMLTAG_ENTITY;
        }

        /// <summary>
        /// The key tag is documented, the same item that UniqueKey is built from.
        /// </summary>
        public override string[] KeyTags {
            get {
                return new string[] { ITEM_DOCUMENTED };
            }
        }

        [DatabaseField("documentId")]
        public int DocumentId {
            get { return (int)Items[ITEM_DOCUMENTID]; }
            set { Items[ITEM_DOCUMENTID] = value; }
        }

        /// <summary>
        /// EntityId reads and writes the documentedBy item, not an item of its own.
        /// </summary>
        [DatabaseField("documentedBy")]
        public int EntityId {
            get { return (int)Items[ITEM_DOCUMENTEDBY]; }
            set { Items[ITEM_DOCUMENTEDBY] = value; }
        }

        [DatabaseField("documented")]
        public DateTime Documented {
            get { return (DateTime)Items[ITEM_DOCUMENTED]; }
            set { Items[ITEM_DOCUMENTED] = value; }
        }

        [DatabaseField("statusId")]
        public int StatusId {
            get { return (int)Items[ITEM_STATUSID]; }
            set { Items[ITEM_STATUSID] = value; }
        }

        [DatabaseField("statusDescription")]
        public string StatusDescription {
            get { return (string)Items[ITEM_STATUSDESCRIPTION]; }
            set { Items[ITEM_STATUSDESCRIPTION] = value; }
        }

        [DatabaseField("documentedByInitials")]
        public string DocumentedByInitials {
            get { return (string)Items[ITEM_DOCUMENTEDBYINITIALS]; }
            set { Items[ITEM_DOCUMENTEDBYINITIALS] = value; }
        }

        [DatabaseField("recipient")]
        public string Recipient {
            get { return (string)Items[ITEM_RECIPIENT]; }
            set { Items[ITEM_RECIPIENT] = value; }
        }

        [DatabaseField("sender")]
        public string Sender {
            get { return (string)Items[ITEM_SENDER]; }
            set { Items[ITEM_SENDER] = value; }
        }
    }
}
