/*
 * Represents one family-member relation, stored in the inherited Items store. Each property reads
 * and writes one item under its ITEM_ key, and its DatabaseFieldAttribute carries the same string.
 * relationId is both the unique key and the only key tag. Non-nullable getters unbox directly and
 * throw when the item is null, while nullable ones return null. HasNemSMS, HasDigitalPost and
 * AddressProtection read a null item as false. Derived read-only properties give a full name, a
 * sibling test, and address text that is hidden while address protection is set.
 */
using System;
using PrireRel.Data;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.FamilyMember.DL
{
    public class FamilyMemberObject : DataObject
    {
        /// <summary>
        /// This is the entity name that EntityTag returns.
        /// </summary>
        public const string XMLTAG_ENTITY = "patientFamilyMember";

        /// <summary>
        /// Each key is the same string as the DatabaseFieldAttribute on its property, so renaming
        /// one means renaming the other.
        /// </summary>
        public const string ITEM_RELATIONID = "relationId";
        public const string ITEM_PATIENTID = "patientId";
        public const string ITEM_RELATION_TYPE = "relationType";
        public const string ITEM_RELATION_NOTE = "relationNote";
        public const string ITEM_CUSTODY = "custody";
        public const string ITEM_FIRSTNAME = "firstName";
        public const string ITEM_LASTNAME = "lastName";
        public const string ITEM_STREETADDRESS = "streetAddress";
        public const string ITEM_ZIP = "zip";
        public const string ITEM_CITY = "city";
        public const string ITEM_PHONENUMBER = "phoneNumber";
        public const string ITEM_MOBILEPHONENUMBER = "mobilePhoneNumber";
        public const string ITEM_WORKPHONENUMBER = "workPhoneNumber";
        public const string ITEM_IS_REMOVABLE = "isRemovable";
        public const string ITEM_LAST_UPDATE = "lastUpdate";
        public const string ITEM_TIMESTAMP = "timestamp";
        public const string ITEM_CIV_STATUS = "civStatus";
        public const string ITEM_ICON_INDEX = "iconIndex";
        /// <summary>
        /// The digital-post and SMS flags are stored under isDKALMailSubscriber and
        /// isDKALSMSSubscriber, names that differ from their properties.
        /// </summary>
        public const string ITEM_HAS_DIGITALPOST = "isDKALMailSubscriber";
        public const string ITEM_HAS_NEMSMS = "isDKALSMSSubscriber";
        public const string ITEM_ENTITYID = "entityId";
        public const string ITEM_CO_NAME = "coName";
        public const string ITEM_ADDRESS_PROTECTION = "addressProtection";

        // Construct a new object
        public FamilyMemberObject()
        {
        }

        // Property for the unique key 
        public override string UniqueKey
        {
            // Calls ToString on the stored id, so it throws NullReferenceException when relationId
            // is null, as on the dummy from GetFamilyMemberDummy.
            get { return Items[ITEM_RELATIONID].ToString(); }
            set { Items[ITEM_RELATIONID] = value; }
        }

        // Properties for all read/write fields
        [DatabaseFieldAttribute("relationId")]
        public string RelationId
        {
            get { return (string)Items[ITEM_RELATIONID]; }
            set { Items[ITEM_RELATIONID] = value; }
        }
        [DatabaseFieldAttribute("patientId")]
        public int PatientId
        {
            // Unboxes to int: a null item throws, and a value boxed as another numeric type throws
            // InvalidCastException.
            get { return (int)Items[ITEM_PATIENTID]; }
            set { Items[ITEM_PATIENTID] = value; }
        }
        [DatabaseFieldAttribute("relationType")]
        public int? RelationType
        {
            // Nullable cast, so a null item reads as null instead of throwing.
            get { return (int?)Items[ITEM_RELATION_TYPE]; }
            set { Items[ITEM_RELATION_TYPE] = value; }
        }
        [DatabaseFieldAttribute("relationNote")]
        public string RelationNote
        {
            get { return (string)Items[ITEM_RELATION_NOTE]; }
            set { Items[ITEM_RELATION_NOTE] = value; }
        }
        [DatabaseFieldAttribute("firstName")]
        public string FirstName
        {
            get { return (string)Items[ITEM_FIRSTNAME]; }
            set { Items[ITEM_FIRSTNAME] = value; }
        }
        [DatabaseFieldAttribute("lastName")]
        public string LastName
        {
            get { return (string)Items[ITEM_LASTNAME]; }
            set { Items[ITEM_LASTNAME] = value; }
        }
        [DatabaseFieldAttribute("streetAddress")]
        public string StreetAddress
        {
            get { return (string)Items[ITEM_STREETADDRESS]; }
            set { Items[ITEM_STREETADDRESS] = value; }
        }
        [DatabaseFieldAttribute("zip")]
        public string Zip
        {
            get { return (string)Items[ITEM_ZIP]; }
            set { Items[ITEM_ZIP] = value; }
        }
        [DatabaseFieldAttribute("city")]
        public string City
        {
            get { return (string)Items[ITEM_CITY]; }
            set { Items[ITEM_CITY] = value; }
        }
        [DatabaseFieldAttribute("phoneNumber")]
        public string PhoneNumber
        {
            get { return (string)Items[ITEM_PHONENUMBER]; }
            set { Items[ITEM_PHONENUMBER] = value; }
        }
        [DatabaseFieldAttribute("mobilePhoneNumber")]
        public string MobilePhoneNumber
        {
            get { return (string)Items[ITEM_MOBILEPHONENUMBER]; }
            set { Items[ITEM_MOBILEPHONENUMBER] = value; }
        }
        [DatabaseFieldAttribute("workPhoneNumber")]
        public string WorkPhoneNumber
        {
            get { return (string)Items[ITEM_WORKPHONENUMBER]; }
            set { Items[ITEM_WORKPHONENUMBER] = value; }
        }
        [DatabaseFieldAttribute("isRemovable")]
        public bool IsRemovable
        {
            // Non-nullable like PatientId, so a null item throws on read.
            get { return (bool)Items[ITEM_IS_REMOVABLE]; }
            set { Items[ITEM_IS_REMOVABLE] = value; }
        }
        [DatabaseFieldAttribute("lastUpdate")]
        public DateTime LastUpdate
        {
            get { return (DateTime)Items[ITEM_LAST_UPDATE]; }
            set { Items[ITEM_LAST_UPDATE] = value; }
        }
        [DatabaseFieldAttribute("civStatus")]
        public int? CivStatus
        {
            get { return (int?)Items[ITEM_CIV_STATUS]; }
            set { Items[ITEM_CIV_STATUS] = value; }
        }
        [DatabaseFieldAttribute("timestamp")]
        public Int64 Timestamp
        {
            // The item must hold a boxed long exactly; a boxed int here throws
            // InvalidCastException on unboxing.
            get { return (Int64)Items[ITEM_TIMESTAMP]; }
            set { Items[ITEM_TIMESTAMP] = value; }
        }
        [DatabaseFieldAttribute("iconIndex")]
        public int IconIndex
        {
            get { return (int)Items[ITEM_ICON_INDEX]; }
            set { Items[ITEM_ICON_INDEX] = value; }
        }
        [DatabaseFieldAttribute("isDKALSMSSubscriber")]
        public bool HasNemSMS
        {
            // A null item reads as false.
            get { return (bool)(Items[ITEM_HAS_NEMSMS] ?? false); }
            set { Items[ITEM_HAS_NEMSMS] = value; }
        }
        [DatabaseFieldAttribute("isDKALMailSubscriber")]
        public bool HasDigitalPost
        {
            get { return (bool)(Items[ITEM_HAS_DIGITALPOST] ?? false); }
            set { Items[ITEM_HAS_DIGITALPOST] = value; }
        }
        /// <summary>
        /// The attribute applies to EntityId despite the blank line that follows it.
        /// </summary>
        [DatabaseFieldAttribute("entityId")]

        public int? EntityId
        {
            get { return (int?)Items[ITEM_ENTITYID]; }
            set { Items[ITEM_ENTITYID] = value; }
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        public override string[] KeyTags
        {
            // Only relationId identifies the record; patientId is not part of the key. A new array
            // is returned on each read.
            get { return new string[] { ITEM_RELATIONID }; }
        }

        /// <summary>
        /// A null name concatenates as empty, so FirstName "Ole" with no LastName gives "Ole ".
        /// </summary>
        public string FullName => FirstName + " " + LastName;

        [DatabaseFieldAttribute("custody")]
        public bool? Custody
        {
            // Nullable, so unknown custody stays null.
            get { return (bool?)Items[ITEM_CUSTODY]; }
            set { Items[ITEM_CUSTODY] = value; }
        }

        /// <summary>
        /// True only for relation type 4; a null RelationType compares as false.
        /// </summary>
        public bool IsSibling => RelationType == 4;

        /// <summary>
        /// While protection is set, each of these returns "Beskyttet adresse" in place of the
        /// stored value. Otherwise ProtectedZipCity joins zip and city with a space, as in "1234
        /// Town".
        /// </summary>
        public string ProtectedStreetAddress => AddressProtection ? "Beskyttet adresse" : StreetAddress;
        public string ProtectedZip => AddressProtection ? "Beskyttet adresse" : Zip;
        public string ProtectedCity => AddressProtection ? "Beskyttet adresse" : City;
        public string ProtectedZipCity => AddressProtection ? "Beskyttet adresse" : Zip + " " + City;

        [DatabaseFieldAttribute("coName")]
        public string CoName
        {
            get => (string)Items[ITEM_CO_NAME];
            set => Items[ITEM_CO_NAME] = value;
        }

        [DatabaseFieldAttribute("addressProtection")]
        public bool AddressProtection
        {
            // A missing value counts as false, as for a relation created without it.
            get => (bool)(Items[ITEM_ADDRESS_PROTECTION] ?? false);
            set => Items[ITEM_ADDRESS_PROTECTION] = value;
        }
    }
}
