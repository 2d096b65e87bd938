/*
 * Holds two shared static slots, one for availability and one for activity clipboard data, both
 * null until set.
 */
namespace PrireRel.ObdeRa.Data
{
    using PrireRel.ObdeRa.Activity.DL;
    using PrireRel.General;
    using PrireRel.Calendar;
    using PrireRel.ObdeRa.Group.DL;

    public class Clipboards
	{
		public static AvailabilityClipboard availabilityClipboard;
		public static ActivityClipboard activityClipboard;
	}
}
