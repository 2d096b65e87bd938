using PrireRel.General;

namespace PrireRel.ObdeRa.Activity.DL
{
    /// <summary>
    /// Cut, copy and paste of activities in the calendar; pasting works as for bookings.
    /// </summary>
    public class ActivityClipboard : BookingClipboard
    {
        public ActivityClipboard(ActivityDataManager DM) : base(DM)
        {
        }
    }
}
