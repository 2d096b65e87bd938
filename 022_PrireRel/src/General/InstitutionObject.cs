namespace PrireRel.General
{
using System;
using PrireRel.Data;

	/// <summary>
	/// Represents holding an <strong>Institution</strong>.
	/// </summary>
	public class InstitutionObject : DataObject
	{
		/// <summary>
		/// Commonly used item tags
		/// </summary>
		public const string XMLTAG_ENTITY			= "institution";
		public const string ITEM_INSTITUTION_ID             = "institutionId";
		public const string ITEM_NAME                     = "name";
		public const string ITEM_SHORT_NAME                      = "shortName";
		public const string ITEM_SORT_ORDER	             = "sortOrder";


		/// <summary>
		/// Property names used for administration.
		/// </summary>
		public string[] AdminProperties 
		{
			get 
			{  
				// The first entry is the edited-flag property from the base class; the others name
				// properties of this class.
				return new string[] { 
										PROPERTY_NAME_IS_EDITED,
										"Name",
										"InstitutionId"
									}; 
			}
		}

		/// <summary>
		/// Constructs an InstitutionObject.
		/// </summary>
		public InstitutionObject() : base()
		{
		}



		#region DataObject

		/// <summary>
		/// Unique key for this object
		/// </summary>
		public override string UniqueKey 
		{
			// The institution id doubles as the unique key, and the setter throws on text that is
			// not an integer.
			get { return this.InstitutionId.ToString(); }
			set { this.InstitutionId = Int32.Parse(value); }
		}

		/// <summary>
		/// XML string following TMCStandards.xsd
		/// </summary>
		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}

		#endregion
		#region Object properties

		/// <summary>
		/// Property InstitutionId.
		/// </summary>
		[DatabaseField("institutionId")]
		public int InstitutionId
		{
			// The getters unbox without checks, so an unset id or sort order throws.
			get { return (int)Items[ITEM_INSTITUTION_ID]; }
			set{ Items[ITEM_INSTITUTION_ID]=value; }
		}

		/// <summary>
		/// Property Name.
		/// </summary>
		[DatabaseField("name")]
		public string Name
		{
			get { return (string)Items[ITEM_NAME]; }
			set{ Items[ITEM_NAME]=value; }
		}

		/// <summary>
		/// Property ShortName.
		/// </summary>
		[DatabaseField("shortName")]
		public string ShortName 
		{
			get { return (string)Items[ITEM_SHORT_NAME]; }
			set{ Items[ITEM_SHORT_NAME]=value; }
		}

		/// <summary>
		/// Property SortOrder
		/// </summary>
		[DatabaseField("sortOrder")]
		public int SortOrder 
		{
			get { return (int)Items[ITEM_SORT_ORDER]; }
			set{ Items[ITEM_SORT_ORDER]=value; }
		}


		/// <summary>
		/// Defines which values uniquely describe this DataObject
		/// </summary>
		public override string[] KeyTags 
		{
			get {return new string[]{ITEM_INSTITUTION_ID};}
		}
		#endregion
	}
}
