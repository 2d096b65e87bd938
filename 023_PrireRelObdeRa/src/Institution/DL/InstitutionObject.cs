using System.Collections;

using PrireRel.Data;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Child.DL;

namespace PrireRel.ObdeRa.Institution.DL
{
	/// <summary>
	/// Class representing an institution in ObdeRa Invitation.
	/// </summary>
	public class InstitutionObject : DataObject, IEntity
	{
		#region Constants

		/// <summary>
		/// Tag for setting the institution healthcarePerson3
		/// </summary>
		public const string ITEM_HEALTHCARE_PERSON_3 = "healthcarePerson3";
		/// <summary>
		/// Tag for setting the institution healthcarePerson2
		/// </summary>
		public const string ITEM_HEALTHCARE_PERSON_2 = "healthcarePerson2";
		/// <summary>
		/// Tag for setting the institution healthcarePerson1
		/// </summary>
		public const string ITEM_HEALTHCARE_PERSON_1 = "healthcarePerson1";
		/// <summary>
		/// Tag for setting the institution contactAddress
		/// </summary>
		public const string ITEM_CONTACT_ADDRESS = "contactAddress";
		/// <summary>
		/// Tag for setting the institution contactPhone
		/// </summary>
		public const string ITEM_CONTACT_PHONE = "contactPhone";
		/// <summary>
		/// Tag for setting the institution contactEmail
		/// </summary>
		public const string ITEM_CONTACT_EMAIL = "contactEmail";
		/// <summary>
		/// Tag for setting the institution contact
		/// </summary>
		public const string ITEM_CONTACT = "contact";
		/// <summary>
		/// Tag for setting the institution editedSinceCreation
		/// </summary>
		public const string ITEM_EDITED_SINCE_CREATION = "editedSinceCreation";
		/// <summary>
		/// Tag for setting the institution type
		/// </summary>
		public const string ITEM_TYPE = "type";
		/// <summary>
		/// Tag for setting the institution name
		/// </summary>
		public const string ITEM_NAME = "name";
		/// <summary>
		/// Tag for setting the institution code
		/// </summary>
		public const string ITEM_INSTITUTION_CODE = "institutionCode";
		/// <summary>
		/// Tag for setting the institution ID
		/// </summary>
		public const string ITEM_INSTITUTION_ID = "institutionId";
		#endregion Constants

		#region Constructors

		/// <summary>
		/// The constructor.
		/// </summary>
		public InstitutionObject()
		{
		}

		#endregion //Constructors

		#region Properties

		/// <summary>
		/// Get the children of this object.
		/// </summary>
		public ChildObject[] Children
		{
			// Institutions have no child objects. A fresh empty array is returned on each call, so
			// changing it affects nothing.
			get { return new ChildObject[] { }; }
		}

		/// <summary>
		/// Overridden. Get the key for this object. See <see cref="DataObject.UniqueKey"/>.
		/// </summary>
		public override string UniqueKey
		{
			// The key is the institution ID rendered as text, for example 42 becomes "42".
			get { return Items[ITEM_INSTITUTION_ID].ToString(); }
			// This converts the string to an int before storing it.
			set { Items[ITEM_INSTITUTION_ID] = int.Parse(value); }
		}

		/// <summary>
		/// Get the entity tag for this object
		/// </summary>
		/// <returns>A string</returns>
		public override string EntityTag()
		{
			// This tag names the entity for the data layer and must stay in step with the server
			// commands.
			return "institution";
		}

		#endregion //Properties

		#region Database Properties

		
		/// <summary>
		/// Get or set the institution's ID.
		/// </summary>
		[DatabaseField("institutionId")]
		public int InstitutionId
		{
			// Unboxing requires a boxed int. A null or any other numeric type stored under this
			// tag throws.
			get { return (int)Items[ITEM_INSTITUTION_ID]; }
			set { Items[ITEM_INSTITUTION_ID] = value; }
		}

		/// <summary>
		/// Get or set the institution's code.
		/// </summary>
		[DatabaseField("institutionCode")]
		public string InstitutionCode
		{
			// A missing code reads as null rather than throwing, since string casts allow null.
			get { return (string)Items[ITEM_INSTITUTION_CODE]; }
			set { Items[ITEM_INSTITUTION_CODE] = value; }
		}

		/// <summary>
		/// Get or set the institution's name.
		/// </summary>
		[DatabaseField("name")]
		public string Name
		{
			get { return (string)Items[ITEM_NAME]; }
			set { Items[ITEM_NAME] = value; }
		}

		/// <summary>
		/// Get or set the institution's type.
		/// </summary>
		[DatabaseField("type")]
		public int InstitutionType
		{
			// The type is a plain int and, like the ID, throws if the stored value is null or not
			// an int.
			get { return (int)Items[ITEM_TYPE]; }
			set { Items[ITEM_TYPE] = value; }
		}

		/// <summary>
		/// Get or set the editedSinceCreation
		/// </summary>
		[DatabaseField("editedSinceCreation")]
		public bool? EditedSinceCreation
		{
			// Nullable, so an unset flag reads as null rather than false.
			get { return (bool?)Items[ITEM_EDITED_SINCE_CREATION]; }
			set { Items[ITEM_EDITED_SINCE_CREATION] = value; }
		}

		/// <summary>
		/// Get or set the institution's contact information.
		/// </summary>
		[DatabaseField("contact")]
		public string Contact
		{
			// The contact fields are all strings and may be null when the record leaves them
			// blank.
			get { return (string)Items[ITEM_CONTACT]; }
			set { Items[ITEM_CONTACT] = value; }
		}

		/// <summary>
		/// Get or set the institution's email address.
		/// </summary>
		[DatabaseField("contactEmail")]
		public string ContactEmail
		{
			get { return (string)Items[ITEM_CONTACT_EMAIL]; }
			set { Items[ITEM_CONTACT_EMAIL] = value; }
		}

		/// <summary>
		/// Get or set the institution's phone number.
		/// </summary>
		[DatabaseField("contactPhone")]
		public string ContactPhone
		{
			get { return (string)Items[ITEM_CONTACT_PHONE]; }
			set { Items[ITEM_CONTACT_PHONE] = value; }
		}

		/// <summary>
		/// Get or set the institution's contact address.
		/// </summary>
		[DatabaseField("contactAddress")]
		public string ContactAddress
		{
			get { return (string)Items[ITEM_CONTACT_ADDRESS]; }
			set { Items[ITEM_CONTACT_ADDRESS] = value; }
		}

		/// <summary>
		/// The institution's healthcare person 1 ID (int)
		/// </summary>
		[DatabaseField("healthcarePerson1")]
		public int? HealthcarePerson1
		{
			// The staff links are nullable ints, so an institution may have zero to three linked
			// persons. A null means no link.
			get { return (int?)Items[ITEM_HEALTHCARE_PERSON_1]; }
			set { Items[ITEM_HEALTHCARE_PERSON_1] = value; }
		}

		/// <summary>
		/// The institution's healthcare person 2 ID (int)
		/// </summary>
		[DatabaseField("healthcarePerson2")]
		public int? HealthcarePerson2
		{
			get { return (int?)Items[ITEM_HEALTHCARE_PERSON_2]; }
			set { Items[ITEM_HEALTHCARE_PERSON_2] = value; }
		}

		/// <summary>
		/// The institution's healthcare person 3 ID (int)
		/// </summary>
		[DatabaseField("healthcarePerson3")]
		public int? HealthcarePerson3
		{
			get { return (int?)Items[ITEM_HEALTHCARE_PERSON_3]; }
			set { Items[ITEM_HEALTHCARE_PERSON_3] = value; }
		}
		#endregion Database Properties

		#region Public custom properties

		/// <summary>
		/// Overridden. Get the key tags for this object. See <see cref="DataObject.KeyTags"/>.
		/// </summary>
		public override string[] KeyTags
		{
			// The institution ID is the only key tag. A new array is built on each call, so
			// callers cannot change the key set.
			get { return new ArrayList() { ITEM_INSTITUTION_ID }.ToArray(typeof(string)) as string[]; }
		}

		/// <summary>
		/// Get the entity ID for this object. See <see cref="IEntity"/>.
		/// </summary>
		public int EntityId
		{
			// This mirrors InstitutionId and follows the same unboxing rule, throwing if the ID is
			// unset.
			get { return InstitutionId; }
		}

		/// <summary>
		/// Get the object's entity type. See <see cref="IEntity"/>.
		/// </summary>
		public EntityType EntityType
		{
			// This is fixed for every instance and is used alongside EntityId to identify the
			// record through IEntity.
			get { return Interfaces.EntityType.Institution; }
		}
		#endregion //Public custom properties

	}
}
