using System.Reflection;
using log4net;

using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Data.ServerInterface;
using static PrireRel.Data.Statics;
using PrireRel.General;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Person.DL
{
	public class PersonDataManager : DentistManager
	{
		private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		protected override DataObject GetNewDataObject()
		{
			return new PersonObject();
		}

		protected override DataObject GetNewCriteriaDataObject()
		{
			return new DentistCriteria();
		}

		/// <summary>
		/// Calendar resources are all persons flagged active; inactive persons are never offered.
		/// </summary>
		public override DataList GetCalendarResources()
		{
			return GetDataList(new SingleFieldFilter("isActive", true));
		}

		/// <summary>
		/// Saves a clinic's changed person list: the server keeps one relation per clinic, so the
		/// stored relation of the holder's clinic is removed and the holder created in its place.
		/// </summary>
		public void SaveDentistClinicRelations(DentistClinicRelationHolder holder)
		{
			DentistClinicRelationHolder stored;
			if (FindDentistClinicRelationsAsDictionary().TryGetValue(holder.ClinicId, out stored))
				RemoveDentistClinicRelation(stored);
			CreateDentistClinicRelation(holder);
		}
	}
}
