/*
 * Two filters select parents by their child relations: SetCriteriaValues writes the child id, and
 * for the second filter also the parent type, into a criteria object, and IsIncluded tests a
 * loaded parent against the same values.
 */
using System;
using PrireRel.Data;
using PrireRel.Data.Filters;

namespace PrireRel.ObdeRa.Parent.DL
{
	public class ParentChildRelationsFilter : DataFilter
	{
		private Int32 _childId;

		public ParentChildRelationsFilter(Int32 childId)
			: base()
		{
			_childId = childId;
		}

		public override void SetCriteriaValues(ref DataObject criteria) 
		{
			criteria.SetItem("childId", _childId);
		}

		public override bool IsIncluded(DataObject dataobj) 
		{
			// Returns true on the first relation whose child id matches, so a parent with no
			// relations is excluded.
			foreach (ParentChildRelationObject rel in ((ParentObject)dataobj).Children)
			{
				if (rel.ChildId.Equals(_childId))  
				{
					return true;
				}
			}

			return false;
		}
	}

	public class ParentChildRelationsWithTypeFilter : DataFilter
	{
		private ParentType _type;
		private Int32 _childId;

		public ParentChildRelationsWithTypeFilter(ParentType type, Int32 childId)
			: base()
		{
			_type = type;
			_childId = childId;
		}

		public override void SetCriteriaValues(ref DataObject criteria)
		{
			criteria.SetItem("type", _type);
			criteria.SetItem("childId", _childId);
		}

		public override bool IsIncluded(DataObject dataobj)
		{
			foreach (ParentChildRelationObject rel in ((ParentObject)dataobj).Children)
			{
				// Type and child id must match on the same relation, not on two different ones.
				if (rel.ParentType.Equals(_type))
				{
					if (rel.ChildId.Equals(_childId))
					{
						return true;
					}
				}
			}

			return false;
		}
	}
}
