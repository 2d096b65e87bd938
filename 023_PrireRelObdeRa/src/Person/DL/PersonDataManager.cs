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
	}
}
