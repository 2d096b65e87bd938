using PrireRel.General;

namespace PrireRel.ObdeRa.Activity.DL
{
    /// <summary>
    /// An activity of the child-health client: a booking of a child, parent, group, class or
    /// institution, with the fields the activity windows read on top of the booking's.
    /// </summary>
    public class ActivityObject : BookingObject
    {
        public ActivityObject() : base()
        {
        }
    }
}
