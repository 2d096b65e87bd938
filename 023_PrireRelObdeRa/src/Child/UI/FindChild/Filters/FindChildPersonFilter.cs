/*
 * Includes a child when any of four person fields equals the given id, and passes that id on as a
 * criterion value.
 */
using PrireRel.Data.Filters;
using PrireRel.Data;
using PrireRel.ObdeRa.Child.DL;

namespace PrireRel.ObdeRa.Child.UI.FindChild.Filters
{
	public class FindChildPersonFilter : DataFilter
	{
		//--------------------------------------------------------------
		private int id;

		//--------------------------------------------------------------
		public FindChildPersonFilter(int id)
		{
			this.id = id;
		}

		//--------------------------------------------------------------
		public override void SetCriteriaValues(ref DataObject DataObj)
		{
			// The id is set under one "multiPerson" item, not one item per field.
			DataObj.SetItem("multiPerson", id);
		}

		//--------------------------------------------------------------
		public override bool IsIncluded(DataObject DataObj)
		{
			// Throws if the object is not a ChildObject.
			ChildObject child = (ChildObject)DataObj;

			// Null fields are skipped, and the first match returns true, so id 7 as Doctor is
			// enough.
			if (child.HealthcarePerson != null)
			{
				if (child.HealthcarePerson == id)
				{
					return true;
				}
			}
			if (child.Doctor != null)
			{
				if (child.Doctor == id)
				{
					return true;
				}
			}
			if (child.Physiotherapist != null)
			{
				if (child.Physiotherapist == id)
				{
					return true;
				}
			}
			if (child.SecondaryHealthcarePerson != null)
			{
				if (child.SecondaryHealthcarePerson == id)
				{
					return true;
				}
			}

			// Reached only when no field holds the id.
			return false;
		}

	}	// end FindChildPersonFilter
}
