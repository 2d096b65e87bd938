using System.Collections;
using System.Collections.Generic;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Group.DL;
using PrireRel.ObdeRa.Institution.DL;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa.Relation.DL
{
	/// <summary>
	/// Looks up a child's parents (through the parents' child relations, with their type) and the
	/// children of a class, group or institution (through the entity relations whose master is the
	/// class, group or institution and whose slave is the child).
	/// </summary>
	public static class RelationHelper
	{
		/// <summary>
		/// All parents related to the child, of any type.
		/// </summary>
		public static ArrayList Relations(int childId)
		{
			return DataManagerFactory.parentDataManager.GetDataList(new ParentChildRelationsFilter(childId)).ToArrayList();
		}

		public static List<ParentObject> Mothers(this int childId)
		{
			return parentsOfType(ParentType.Mother, childId);
		}

		public static List<ParentObject> Fathers(this int childId)
		{
			return parentsOfType(ParentType.Father, childId);
		}

		/// <summary>
		/// The first mother related to the child, or null.
		/// </summary>
		public static ParentObject Mother(int childId)
		{
			List<ParentObject> mothers = Mothers(childId);
			return mothers.Count > 0 ? mothers[0] : null;
		}

		/// <summary>
		/// The first father related to the child, or null.
		/// </summary>
		public static ParentObject Father(int childId)
		{
			List<ParentObject> fathers = Fathers(childId);
			return fathers.Count > 0 ? fathers[0] : null;
		}

		/// <summary>
		/// The mother's full name, or "" when the child has no mother.
		/// </summary>
		public static string MothersName(int childId)
		{
			ParentObject mother = Mother(childId);
			return mother == null ? "" : mother.PersonFullName;
		}

		public static string FathersName(int childId)
		{
			ParentObject father = Father(childId);
			return father == null ? "" : father.PersonFullName;
		}

		public static bool IsMotherToChild(ParentObject parent, ChildObject child)
		{
			return ResolveParentType(child.ChildId, parent.EntityId) == ParentType.Mother;
		}

		public static bool IsFatherToChild(ParentObject parent, ChildObject child)
		{
			return ResolveParentType(child.ChildId, parent.EntityId) == ParentType.Father;
		}

		/// <summary>
		/// The type of the parent's relation to the child, or null when the parent is not related
		/// to the child.
		/// </summary>
		public static ParentType? ResolveParentType(int childId, int parentId)
		{
			ParentObject parent = DataManagerFactory.parentDataManager.GetObjectByID(parentId.ToString()) as ParentObject;
			if (parent == null || parent.Children == null)
				return null;
			foreach (ParentChildRelationObject relation in parent.Children)
			{
				if (relation.ChildId == childId)
					return relation.ParentType;
			}
			return null;
		}

		public static List<ChildObject> GetChildrenFromClass(ClassObject classObject)
		{
			return childrenOf(EntityType.Class, classObject.ClassId);
		}

		public static List<ChildObject> GetChildrenFromGroup(GroupObject groupObject)
		{
			return childrenOf(EntityType.Group, groupObject.GroupId);
		}

		public static List<ChildObject> GetChildrenFromInstitution(InstitutionObject institutionObject)
		{
			return childrenOf(EntityType.Institution, institutionObject.InstitutionId);
		}

		public static List<int> GetChildIdsFromClassId(int classId)
		{
			return childIdsOf(EntityType.Class, classId);
		}

		private static List<ParentObject> parentsOfType(ParentType type, int childId)
		{
			List<ParentObject> parents = new List<ParentObject>();
			foreach (ParentObject parent in DataManagerFactory.parentDataManager.GetDataList(new ParentChildRelationsWithTypeFilter(type, childId)))
				parents.Add(parent);
			return parents;
		}

		private static List<int> childIdsOf(EntityType masterType, int masterId)
		{
			DataFilterList filters = new DataFilterList();
			filters.Add(new SingleFieldFilter(EntityRelationObject.ITEM_MASTER_ID, masterId));
			filters.Add(new SingleFieldFilter(EntityRelationObject.ITEM_MASTER_TYPE, masterType));
			filters.Add(new SingleFieldFilter(EntityRelationObject.ITEM_SLAVE_TYPE, EntityType.Child));
			List<int> childIds = new List<int>();
			foreach (EntityRelationObject relation in DataManagerFactory.entityRelationDataManager.GetDataList(filters))
				childIds.Add(relation.SlaveId);
			return childIds;
		}

		/// <summary>
		/// The related children that still exist; relations to removed children are passed over.
		/// </summary>
		private static List<ChildObject> childrenOf(EntityType masterType, int masterId)
		{
			List<ChildObject> children = new List<ChildObject>();
			foreach (int childId in childIdsOf(masterType, masterId))
			{
				ChildObject child = DataManagerFactory.childDataManager.GetObjectByID(childId.ToString()) as ChildObject;
				if (child != null)
					children.Add(child);
			}
			return children;
		}
	}
}
