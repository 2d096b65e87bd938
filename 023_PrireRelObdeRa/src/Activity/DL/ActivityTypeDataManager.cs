using PrireRel.Data;
using PrireRel.General;

namespace PrireRel.ObdeRa.Activity.DL
{
    /// <summary>
    /// The booking type manager for activity types: it reads and writes ActivityTypeObject.
    /// </summary>
    public class ActivityTypeDataManager : BookingTypeManager
    {
        public ActivityTypeDataManager() : base()
        {
        }

        protected override DataObject GetNewDataObject()
        {
            return new ActivityTypeObject();
        }
    }
}
