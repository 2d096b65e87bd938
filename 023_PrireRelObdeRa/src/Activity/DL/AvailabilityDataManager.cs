/*
 * Data manager for availability entries that supplies the local availability and
 * availability-criteria objects through the base manager's factory hooks, so the records it
 * creates use those types.
 */
using PrireRel;
using PrireRel.Data;
using PrireRel.General;
using PrireRel.Calendar;

namespace PrireRel.ObdeRa.Activity.DL
{
    /// <summary>
	/// Summary description for AvailabilityDataManager.
	/// </summary>
	public class AvailabilityDataManager : AvailabilityManager
	{
	    public AvailabilityDataManager() : base()
		{
		}
        protected override DataObject GetNewDataObject()
        {
            return new AvailabilityObject();
        }
        protected override DataObject GetNewCriteriaDataObject()
        {
            return new AvailabilityCriteriaObject();
        }

    }
}
