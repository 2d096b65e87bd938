using System;
using System.Collections;
using PrireRel.Data;

namespace PrireRel.ObdeRa.Language.DL
{
	/// <summary>
	/// LanguageObject is a class for transferring data to and from the database
	/// </summary>
	public class LanguageObject : DataObject
	{
		/// <summary>
		/// The XML tag in the schema for a Language element
		/// </summary>
		public const String XMLTAG_ENTITY       = "language";

		/// <summary>
		/// Language key fields
		/// </summary>
		public const string ITEM_LANGUAGE_ID = "languageId";

		/// <summary>
		/// Field for loanguage name. 
		/// </summary>
        public const string ITEM_LANGUAGE_NAME = "languageName";

		/// <summary>
		/// Field for Language abbriviation. 
		/// </summary>
        public const string ITEM_LANGUAGE_ABBRIVIATION = "languageAbbr";

		/// <summary>
		/// Standard constructor
		/// </summary>
		public LanguageObject()
		{
		}

		#region Properties

		/// <summary>
		/// The unique id of a Language object
		/// </summary>
		[DatabaseField("languageId")]
		public int Id
		{
			get
			{
				// The cast throws if no id has been set yet.
				return (int)this.Items[ITEM_LANGUAGE_ID];
			}
			set
			{
				this.Items[ITEM_LANGUAGE_ID] = value;
			}
		}

		/// <summary>
		/// The Name of Language object
		/// </summary>
		[DatabaseField("languageName")]
		public string Name
		{
			get
			{
				return (string)this.Items[ITEM_LANGUAGE_NAME];
			}
			set
			{
				this.Items[ITEM_LANGUAGE_NAME] = value;
			}
		}

		/// <summary>
		/// The  Abbriviation of Language object
		/// </summary>
		[DatabaseField("languageAbbr")]
		public string Abbriviation
		{
			get
			{
				// An abbreviation that was never set comes back as null.
				return (string)this.Items[ITEM_LANGUAGE_ABBRIVIATION];
			}
			set
			{
				this.Items[ITEM_LANGUAGE_ABBRIVIATION] = value;
			}
		}

		/// <summary>
		/// Used to identify an object in an collection
		/// </summary>
		public override string UniqueKey
		{
			get
			{
				// UniqueKey reads and writes the same item as Id, so setting it replaces the
				// language id with the value parsed to an int.
				return this.Items[ITEM_LANGUAGE_ID].ToString();
			}
			set
			{
				this.Items[ITEM_LANGUAGE_ID] = int.Parse(value);
			}
		}

		#endregion

		#region DataObject implementations

		public override String EntityTag()
		{
			return XMLTAG_ENTITY;
		}

		public override string[] KeyTags
		{
			get
			{
				// The id is the only key field, so save, remove and lookups match languages by id
				// alone.
				return (string[])new ArrayList() 
					{
						ITEM_LANGUAGE_ID
					}.ToArray(typeof(string));
			}
		}

		#endregion
	}
}
