/*
 * A single history entry, with its fields kept in the shared Items table by tag. An entry is
 * identified by entity id, property id and change date. UniqueKey joins those three values with
 * "$". A special "bindkey" item overrides that composed key. EntityType can be compared against
 * the string codes declared here.
 */
namespace PrireRel.General
{
using System;
using PrireRel.Data;
using System.Data.SqlTypes;

	/// <summary>
	/// Represents holding a <strong>History</strong> entry.
	/// </summary>
	public class HistoryObject : DataObject
	{
		public const string XMLTAG_ENTITY = "history";
		public const string ITEM_ENTITY_ID			= "entityId";
		public const string ITEM_ENTITY_TYPE		= "entityType";
		/// <summary>
		/// Entity type codes are kept as strings because EntityType stores its value as text.
		/// </summary>
		public const string ENTITY_TYPE_CHILD		= "10";
		public const string ENTITY_TYPE_TASKLIST	= "11";
		public const string ITEM_USER_ID			= "userId";
		public const string ITEM_PROPERTY_ID		= "propertyId";
		public const string ITEM_VALUE  			= "value";
		public const string ITEM_CHANGE_DATE	    = "changeDate";
		public const string ITEM_PROPERTY_LABEL	    = "propertyLabel";

		public const string KEY_SEPERATOR			= "$";

		/// <summary>
		/// Constructs a HistoryObject.
		/// </summary>
		///
		public HistoryObject() : base()
		{
		}




		#region DataObject

		public override string UniqueKey 
		{
			get 
			{
				// A stored bindkey wins. Otherwise the key is built, for example entity "42",
				// property "7" → "42$7$" followed by the change date as dd-MM-yyyy HH:mm:ss.fff,
				// so two changes of one property in the same millisecond get the same key.
				if (Items.ContainsKey("bindkey"))
					return (string)Items["bindkey"];
				else return Items[ITEM_ENTITY_ID].ToString()+KEY_SEPERATOR+Items[ITEM_PROPERTY_ID].ToString()+KEY_SEPERATOR+ Convert.ToDateTime(Items[ITEM_CHANGE_DATE]).ToString("dd-MM-yyyy HH:mm:ss.fff");
			}
			set 
			{
				// Only "-1" becomes a bindkey. Any other value is written to EntityId alone, so
				// reading UniqueKey back gives the composed key, not the value that was set.
				if (value=="-1")
					Items["bindkey"] = value;

				else
				this.EntityId = value;
			}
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
		/// Property EntityId.
		/// </summary>

		[DatabaseField("entityId")]
		public string EntityId
		{
			// A direct cast is used here, so a non-string item throws, while the other string
			// properties use "as" and return null.
			get { return (string)Items[ITEM_ENTITY_ID]; }
			set{ Items[ITEM_ENTITY_ID]=value; }
		}

		/// <summary>
		/// Property EntityType.
		/// </summary>
		[DatabaseField("entityType")]
		public string EntityType 
		{
			get { return Items[ITEM_ENTITY_TYPE] as string; }
			set{ Items[ITEM_ENTITY_TYPE]=value; }
		}
		/// <summary>
		/// Property UserId.
		/// </summary>
		[DatabaseField("userId")]
		public string UserId 
		{
			get { return Items[ITEM_USER_ID] as string; }
			set{ Items[ITEM_USER_ID]=value; }
		}
		/// <summary>
		/// Property PropertyId.
		/// </summary>
		[DatabaseField("propertyId")]
		public string PropertyId 
		{
			get { return Items[ITEM_PROPERTY_ID] as string; }
			set{ Items[ITEM_PROPERTY_ID]=value; }
		}
		/// <summary>
		/// Property Value.
		/// </summary>
		[DatabaseField("value")]
		public string Value 
		{
			get { return Items[ITEM_VALUE] as string; }
			set{ Items[ITEM_VALUE]=value; }
		}
		/// <summary>
		/// Property ChangeDate.
		/// </summary>
		[DatabaseField("changeDate")]
		public DateTime ChangeDate 
		{
			// Unboxing a missing or null change date throws, and UniqueKey depends on this same
			// item.
			get { return (DateTime)Items[ITEM_CHANGE_DATE]; }
			set{ Items[ITEM_CHANGE_DATE]=value; }
		}
		/// <summary>
		/// Property PropertyLabel.
		/// </summary>
		[DatabaseField("propertyLabel")]
		public string PropertyLabel 
		{
			get { return Items[ITEM_PROPERTY_LABEL] as string; }
			set{ Items[ITEM_PROPERTY_LABEL]=value; }
		}

		/// <summary>
		/// These are the same three fields that UniqueKey joins when no bindkey is present.
		/// </summary>
		public override string[] KeyTags 
		{
			get {return new string[]{ITEM_ENTITY_ID,ITEM_PROPERTY_ID,ITEM_CHANGE_DATE};}
		}
		#endregion
	}
}
