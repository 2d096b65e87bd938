/*
 * Data object for a MedCom contact whose values live in the inherited Items collection, keyed by
 * the ITEM_ constants. Each typed property casts its entry on read and stores the value on write,
 * and carries a DatabaseField attribute naming the same key. The EAN id is both the unique key and
 * the only key tag, and EntityTag returns the medComContact element name.
 */
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Data.XMLCommands;
using PrireRel.Framework;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.MedCom.DL
{
    public class MedComContactObject : DataObject
    {
        #region members
        /// <summary>
        /// Hides the base XMLTAG_ENTITY with a static field rather than a const, so its value is
        /// read each time EntityTag runs.
        /// </summary>
        public static new string XMLTAG_ENTITY = "medComContact";
        /// <summary>
        /// Each ITEM_ value is repeated as the literal in the matching DatabaseField attribute;
        /// changing one without the other separates the Items key from the field name.
        /// </summary>
        public const string ITEM_MEDCOM_CONTACT_EAN_ID = "medComContactEANId";
        public const string ITEM_MEDCOM_CONTACT_ID = "medComContactId";
        public const string ITEM_MEDCOM_CONTACT_ID_TYPE = "medComContactIdType";
        public const string ITEM_MEDCOM_CONTACT_ORGANISATION_NAME = "medComContactOrganisationName";
        public const string ITEM_MEDCOM_CONTACT_DEPARTMENT_NAME = "medComContactDepartmentName";
        public const string ITEM_MEDCOM_CONTACT_UNIT_NAME = "medComContactUnitName";
        #endregion

        public MedComContactObject() : base()
        {
        }

        #region Public members
        /// <summary>
        /// EAN id of the contact; UniqueKey and KeyTags both point at this entry.
        /// </summary>
        [DatabaseField("medComContactEANId")]
        public string MedComContactEANId
        {
            get
            {
                // A string cast gives null when the stored entry is null and throws if it holds
                // another type.
                return (string)Items[ITEM_MEDCOM_CONTACT_EAN_ID];
            }
            set
            {
                Items[ITEM_MEDCOM_CONTACT_EAN_ID] = value;
            }
        }

        /// <summary>
        /// Contact id, stored separately from the EAN id and its type below.
        /// </summary>
        [DatabaseField("medComContactId")]
        public string MedComContactId
        {
            get
            {
                return (string)Items[ITEM_MEDCOM_CONTACT_ID];
            }
            set
            {
                Items[ITEM_MEDCOM_CONTACT_ID] = value;
            }
        }

        [DatabaseField("medComContactIdType")]
        public string MedComContactIdType
        {
            get
            {
                return (string)Items[ITEM_MEDCOM_CONTACT_ID_TYPE];
            }
            set
            {
                Items[ITEM_MEDCOM_CONTACT_ID_TYPE] = value;
            }
        }

        /// <summary>
        /// The organisation, department and unit names follow the same read and write pattern as
        /// the identifiers.
        /// </summary>
        [DatabaseField("medComContactOrganisationName")]
        public string MedComContactOrganisationName
        {
            get
            {
                return (string)Items[ITEM_MEDCOM_CONTACT_ORGANISATION_NAME];
            }
            set
            {
                Items[ITEM_MEDCOM_CONTACT_ORGANISATION_NAME] = value;
            }
        }

        [DatabaseField("medComContactDepartmentName")]
        public string MedComContactDepartmentName
        {
            get
            {
                return (string)Items[ITEM_MEDCOM_CONTACT_DEPARTMENT_NAME];
            }
            set
            {
                Items[ITEM_MEDCOM_CONTACT_DEPARTMENT_NAME] = value;
            }
        }

        [DatabaseField("medComContactUnitName")]
        public string MedComContactUnitName
        {
            get
            {
                return (string)Items[ITEM_MEDCOM_CONTACT_UNIT_NAME];
            }
            set
            {
                Items[ITEM_MEDCOM_CONTACT_UNIT_NAME] = value;
            }
        }
        #endregion

        #region implementation of DataObject abstract interface
        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        /// <summary>
        /// UniqueKey is an alias for MedComContactEANId, so setting either one changes the same
        /// Items entry.
        /// </summary>
        public override string UniqueKey
        {
            get
            {
                return MedComContactEANId;
            }
            set
            {
                MedComContactEANId = value;
            }
        }

        /// <summary>
        /// Returns a new one-element array on each call, so callers may alter it freely.
        /// </summary>
        public override string[] KeyTags
        {
            get
            {
                return new string[] { ITEM_MEDCOM_CONTACT_EAN_ID };
            }
        }
        #endregion
    }
}
