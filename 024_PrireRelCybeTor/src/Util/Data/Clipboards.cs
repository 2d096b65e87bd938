/*
 * Holds one application-wide booking clipboard and one availability clipboard as static fields,
 * null until assigned.
 */
using PrireRel.General;
using PrireRel.Calendar;

namespace PrireRel.CybeTor.Util.Data
{
	public class Clipboards
	{
		#region Attributes
		public static BookingClipboard bookingClipboard;
		public static AvailabilityClipboard availabilityClipboard;
		#endregion
	}
}
