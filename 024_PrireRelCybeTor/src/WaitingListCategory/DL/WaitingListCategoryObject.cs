/*
 * Waiting-list category record that holds the id, name, department id and maximum number of
 * entries in the inherited Items collection. Each value is wrapped by a typed property tagged as a
 * database field, and the category id is both the only key tag and the unique key.
 */
using System;
using PrireRel.Data;

namespace PrireRel.CybeTor.WaitingListCategory.DL
{
	/// <summary>
	/// Summary description for WaitingListCategoryObject.
	/// </summary>
	public class WaitingListCategoryObject : PrireRel.Data.DataObject
	{
		public const string ITEM_WAITING_LIST_CATEGORY_ID = "waitingListCategoryId";
		public const string ITEM_NAME = "name";
		public const string ITEM_DEPARTMENT_ID = "departmentId";
		public const string ITEM_MAXAMOUNTOFENTRIES = "maxAmountOfEntries";

		override public string UniqueKey
		{
			// The key is the stored category id converted to text.
			get { return Items[ITEM_WAITING_LIST_CATEGORY_ID].ToString(); }
			set { Items[ITEM_WAITING_LIST_CATEGORY_ID] = value; }
		}

		override public string EntityTag()
		{
			return "waitingListCategory";
		}

		override public string[] KeyTags
		{
			get
			{
				// A new one-element array is built on each read, so changing the returned array
				// leaves later reads unaffected.
				string[] keyTagArray =
					{
						ITEM_WAITING_LIST_CATEGORY_ID
					};

				return keyTagArray;
			}
		}

		[DataObject.DatabaseFieldAttribute(ITEM_NAME)]
		public String Name
		{
			get { return (String)Items[ITEM_NAME]; }
			set { Items[ITEM_NAME] = value; }
		}
		[DataObject.DatabaseFieldAttribute(ITEM_WAITING_LIST_CATEGORY_ID)]
		public Int32 WaitingListCategoryId
		{
			get { return (Int32)Items[ITEM_WAITING_LIST_CATEGORY_ID]; }
			set { Items[ITEM_WAITING_LIST_CATEGORY_ID] = value; }
		}
		[DataObject.DatabaseFieldAttribute(ITEM_DEPARTMENT_ID)]
		public Int32 DepartmentId
		{
			get { return (Int32)Items[ITEM_DEPARTMENT_ID]; }
			set { Items[ITEM_DEPARTMENT_ID] = value; }
		}
		[DataObject.DatabaseFieldAttribute(ITEM_MAXAMOUNTOFENTRIES)]
		public Int32 MaxAmountOfEntries
		{
			// Like the other Int32 properties, this getter unboxes the stored entry, which must
			// hold an Int32.
			get { return (Int32)Items[ITEM_MAXAMOUNTOFENTRIES]; }
			set { Items[ITEM_MAXAMOUNTOFENTRIES] = value; }
		}

    }//end class
} //end namespace PrireRel.CybeTor.WaitingListCategory.DL
