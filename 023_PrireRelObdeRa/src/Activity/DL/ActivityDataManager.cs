using PrireRel.Data;
using PrireRel.General;

namespace PrireRel.ObdeRa.Activity.DL
{
    /// <summary>
    /// The booking manager for activities: it reads and writes ActivityObject.
    /// </summary>
    public class ActivityDataManager : BookingManager
    {
        public ActivityDataManager() : base()
        {
        }

        protected override DataObject GetNewDataObject()
        {
            return new ActivityObject();
        }
    }
}
