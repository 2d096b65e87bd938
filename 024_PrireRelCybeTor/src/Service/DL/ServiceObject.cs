/*
 * Wraps one string key, ServiceId, in a DataObject whose Items store holds it under the
 * "ServiceId" entry. That same value is the database field, the unique key and the only key tag,
 * while EntityTag supplies the XML element name.
 */
using PrireRel.Data;
using PrireRel.Data.Exceptions;
using PrireRel.Data.PropertyAttributes;

namespace PrireRel.CybeTor.Service.DL {
    public class ServiceObject : DataObject {

        public const string XMLTAG_ENTITY = "ServiceDataBean";
        public const string ITEM_SERVICE_ID = "ServiceId";

        public ServiceObject() {
        }

        [DatabaseField("ServiceId")]
        public string ServiceId {
            get {
                return ((string)this.Items[ITEM_SERVICE_ID]);
            }
            set {
                this.Items[ITEM_SERVICE_ID] = value;
            }
        }

        #region Base Functions
        /// <summary>
        /// Reads and writes the same Items entry as ServiceId, so setting either one changes both.
        /// </summary>
        public override string UniqueKey {
            get {
                return ServiceId;
            }
            set {
                ServiceId = value;
            }
        }
        public override string[] KeyTags {
            get {
                return new string[] { ITEM_SERVICE_ID };
            }
        }

        public override string EntityTag() {
            return XMLTAG_ENTITY;
        }
        #endregion
    }
}
