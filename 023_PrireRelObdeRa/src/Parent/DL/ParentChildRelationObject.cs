using System;
using System.Collections;
using PrireRel.Data;

namespace PrireRel.ObdeRa.Parent.DL
{
	/// <summary>
	/// Holds data for a relation between a ObdeRa parent and a child.
	/// </summary>
	public class ParentChildRelationObject : DataObject
	{
		// Literals for object "XML Tags".

		internal const string XMLTAG_ENTITY						= "childParentRelation";

		// Literals for object contents.

		public const String ITEM_PARENTCHILDRELATION_TYPE		= "type";
		internal const String ITEM_PARENTCHILDRELATION_NOTE		= "note";
		internal const string ITEM_PARENTCHILDRELATION_PARENT_ID	= "parentId";
		public const string ITEM_PARENTCHILDRELATION_CHILD_ID	= "childId";
		public const string ITEM_PARENTCHILDRELATION_CUSTODY	= "custody";

		/// <summary>
		/// Constructs a new ParentChildRelationObject.
		/// </summary>
		public ParentChildRelationObject()
		{
		}


		#region Public constructors and properties

		/// <summary>
		/// Unique key as a single string.
		/// </summary>
		public override string UniqueKey
		{
			// The key joins the parent id and child id with "$$$", so parent 12 and child 34 give
			// "12$$$34".
			get
			{
				return Items[ITEM_PARENTCHILDRELATION_PARENT_ID].ToString() +
					"$$$" +
					 Items[ITEM_PARENTCHILDRELATION_CHILD_ID].ToString();
			}
			// This is the inverse of the getter. The parts are stored as ints, as the int getters
			// below expect. A value without
			// "$$$" throws when index 1 is read.
			set
			{
				Items[ITEM_PARENTCHILDRELATION_PARENT_ID] =
					int.Parse((string)value.Split(new string[] { "$$$" }, StringSplitOptions.None).GetValue(0));
				Items[ITEM_PARENTCHILDRELATION_CHILD_ID] =
					int.Parse((string)value.Split(new string[] { "$$$" }, StringSplitOptions.None).GetValue(1));
			}

		}
		#endregion
		#region Implementation of abstract methods from DataObject

		/// <summary>
		/// Returns the XML tag for this parent relation.
		/// </summary>
		public override string EntityTag() 
		{ 
			return XMLTAG_ENTITY; 
		}

		#endregion

		[DatabaseField("type")]
		public ParentType ParentType
		{
			// The cast throws if the item is null or of another type, so Items must always hold a
			// ParentType here.
			get { return (ParentType)Items[ITEM_PARENTCHILDRELATION_TYPE]; }
			set { Items[ITEM_PARENTCHILDRELATION_TYPE] = value; }
		}

		[DatabaseField("note")]
		public string Note
		{
			get { return (string)Items[ITEM_PARENTCHILDRELATION_NOTE]; }
			set { Items[ITEM_PARENTCHILDRELATION_NOTE] = value; }
		}

		[DatabaseField("parentId")]
		public int ParentId
		{
			// This is an unboxing cast, so the item must be a boxed int. A string
			// throws here.
			get { return (int)Items[ITEM_PARENTCHILDRELATION_PARENT_ID]; }
			set
			{
				Items[ITEM_PARENTCHILDRELATION_PARENT_ID] = value;
			}
		}

		[DatabaseField("childId")]
		public int ChildId
		{
			get { return (int)Items[ITEM_PARENTCHILDRELATION_CHILD_ID]; }
			set
			{
				Items[ITEM_PARENTCHILDRELATION_CHILD_ID] = value;
			}
		}

		public override string[] KeyTags
		{
			get
			{
				// The order of the key tags matches the UniqueKey order: the parent id first, then
				// the child id.
				ArrayList al = new ArrayList() { ITEM_PARENTCHILDRELATION_PARENT_ID, ITEM_PARENTCHILDRELATION_CHILD_ID };
				return (string[])al.ToArray(typeof(string));
			}
		}

		[DatabaseField("custody")]
		public bool? Custody
		{
			// Null means custody is unknown, which is kept apart from false.
			get { return (bool?)Items[ITEM_PARENTCHILDRELATION_CUSTODY]; }
			set { Items[ITEM_PARENTCHILDRELATION_CUSTODY] = value; }
		}
	}
}
