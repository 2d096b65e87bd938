using PrireRel.General;

namespace PrireRel.ObdeRa.Activity.DL
{
    /// <summary>
    /// An activity type: the booking type of the child-health client.
    /// </summary>
    public class ActivityTypeObject : BookingTypeObject
    {
        public ActivityTypeObject() : base()
        {
        }
    }
}
