using System.Data;
using PrireRel.ObdeRa.Child.DL;

namespace PrireRel.ObdeRa.Print.DataSets
{
	/// <summary>
	/// Data repository for 'Daginstitution' og 'Skole' information
	/// </summary>
	public class RelationDataTable : DataTable
	{
		/// <summary>
		/// Default constructor adding columns
		/// </summary>
		public RelationDataTable() : base("relation")
		{
			// Column names are the field names the report binds to; the doubled L in LLastName
			// must be kept as is or the binding breaks.
			Columns.Add("Cpr", typeof(string));
			Columns.Add("FirstName", typeof(string));
			Columns.Add("LLastName", typeof(string));
			Columns.Add("schoolName", typeof(string));
			Columns.Add("institutionName", typeof(string));
		}

		/// <summary>
		/// Add relation information to data repository
		/// </summary>
		/// <param name="c">Which child to add relation information for</param>
		internal void AddReleation(ChildObject c)
		{
			// One row is added per call, so calling twice for the same child gives duplicate rows.
			DataRow dr = NewRow();
			dr["Cpr"] = c.Cpr;
			dr["FirstName"] = c.FirstName;
			dr["LLastName"] = c.LastName;
			// School and institution names come from FormatHelper rather than straight from the
			// child object.
			dr["schoolName"] = FormatHelper.GetSchoolName(c);
			dr["institutionName"] = FormatHelper.GetInstitutionName(c);
			Rows.Add(dr);
		}
	}
}
