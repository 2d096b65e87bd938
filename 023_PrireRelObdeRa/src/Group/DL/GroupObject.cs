/*
 * Holds one group record as values in the inherited Items collection, with typed properties that
 * read and write entries under the ITEM_ string constants. GroupId is the unique key, the only key
 * tag and the IEntity id, so all three move together. Each DataField attribute uses the same name
 * as its constant, which ties the property to its field.
 */
using System;
using System.Collections;
using PrireRel.Data;
using DataFieldAttribute=PrireRel.Data.DataObject.DatabaseFieldAttribute;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.Interfaces;

namespace PrireRel.ObdeRa.Group.DL
{
	public class GroupObject : DataObject, IEntity
	{
		public const string ITEM_HEALTHCARE_PERSON_3 = "healthcarePerson3";
		public const string ITEM_HEALTHCARE_PERSON_2 = "healthcarePerson2";
		public const string ITEM_HEALTHCARE_PERSON_1 = "healthcarePerson1";
		public const string ITEM_STATUS_DATE = "statusDate";
		public const string ITEM_STATUS = "status";
		public const string ITEM_GROUP_TYPE = "groupType";
		public const string ITEM_EDITED_SINCE_CREATION = "editedSinceCreation";
		public const string ITEM_NAME = "name";
		public const string ITEM_GROUP_ID = "groupId";
		public const string ITEM_IDENTIFIER = "identifier";
		
		public GroupObject() {}
		
		/// <summary>
		/// Always returns an empty array, a new one on each call; nothing is read from Items.
		/// </summary>
		public ChildObject[] Children
		{
			get
			{
				return new ChildObject[]{};
			}
		}
		
		public override string UniqueKey
		{
			get
			{
				// Returns GroupId as text, so the key sorts and compares as a string rather than a
				// number; the setter parses the string back to an int before storing it under the
				// same field that GroupId casts to int.
				return Items[ITEM_GROUP_ID].ToString();
			}
			set
			{
				// int.Parse throws FormatException on text that is not an integer and
				// OverflowException past the int range; for example "42" stores the boxed int 42.
				Items[ITEM_GROUP_ID] = int.Parse(value);
			}
		}
		
		public override string EntityTag()
		{
			return "group";
		}
		
		#region Methods 'public'
		
		#region Datafields
		
		[DataField("groupId")]
		public int GroupId
		{
			// An unboxing cast, so it throws if the field has not been set yet.
			get{ return (int)Items[ITEM_GROUP_ID]; }
			set{ Items[ITEM_GROUP_ID] = value; }
		}

		[DataField("identifier")]
		public string Identifier
		{
			get{ return (string)Items[ITEM_IDENTIFIER]; }
			set{ Items[ITEM_IDENTIFIER] = value; }
		}

		[DataField("name")]
		public string Name
		{
			get{ return (string)Items[ITEM_NAME]; }
			set{ Items[ITEM_NAME] = value; }
		}

		[DataField("groupType")]
		public int GroupType
		{
			// Like GroupId, the int and DateTime casts here throw when the field is unset. The
			// int? and bool? properties below return null instead, and the string ones return
			// null.
			get{ return (int)Items[ITEM_GROUP_TYPE]; }
			set{ Items[ITEM_GROUP_TYPE] = value; }
		}

		[DataField("status")]
		public int Status
		{
			get{ return (int)Items[ITEM_STATUS]; }
			set{ Items[ITEM_STATUS] = value; }
		}

		[DataField("statusDate")]
		public DateTime StatusDate
		{
			get{ return (DateTime)Items[ITEM_STATUS_DATE]; }
			set{ Items[ITEM_STATUS_DATE] = value; }
		}

		[DataField("healthcarePerson1")]
		public int? HealthcarePerson1
		{
			get{ return (int?)Items[ITEM_HEALTHCARE_PERSON_1]; }
			set{ Items[ITEM_HEALTHCARE_PERSON_1] = value; }
		}

		[DataField("healthcarePerson2")]
		public int? HealthcarePerson2
		{
			get{ return (int?)Items[ITEM_HEALTHCARE_PERSON_2]; }
			set{ Items[ITEM_HEALTHCARE_PERSON_2] = value; }
		}

		[DataField("editedSinceCreation")]
		public bool? EditedSinceCreation
		{
			get{ return (bool?)Items[ITEM_EDITED_SINCE_CREATION]; }
			set{ Items[ITEM_EDITED_SINCE_CREATION] = value; }
		}

		[DataField("healthcarePerson3")]
		public int? HealthcarePerson3
		{
			get{ return (int?)Items[ITEM_HEALTHCARE_PERSON_3]; }
			set{ Items[ITEM_HEALTHCARE_PERSON_3] = value; }
		}
		
		#endregion
		
		#endregion

		public override string[] KeyTags
		{
			// Builds a one-element string array holding "groupId", copied through an ArrayList on
			// each call.
			get { return (string[])new ArrayList() { ITEM_GROUP_ID }.ToArray(typeof(string)); }
		}
		

		#region IEntity implementation
		/// <summary>
		/// Reads GroupId, so it throws in the same way when no id has been set.
		/// </summary>
		public int EntityId {
			get {
				return GroupId;
			}
		}
		
		public EntityType EntityType {
			get {
				return EntityType.Group;
			}
		}
		#endregion
	}
}
