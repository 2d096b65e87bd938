/*
 * Holds one MedCom address as a DataObject record. Every property reads and writes the inherited
 * Items collection under one of the ITEM_ constants, and each property's DatabaseField attribute
 * names the same text. The entity is tagged medComAddress and keyed only by the integer address
 * id, which UniqueKey exposes as text. Apart from that id, all fields are strings.
 */
using System;
using PrireRel.Data;

namespace PrireRel.General.MedCom
{
    public class MedComAddressObject : DataObject
    {

        #region Constants

        /// <summary>
        /// Element name returned by EntityTag for this entity.
        /// </summary>
        public const string XMLTAG_ENTITY = "medComAddress";
        public const string ITEM_ADDRESS_ID = "addressId";
        public const string ITEM_EAN_IDENTIFIER = "eANIdentifier";
        public const string ITEM_IDENTIFIER = "identifier";
        public const string ITEM_IDENTIFIER_CODE = "identifierCode";
        /// <summary>
        /// Each ITEM_ constant is used as the Items key, and the same spelling is repeated as a
        /// literal in its property's DatabaseField attribute, so changing one leaves the other as
        /// it was.
        /// </summary>
        public const string ITEM_ORGANIZATION_NAME = "organizationName";
        public const string ITEM_DEPARTMENT_NAME = "departmentName";
        public const string ITEM_UNIT_NAME = "unitName";
        public const string ITEM_STREET_NAME = "streetName";
        public const string ITEM_SUBURB_NAME = "suburbName";
        public const string ITEM_DISTRICT_NAME = "districtName";
        public const string ITEM_POST_CODE_IDENTIFIER = "postCodeIdentifier";
        public const string ITEM_TELEPHONE_SUBSCRIBER_IDENTIFIER = "telephoneSubscriberIdentifier";

        #endregion
        #region Methods

        /// <summary>
        /// Text form of the key: getting gives AddressId.ToString(), and setting parses with
        /// Int32.Parse, so "42" sets AddressId to 42 and non-numeric text throws FormatException.
        /// </summary>
        public override string UniqueKey
        {
            get { return AddressId.ToString(); }
            set { AddressId = Int32.Parse( value); }
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        /// <summary>
        /// Builds a new single-element array on every read; addressId is the only key tag.
        /// </summary>
        public override string[] KeyTags
        {
            get { return new string[] { ITEM_ADDRESS_ID }; }
        }

        /// <summary>
        /// The getter unboxes the stored value to Int32, so an Int32 must have been stored under
        /// addressId before it is read.
        /// </summary>
        [DatabaseField("addressId")]
        public Int32 AddressId
        {
            get { return ((Int32)(Items[ITEM_ADDRESS_ID])); }
            set { Items[ITEM_ADDRESS_ID] = value; }
        }

        /// <summary>
        /// String getters use a cast, so an entry holding null comes back as null rather than
        /// throwing.
        /// </summary>
        [DatabaseField("eANIdentifier")]
        public string EANIdentifier
        {
            get { return ((string)(Items[ITEM_EAN_IDENTIFIER])); }
            set { Items[ITEM_EAN_IDENTIFIER] = value; }
        }

        [DatabaseField("identifier")]
        public string Identifier
        {
            get { return ((string)(Items[ITEM_IDENTIFIER])); }
            set { Items[ITEM_IDENTIFIER] = value; }
        }

        [DatabaseField("identifierCode")]
        public string IdentifierCode
        {
            get { return ((string)(Items[ITEM_IDENTIFIER_CODE])); }
            set { Items[ITEM_IDENTIFIER_CODE] = value; }
        }

        [DatabaseField("organizationName")]
        public string OrganizationName
        {
            get { return ((string)(Items[ITEM_ORGANIZATION_NAME])); }
            set { Items[ITEM_ORGANIZATION_NAME] = value; }
        }

        [DatabaseField("departmentName")]
        public string DepartmentName
        {
            get { return ((string)(Items[ITEM_DEPARTMENT_NAME])); }
            set { Items[ITEM_DEPARTMENT_NAME] = value; }
        }

        [DatabaseField("unitName")]
        public string UnitName
        {
            get { return ((string)(Items[ITEM_UNIT_NAME])); }
            set { Items[ITEM_UNIT_NAME] = value; }
        }

        [DatabaseField("streetName")]
        public string StreetName
        {
            get { return ((string)(Items[ITEM_STREET_NAME])); }
            set { Items[ITEM_STREET_NAME] = value; }
        }

        [DatabaseField("suburbName")]
        public string SuburbName
        {
            get { return ((string)(Items[ITEM_SUBURB_NAME])); }
            set { Items[ITEM_SUBURB_NAME] = value; }
        }

        [DatabaseField("districtName")]
        public string DistrictName
        {
            get { return ((string)(Items[ITEM_DISTRICT_NAME])); }
            set { Items[ITEM_DISTRICT_NAME] = value; }
        }

        [DatabaseField("postCodeIdentifier")]
        public string PostCodeIdentifier
        {
            get { return ((string)(Items[ITEM_POST_CODE_IDENTIFIER])); }
            set { Items[ITEM_POST_CODE_IDENTIFIER] = value; }
        }

        [DatabaseField("telephoneSubscriberIdentifier")]
        public string TelephoneSubscriberIdentifier
        {
            get { return ((string)(Items[ITEM_TELEPHONE_SUBSCRIBER_IDENTIFIER])); }
            set { Items[ITEM_TELEPHONE_SUBSCRIBER_IDENTIFIER] = value; }
        }
        #endregion
    }
}
