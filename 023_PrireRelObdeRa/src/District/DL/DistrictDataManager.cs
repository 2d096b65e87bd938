using PrireRel.Data.Filters;


namespace PrireRel.ObdeRa.District.DL
{
	/// <summary>
	/// Summary description for DistrictDataManager.
	/// </summary>
	public class DistrictDataManager : PrireRel.General.ChairManager
	{
		public DistrictDataManager()
		{
		}

		/// <summary>
		/// Makes every row loaded by this manager a DistrictObject, so callers can cast the list
		/// items to it.
		/// </summary>
		protected override PrireRel.Data.DataObject GetNewDataObject()
		{
			return new DistrictObject();
		}

		
		/// <summary>
		/// Get the rows from the data-layer that should be displayed as resources
		/// in the calendar.
		/// </summary>
		public override PrireRel.Data.DataList GetCalendarResources()
		{
			return GetDataList(new SingleFieldFilter("isActive",true));
		}
	}
}
