namespace PrireRel.ObdeRa.Child.DL
{
	using System;
    using PrireRel.Data;
	using PrireRel.Framework;
    using PrireRel.Interfaces;

	/// <summary>
	/// Data object that defines a child<br>
	/// 
	/// </br>
	/// </summary>
	public class ChildObject : PrireRel.Data.DataObject, IPerson, IEntity
	{

		#region Constants

		/// <summary>
		/// These are the values stored in the Gender item. They are static fields, not constants.
		/// </summary>
		public static int CHILD_GENDER_FEMALE = 0;
		public static int CHILD_GENDER_MALE = 1;

		/// <summary>
		/// EntityTag returns this tag, which is used to recognise child elements during XML
		/// parsing.
		/// </summary>
		public const string XMLTAG_ENTITY = "child";

		/// <summary>
		/// UniqueKey, ChildId, EntityId and KeyTags all use this one item.
		/// </summary>
		public const string ITEM_CHILD_ID = "childId";
		public const string ITEM_CPR = "cpr";
		public const string ITEM_FIRST_NAME = "firstName";
		public const string ITEM_LAST_NAME = "lastName";

		public const string ITEM_TEMP_CPR = "tempCpr";		// A childs temporary CPR
		public const string ITEM_CALLED_NAME = "calledName";	// A childs called name

		public const string ITEM_PRIMARY_ADDRESS ="primaryAddress";			// The childs primary (and default) address (like home)
		public const string ITEM_PRIMARY_ZIP_CODE = "primaryZipCode";			// The childs primary (and default) zip code (like home)
		public const string ITEM_PRIMARY_PHONE = "primaryPhone";				// The childs primary (and default) phone number (either mobile or ordinary phone)
		public const string ITEM_PRIMARY_EMAIL = "primaryEmail";				// The childs primary (and default) email address
		public const string ITEM_SECONDARY_ADDRESS = "secondaryAddress";		// The childs secondary address (such as daycare or middle parents address)
		public const string ITEM_SECONDARY_ZIP_CODE ="secondaryZipCode";		// The childs secondary address zip code
		public const string ITEM_SECONDARY_PHONE = "secondaryPhone";			// The childs secondary phone number (either mobile or ordinary phone)
		public const string ITEM_SECONDARY_EMAIL = "secondaryEmail";			// The childs secondary email address
		public const string ITEM_LOCAL_AREA = "localarea";					// The childs main integer that are to define which local area the child belongs to
		public const string ITEM_IS_LOCAL_AREA_LOCKED = "isLocalAreaLocked";	// Is localArea automatically calculated.
		public const string ITEM_FAMILY_CATEGORY = "familyCategory";				// The childs family category
		public const string ITEM_GENDER = "gender";							// The childs gender category
		public const string ITEM_INSTITUTION = "institution";					// The childs daycare institution
		public const string ITEM_PRIMARY_LANGUAGE = "primaryLanguage";			// The childs primary language
		public const string ITEM_HEALTHCARE_PERSON = "healthcarePerson";		// The childs primary healthcare professional
		public const string ITEM_DOCTOR = "doctor";							// The childs doctor
		public const string ITEM_PHYSIOTHERAPIST = "physiotherapist";			// The physiotherapist
		public const string ITEM_ARCHIVED = "archived";						// Has the child been archived
		public const string ITEM_PASSIVE = "passive";							// Has the child been passive
		public const string ITEM_CATEGORY = "category";           // Priority setting

		/// <summary>
		/// Is the child badly off in one or more areas
		/// </summary>
		public const string ITEM_SECONDARY_CATEGORY = "secondaryCategory";			

		public const string ITEM_ADDRESS_PROTECTION = "addressProtection";	// Address protection flag

		public const string ITEM_DISTRICT = "district";			// The childs district

		/// <summary>
		/// Is the child's phone number secret
		/// </summary>
		public const string ITEM_IS_PHONE_NUMBER_SECRET = "isPhoneNumberSecret";

		public const string ITEM_BIRTH_DAY = "birthDay";

		/// <summary>
		/// The item key strings differ from the constant names. The strings are what Items and the
		/// field mapping use.
		/// </summary>
		public const string ITEM_HAS_DIGITALPOST = "isDKALMailSubscriber";
		public const string ITEM_HAS_NEMSMS = "isDKALSMSSubscriber";

		public const string ITEM_PRIMARY_DKAL_RECIPIENT = "primaryDKALRecipient";
		public const string ITEM_SECONDARY_DKAL_RECIPIENT = "secondaryDKALRecipient";

		public const string ITEM_NOTIFICATION_RECIPIENT = "notificationRecipient";

		public const string ITEM_LAST_VISIT = "lastVisit";

		public const string ITEM_HAS_GENERAL_CONSENT = "hasGeneralConsent";
		public const string ITEM_SECONDARY_HEALTHCARE_PERSON = "secondaryHealthcarePerson";

		#endregion


		#region Constructors

		/// <summary>
		/// Constructor<br>
		/// </summary>
		public ChildObject() : base() 
		{
		}
		#endregion


		#region Overrides Methods

		/// <summary>
		/// Uniqiue key<br>
		/// Gets and Set the unique childid</br>
		/// </summary>
		/// <returns>System.String</returns>
		public override string UniqueKey
		{
			get
			{
				// UniqueKey and ChildId share one item. The setter parses the string to an int,
				// so the (int) cast in ChildId still holds.
				return this.Items[ITEM_CHILD_ID].ToString();
			}
			set
			{
				this.Items[ITEM_CHILD_ID] = int.Parse(value);
			}
		}


		/// <summary>
		/// Entity tag<br>
		/// The xml tag that will be returned on xml parsings</br>
		/// </summary>
		/// <returns>The string-cast member variable XMLTAG_ENTITY</returns>
		public override string EntityTag()
		{
			return XMLTAG_ENTITY.ToString();
		}

		#endregion


		#region Public Properties

		#region Properties from database

		// Note: All database fields for which the property datbasemapping attribute is not set, will not be mapped and thus not save when saving an object.

		/// <summary>
		/// The child's id<br>
		/// Gets and sets the unique childid</br>
		/// </summary>
		/// <value> System.Int32</value>
		[DatabaseFieldAttribute("childId")]
		public int ChildId
		{
			get
			{
				// This is an unboxing cast, so the item must hold a boxed int. If it holds null,
				// the cast throws NullReferenceException.
				return (int) this.Items[ITEM_CHILD_ID];
			}
			set
			{
				this.Items[ITEM_CHILD_ID] = value;
			}
		}


		/// <summary>
		/// Cpr<br>
		/// Gets and sets the childs Cpr number</br>
		/// </summary>
		/// <value>System.String</value>
		[DatabaseFieldAttribute("cpr")]
		public string Cpr 
		{
			get 
			{
				return (string) this.Items[ITEM_CPR];
			}
			set 
			{
				this.Items[ITEM_CPR] = value;
			}
		}


		/// <summary>
		/// massages the cpr
		/// </summary>
		public string CprMassaged
		{
			get
			{
				// This value is computed on each read and has no field mapping, so it is never
				// saved.
				return Formatter.MassageCPRString(this.Cpr);
			}
		}

		/// <summary>
		/// Firstname<br>
		/// Gets and sets the childs firstname</br>
		/// </summary>
		/// <value>System.String</value>
		[DatabaseFieldAttribute("firstName")]
		public string FirstName 
		{
			get 
			{
				return (string) this.Items[ITEM_FIRST_NAME];
			}
			set 
			{
				this.Items[ITEM_FIRST_NAME] = value;
			}
		}


		/// <summary>
		/// Lastname<br>
		/// Gets and sets the childs Lastname</br>
		/// </summary>
		/// <value>System.String</value>
		[DatabaseFieldAttribute("lastName")]
		public string LastName 
		{
			get 
			{
				return (string) this.Items[ITEM_LAST_NAME];
			}
			set 
			{
				this.Items[ITEM_LAST_NAME] = value;
			}
		}

		
		/// <summary>
		/// Temp Cpr<br>
		/// Gets and sets the childs temporary Cpr-Number</br>
		/// </summary>
		/// <value>System.String</value>
		[DatabaseFieldAttribute("tempCpr")]
		public string tempCpr 
		{
			// This is stored separately from Cpr. Both birthDate and PersonCpr read only Cpr.
			get 
			{
				return (string) this.Items[ITEM_TEMP_CPR];
			}
			set 
			{
				this.Items[ITEM_TEMP_CPR] = value;
			}
		}


		/// <summary>
		/// Called name<br>
		/// Gets and sets the childs called name</br>
		/// </summary>
		/// <value>System.String</value>
		[DatabaseFieldAttribute("calledName")]
		public string calledName 
		{
			get 
			{
				return (string) this.Items[ITEM_CALLED_NAME];
			}
			set 
			{
				this.Items[ITEM_CALLED_NAME] = value;
			}
		}


		/// <summary>
		/// Local area locked<br>
		/// Gets and sets if the local area is calculated</br>
		/// </summary>
		/// <value>System.Object</value>
		[DatabaseFieldAttribute(ITEM_IS_LOCAL_AREA_LOCKED)]
		public int? IsLocalAreaLocked 
		{
			// The field name comes from the constant, so changing the constant's string also
			// changes the database mapping.
			get 
			{
				return (int?) this.Items[ITEM_IS_LOCAL_AREA_LOCKED];
			}
			set 
			{
				this.Items[ITEM_IS_LOCAL_AREA_LOCKED] = value;
			}
		}

		/// <summary>
		/// Local area<br>
		/// Gets and sets the childs local area</br>
		/// </summary>
		/// <value>System.Object</value>
		[DatabaseFieldAttribute("localarea")]
		public int? localArea 
		{
			get 
			{
				// The same value is exposed through IPerson as ClinicId.
				return (int?) this.Items[ITEM_LOCAL_AREA];
			}
			set 
			{
				this.Items[ITEM_LOCAL_AREA] = value;
			}
		}


		/// <summary>
		/// Primary address<br>
		/// Gets and sets the childs primary address</br>
		/// </summary>
		/// <value>System.String</value>
		[DatabaseFieldAttribute("primaryAddress")]
		public string primaryAddress
		{
			get 
			{
				return (string) this.Items[ITEM_PRIMARY_ADDRESS];
			}
			set 
			{
				this.Items[ITEM_PRIMARY_ADDRESS] = value;
			}
		}


		/// <summary>
		/// Primary zipcode<br>
		/// Gets and sets the childs primary zipcode</br>
		/// </summary>
		/// <value>System.Object</value>
		[DatabaseFieldAttribute("primaryZipCode")]
		public int? primaryZipCode
		{
			get 
			{
				return (int?) this.Items[ITEM_PRIMARY_ZIP_CODE];
			}
			set 
			{
				this.Items[ITEM_PRIMARY_ZIP_CODE] = value;
			}
		}


		/// <summary>
		/// Child's institution<br>
		/// Gets and sets the child's institution id</br>
		/// </summary>
		/// <value>System.Int32</value>
		[DatabaseFieldAttribute("institution")]
		public int? institution
		{
			get 
			{
				return (int?) this.Items[ITEM_INSTITUTION];
			}
			set 
			{
				this.Items[ITEM_INSTITUTION] = value;
			}
		}


		/// <summary>
		/// Primary phone<br>
		/// Gets and sets the childs primary phone</br>
		/// </summary>
		/// <value>System.String</value>
		[DatabaseFieldAttribute("primaryPhone")]
		public string PrimaryPhone
		{
			get 
			{
				return (string) this.Items[ITEM_PRIMARY_PHONE];
			}
			set 
			{
				this.Items[ITEM_PRIMARY_PHONE] = value;
			}
		}


		/// <summary>
		/// Primary email<br>
		/// Gets and sets the childs primary email</br>
		/// </summary>
		/// <value>System.String</value>
		[DatabaseFieldAttribute("primaryEmail")]
		public string PrimaryEmail
		{
			get 
			{
				return (string) this.Items[ITEM_PRIMARY_EMAIL];
			}
			set 
			{
				this.Items[ITEM_PRIMARY_EMAIL] = value;
			}
		}


		/// <summary>
		/// Secondary address<br>
		/// Gets and sets the childs secondary address</br>
		/// </summary>
		/// <value>System.String</value>
		[DatabaseFieldAttribute("secondaryAddress")]
		public string SecondaryAddress
		{
			get 
			{
				return (string) this.Items[ITEM_SECONDARY_ADDRESS];
			}
			set 
			{
				this.Items[ITEM_SECONDARY_ADDRESS] = value;
			}
		}


		/// <summary>
		/// Secondary zip code<br>
		/// Gets and sets the childs secondary zip code</br>
		/// </summary>
		/// <value>System.Int32</value>
		[DatabaseFieldAttribute("secondaryZipCode")]
		public int? SecondaryZipCode
		{
			get 
			{
				return (int?) this.Items[ITEM_SECONDARY_ZIP_CODE];
			}
			set 
			{
				this.Items[ITEM_SECONDARY_ZIP_CODE] = value;
			}
		}


		/// <summary>
		/// Secondary phone<br>
		/// Gets and sets the childs secondary phone</br>
		/// </summary>
		/// <value>System.String</value>
		[DatabaseFieldAttribute("secondaryPhone")]
		public string SecondaryPhone
		{
			get 
			{
				return (string) this.Items[ITEM_SECONDARY_PHONE];
			}
			set 
			{
				this.Items[ITEM_SECONDARY_PHONE] = value;
			}
		}


		/// <summary>
		/// Secondary email<br>
		/// Gets and sets the childs secondary email</br>
		/// </summary>
		/// <value>System.String</value>
		[DatabaseFieldAttribute("secondaryEmail")]
		public string SecondaryEmail
		{
			get 
			{
				return (string) this.Items[ITEM_SECONDARY_EMAIL];
			}
			set 
			{
				this.Items[ITEM_SECONDARY_EMAIL] = value;
			}
		}


		/// <summary>
		/// Gender<br>
		/// Gets and sets the childs gender</br>
		/// </summary>
		/// <value>System.Int32</value>
		[DatabaseFieldAttribute("gender")]
		public int Gender
		{
			get 
			{
				// The cast is to a non-nullable int, so a null item throws. The expected values
				// are CHILD_GENDER_FEMALE and CHILD_GENDER_MALE.
				return (int) this.Items[ITEM_GENDER];
			}
			set 
			{
				this.Items[ITEM_GENDER] = value;
			}
		}


		/// <summary>
		/// Language<br>
		/// Gets and sets the childs language</br>
		/// </summary>
		/// <value>System.String</value>
		[DatabaseFieldAttribute("primaryLanguage")]
		public string PrimaryLanguage
		{
			get 
			{
				return (string) this.Items[ITEM_PRIMARY_LANGUAGE];
			}
			set 
			{
				this.Items[ITEM_PRIMARY_LANGUAGE] = value;
			}
		}


		/// <summary>
		/// Healthcare person<br>
		/// Gets and sets the id of the childs healthcare person</br>
		/// </summary>
		/// <value>System.Int32</value>
		[DatabaseFieldAttribute("healthcarePerson")]
		public int? HealthcarePerson
		{
			get 
			{
				return (int?) this.Items[ITEM_HEALTHCARE_PERSON];
			}
			set 
			{
				this.Items[ITEM_HEALTHCARE_PERSON] = value;
			}
		}

		
		/// <summary>
		/// Doctor<br>
		/// Gets and sets the id of the childs doctor</br>
		/// </summary>
		/// <value>System.Int32</value>
		[DatabaseFieldAttribute("doctor")]
		public int? Doctor
		{
			get 
			{
				return (int?) this.Items[ITEM_DOCTOR];
			}
			set 
			{
				this.Items[ITEM_DOCTOR] = value;
			}
		}

		
		/// <summary>
		/// Physiotherapist<br>
		/// Gets and sets the id of the childs physiotherapist</br>
		/// </summary>
		/// <value>System.Int32</value>
		[DatabaseFieldAttribute("physiotherapist")]
		public int? Physiotherapist
		{
			get 
			{
				return (int?) this.Items[ITEM_PHYSIOTHERAPIST];
			}
			set 
			{
				this.Items[ITEM_PHYSIOTHERAPIST] = value;
			}
		}


		/// <summary>
		/// Archived<br>
		/// Gets and sets the archived flag</br>
		/// </summary>
		/// <value>System.Boolean</value>
		[DatabaseFieldAttribute("archived")]
		public bool Archived 
		{
			get 
			{
				// The cast is to a non-nullable bool, so a null item throws
				// NullReferenceException. The int? properties return null in that case instead.
				return (bool) this.Items[ITEM_ARCHIVED];
			}
			set 
			{
				this.Items[ITEM_ARCHIVED] = value;
			}
		}


		/// <summary>
		/// Passive<br>
		/// Gets and sets the passive flag</br>
		/// </summary>
		/// <value>System.Boolean</value>
		[DatabaseFieldAttribute("passive")]
		public bool Passive 
		{
			get 
			{
				return (bool) this.Items[ITEM_PASSIVE];
			}
			set 
			{
				this.Items[ITEM_PASSIVE] = value;
			}
		}


		/// <summary>
		/// Category
		/// Gets and sets the category flag
		/// </summary>
		/// <value>System.Int32</value>
		[DatabaseFieldAttribute(ITEM_CATEGORY)]
		public int? Status 
		{
			get 
			{
				// The property is named Status but maps the "category" item and field.
				return (int?) this.Items[ITEM_CATEGORY];
			}
			set 
			{
				this.Items[ITEM_CATEGORY] = value;
			}
		}


		/// <summary>
		/// Secondary category
		/// Gets and sets the secondary category flag
		/// </summary>
		/// <value>System.Int32</value>
		[DatabaseFieldAttribute(ITEM_SECONDARY_CATEGORY)]
		public int? StatusSecondary 
		{
			get 
			{
				// The property is named StatusSecondary but maps the "secondaryCategory" item and
				// field.
				return (int?) this.Items[ITEM_SECONDARY_CATEGORY];
			}
			set 
			{
				this.Items[ITEM_SECONDARY_CATEGORY] = value;
			}
		}


		/// <summary>
		/// Gets and sets the Address protection flag
		/// </summary>
		[DatabaseFieldAttribute("addressProtection")]
		public bool AddressProtection
		{
			get
			{
				return (bool)this.Items[ITEM_ADDRESS_PROTECTION];
			}
			set
			{
				this.Items[ITEM_ADDRESS_PROTECTION] = value;
			}
		}




		/// <summary>
		/// Gets or sets the family category of the given child
		/// </summary>
		[DatabaseFieldAttribute(ITEM_FAMILY_CATEGORY)]
		public int? FamilyCategory
		{
			get { return (int?)Items[ITEM_FAMILY_CATEGORY]; }
			set { Items[ITEM_FAMILY_CATEGORY] = value; }
		}
		
		

		/// <summary>
		/// Gets or sets the child's district
		/// </summary>
		[DatabaseFieldAttribute("district")]
		public int? District
		{
			get { return (int?)Items[ITEM_DISTRICT]; }
			set { Items[ITEM_DISTRICT] = value; }
		}


		/// <summary>
		/// Gets or sets if a given child have a secret phone number
		/// </summary>
		[DatabaseFieldAttribute(ITEM_IS_PHONE_NUMBER_SECRET)]
		public bool IsPhoneNumberSecret
		{
			get { return (bool)Items[ITEM_IS_PHONE_NUMBER_SECRET]; }
			set { Items[ITEM_IS_PHONE_NUMBER_SECRET] = value; }
		}

		/// <summary>
		/// returns all the DataObjects keyTags
		/// </summary>
		public override string[] KeyTags
		{
			// Only childId identifies a child record.
			get { return new string[] { ITEM_CHILD_ID }; }
		}

		/// <summary>
		/// full name of child
		/// </summary>
		public string FullName
		{
			// There is no Trim here. With FirstName null and LastName "B" the result is " B",
			// while PersonFullName gives "B".
			get { return this.FirstName + " " + this.LastName; }
		}

		/// <summary>
		/// The childs birthdate based on the cpr
		/// </summary>
		public DateTime birthDate
		{
			get 
			{
				// This is derived from Cpr on each read and is not the stored BirthDay field, so
				// the two can differ.
				return AgeCalculator.CprToDate(this.Cpr);
			}
		}

		/// <summary>
		/// Gets or sets the birthday of the given child
		/// </summary>
		[DatabaseFieldAttribute(ITEM_BIRTH_DAY)]
		public DateTime BirthDay
		{
			// The cast is to a non-nullable DateTime, so a null item throws.
			get { return (DateTime)Items[ITEM_BIRTH_DAY]; }
			set { Items[ITEM_BIRTH_DAY] = value; }
		}

		/// <summary>
		/// Gets or sets if the given child has NemSMS
		/// </summary>
		[DatabaseFieldAttribute(ITEM_HAS_NEMSMS)]
		public bool HasNemSMS
		{
			get { return (bool)Items[ITEM_HAS_NEMSMS]; }
			set { Items[ITEM_HAS_NEMSMS] = value; }
		}

		/// <summary>
		/// Gets or sets if the given child has DigitalPost
		/// </summary>
		[DatabaseFieldAttribute(ITEM_HAS_DIGITALPOST)]
		public bool HasDigitalPost
		{
			get { return (bool)Items[ITEM_HAS_DIGITALPOST]; }
			set { Items[ITEM_HAS_DIGITALPOST] = value; }
		}


		/// <summary>
		/// Gets or sets the primary DKAL reciepient
		/// </summary>
		[DatabaseFieldAttribute(ITEM_PRIMARY_DKAL_RECIPIENT)]
		public string PrimaryDKALRecipient
		{
			get { return (string)Items[ITEM_PRIMARY_DKAL_RECIPIENT]; }
			set { Items[ITEM_PRIMARY_DKAL_RECIPIENT] = value; }
		}

		/// <summary>
		/// Gets or sets the secondary DKAL reciepient
		/// </summary>
		[DatabaseFieldAttribute(ITEM_SECONDARY_DKAL_RECIPIENT)]
		public string SecondaryDKALRecipient
		{
			get { return (string)Items[ITEM_SECONDARY_DKAL_RECIPIENT]; }
			set { Items[ITEM_SECONDARY_DKAL_RECIPIENT] = value; }
		}

		/// <summary>
		/// Gets or sets the notification reciepient
		/// </summary>
		[DatabaseFieldAttribute(ITEM_NOTIFICATION_RECIPIENT)]
		public string NotificationRecipient
		{
			get { return (string)Items[ITEM_NOTIFICATION_RECIPIENT]; }
			set { Items[ITEM_NOTIFICATION_RECIPIENT] = value; }
		}

		
		/// <summary>
		/// Gets or sets the last visit
		/// </summary>
		[DatabaseFieldAttribute(ITEM_LAST_VISIT)]
		public DateTime? LastVisit
		{
			get { return (DateTime?)Items[ITEM_LAST_VISIT]; }
			set { Items[ITEM_LAST_VISIT] = value; }
		}
		#endregion Properties from database

		#region Interface Properties
		/// <summary>
		/// Implements IPerson
		/// <see cref="PrireRel.Interfaces.IPerson"/>
		/// </summary>
		public int EntityId
		{
			// This reads through ChildId, so the same unboxing rules apply.
			get { return ChildId; }
		}
		/// <summary>
		/// Implements IPerson
		/// <see cref="PrireRel.Interfaces.IPerson"/>
		/// </summary>
		public int? ClinicId
		{
			// This maps to localArea, so the value is null when no local area is set.
			get { return localArea; }
		}

		/// <summary>
		/// Implements IPerson
		/// <see cref="PrireRel.Interfaces.IPerson"/>
		/// </summary>
		public string PersonAddress
		{
			get { return primaryAddress; }
		}
		/// <summary>
		/// Implements IPerson
		/// <see cref="PrireRel.Interfaces.IPerson"/>
		/// </summary>
		public string PersonCpr
		{
			get { return Cpr; }
		}
		/// <summary>
		/// Implements IPerson
		/// <see cref="PrireRel.Interfaces.IPerson"/>
		/// </summary>
		public string PersonFirstName
		{
			get { return FirstName; }
		}
		/// <summary>
		/// Implements IPerson
		/// <see cref="PrireRel.Interfaces.IPerson"/>
		/// </summary>
		public string PersonLastName
		{
			get { return LastName; }
		}
		/// <summary>
		/// Implements IPerson
		/// <see cref="PrireRel.Interfaces.IPerson"/>
		/// </summary>
		public EntityType EntityType
		{
			get { return EntityType.CHILD; }
		}
		/// <summary>
		/// Implements IPerson
		/// <see cref="PrireRel.Interfaces.IPerson"/>
		/// </summary>
		public string PersonFullName
		{
			// string.Format writes null names as empty and Trim drops the leftover space. With
			// FirstName null and LastName "B" the result is "B".
			get { return string.Format("{0} {1}", FirstName, LastName).Trim(); }
		}

		/// <summary>
		/// Implements IPerson
		/// <see cref="PrireRel.Interfaces.IPerson"/>
		/// </summary>
		public string PersonPrimaryPhone
		{
			get { return PrimaryPhone; }
		}

		/// <summary>
		/// Implements IPerson
		/// <see cref="PrireRel.Interfaces.IPerson"/>
		/// </summary>
		public string PersonPrimaryEmail
		{
			get { return PrimaryEmail; }
		}

		/// <summary>
		/// Implements IPerson
		/// <see cref="PrireRel.Interfaces.IPerson"/>
		/// </summary>
		public bool PersonHasDigitalPost
		{
			get { return HasDigitalPost; }
		}

		/// <summary>
		/// Implements IPerson
		/// <see cref="PrireRel.Interfaces.IPerson"/>
		/// </summary>
		public bool PersonHasNemSMS
		{
			get { return HasNemSMS; }
		}
		/// <summary>
		/// Implements IPerson
		/// <see cref="PrireRel.Interfaces.IPerson"/>
		/// </summary>
		public int? PersonZip
		{
			get { return primaryZipCode; }
		}

		#endregion Interface Properties



		#region Public properties General Consent

		/// <summary>
		/// Gets or sets if a child has general consent from their parent(s)
		/// </summary>
		[DatabaseFieldAttribute(ITEM_HAS_GENERAL_CONSENT)]
		public bool HasGeneralConsent
		{
			get
			{
				// The cast is to a non-nullable bool, so the item must be set before it is read.
				return (bool)Items[ITEM_HAS_GENERAL_CONSENT];
			}
			set
			{
				Items[ITEM_HAS_GENERAL_CONSENT] = value;
			}
		}
		#endregion
		#region more properties from database

		// Note: All database fields for which the property datbasemapping attribute is not set, will not be mapped and thus not save when saving an object.

		/// <summary>
		/// Secondary Healthcare person<br>
		/// Gets and sets the id of the childs healthcare person/secondary contact</br>
		/// </summary>
		/// <value>System.Int32</value>
		[DatabaseFieldAttribute(ITEM_SECONDARY_HEALTHCARE_PERSON)]
		public int? SecondaryHealthcarePerson
		{
			get { return (int?)Items[ITEM_SECONDARY_HEALTHCARE_PERSON]; }
			set { Items[ITEM_SECONDARY_HEALTHCARE_PERSON] = value; }
		}
		#endregion more properties from database
		#endregion
	}
}
