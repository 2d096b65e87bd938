/*
 * Describes one MedCom address as a DataObject. Every property reads and writes an entry of the
 * inherited Items collection, keyed by the ITEM_ constants. Each DatabaseField name repeats its
 * key string, so the item key and the field name stay the same. EntityTag supplies the XML element
 * name "medComAddress". AddressId serves as the single key and, as a string, as the unique key.
 */
using PrireRel.Data;
using PrireRel.Data.Filters;

namespace PrireRel.ObdeRa.MedCom.DL
{
    /*
     **	MedComAddressObject
     */
    public class MedComAddressObject : DataObject
	{
		public const string XMLTAG_ENTITY = "medComAddress";
		public const string ITEM_ADDRESS_ID = "addressId";
		public const string ITEM_EAN_IDENTIFIER = "eANIdentifier";
		public const string ITEM_IDENTIFIER = "identifier";
		public const string ITEM_IDENTIFIER_CODE = "identifierCode";
		public const string ITEM_ORGANIZATION_NAME = "organizationName";
		public const string ITEM_DEPARTMENT_NAME = "departmentName";
		public const string ITEM_UNIT_NAME = "unitName";
		public const string ITEM_STREET_NAME = "streetName";
		public const string ITEM_SUBURB_NAME = "suburbName";
		public const string ITEM_DISTRICT_NAME = "districtName";
        public const string ITEM_POST_CODE_IDENTIFIER = "postCodeIdentifier";
		public const string ITEM_TELEPHONE_SUBSCRIBER_IDENTIFIER = "telephoneSubscriberIdentifier";
        public const string ITEM_FAVORITE = "favorite";

        /// <summary>
        /// Round-trips the key through text: AddressId 42 reads as "42", and setting "42" stores
        /// 42. Any text int.Parse rejects, such as "" or "abc", throws, and nothing is stored.
        /// </summary>
        public override string UniqueKey
		{
			get
			{
				return this.AddressId.ToString();
			}
			set { this.AddressId = int.Parse(value); }
		}

		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}

		/// <summary>
		/// Reports addressId as the only key tag, in a new array on each call.
		/// </summary>
		public override string[] KeyTags
		{
			get
			{
				return new string[] {ITEM_ADDRESS_ID};
			}
		}

		#region Properties

		/// <summary>
		/// The getter unboxes the stored value with an (int) cast, so a null entry, or a value of
		/// another type, throws instead of giving 0.
		/// </summary>
		[DatabaseField("addressId")]
		public int AddressId
		{
			get { return (int)this.Items[ITEM_ADDRESS_ID]; }
			set { this.Items[ITEM_ADDRESS_ID] = value; }
		}

		/// <summary>
		/// The string getters return null when the stored value is null, but throw when the entry
		/// holds a non-string value.
		/// </summary>
		[DatabaseField("eANIdentifier")]
		public string EANIdentifier
		{
			get { return (string)this.Items[ITEM_EAN_IDENTIFIER]; }
			set { this.Items[ITEM_EAN_IDENTIFIER] = value; }
		}

		[DatabaseField("identifier")]
		public string Identifier
		{
			get { return (string)this.Items[ITEM_IDENTIFIER]; }
			set { this.Items[ITEM_IDENTIFIER] = value; }
		}

		[DatabaseField("identifierCode")]
		public string IdentifierCode
		{
			get { return (string)this.Items[ITEM_IDENTIFIER_CODE]; }
			set { this.Items[ITEM_IDENTIFIER_CODE] = value; }
		}

		[DatabaseField("organizationName")]
		public string OrganizationName
		{
			get { return (string)this.Items[ITEM_ORGANIZATION_NAME]; }
			set { this.Items[ITEM_ORGANIZATION_NAME] = value; }
		}

		[DatabaseField("departmentName")]
		public string DepartmentName
		{
			get { return (string)this.Items[ITEM_DEPARTMENT_NAME]; }
			set { this.Items[ITEM_DEPARTMENT_NAME] = value; }
		}

		[DatabaseField("unitName")]
		public string UnitName
		{
			get { return (string)this.Items[ITEM_UNIT_NAME]; }
			set { this.Items[ITEM_UNIT_NAME] = value; }
		}

		[DatabaseField("streetName")]
		public string StreetName
		{
			get { return (string)this.Items[ITEM_STREET_NAME]; }
			set { this.Items[ITEM_STREET_NAME] = value; }
		}

		[DatabaseField("suburbName")]
		public string SuburbName
		{
			get { return (string)this.Items[ITEM_SUBURB_NAME]; }
			set { this.Items[ITEM_SUBURB_NAME] = value; }
		}

		[DatabaseField("districtName")]
		public string DistrictName
		{
			get { return (string)this.Items[ITEM_DISTRICT_NAME]; }
			set { this.Items[ITEM_DISTRICT_NAME] = value; }
		}

		[DatabaseField("postCodeIdentifier")]
		public string PostCodeIdentifier
		{
			get { return (string)this.Items[ITEM_POST_CODE_IDENTIFIER]; }
			set { this.Items[ITEM_POST_CODE_IDENTIFIER] = value; }
		}

		[DatabaseField("telephoneSubscriberIdentifier")]
		public string TelephoneSubscriberIdentifier
		{
			get { return (string)this.Items[ITEM_TELEPHONE_SUBSCRIBER_IDENTIFIER]; }
			set { this.Items[ITEM_TELEPHONE_SUBSCRIBER_IDENTIFIER] = value; }
		}

        /// <summary>
        /// Like AddressId, this unboxes the stored value, so a null or non-bool value throws
        /// instead of giving false.
        /// </summary>
        [DatabaseField("favorite")]
        public bool Favorite
        {
            get { return (bool) this.Items[ITEM_FAVORITE]; }
            set { this.Items[ITEM_FAVORITE] = value; }
        }

        #endregion
    }
}
