using System.Data;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Group.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Relation.DL;

namespace PrireRel.ObdeRa.Print.DataSets
{
	/// <summary>
	/// The groups a parent takes part in, one row per group, for the parent journal report.
	/// </summary>
	public class GroupDataTable : DataTable
	{
		public GroupDataTable() : base("group")
		{
			Columns.Add("Identifier", typeof(string));
			Columns.Add("Name", typeof(string));
		}

		/// <summary>
		/// Adds one row per group relation that has the parent as its slave.
		/// </summary>
		internal void AddGroups(ParentObject parentObject)
		{
			DataFilterList filter = new DataFilterList();
			filter.Add(new SingleFieldFilter("slaveId", parentObject.Id));
			filter.Add(new SingleFieldFilter("slaveType", EntityType.Parent));
			filter.Add(new SingleFieldFilter("masterType", EntityType.Group));
			foreach (EntityRelationObject rel in DataManagerFactory.entityRelationDataManager.GetDataList(filter))
			{
				GroupObject group = (GroupObject)DataManagerFactory.groupDataManager.GetObjectByID(rel.MasterId.ToString());
				if (group == null)
					continue;
				DataRow dr = NewRow();
				dr["Identifier"] = group.Identifier;
				dr["Name"] = group.Name;
				Rows.Add(dr);
			}
		}
	}
}
