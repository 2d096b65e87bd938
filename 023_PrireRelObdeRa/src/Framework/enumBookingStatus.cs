namespace PrireRel.ObdeRa.Framework
{
	/// <summary>
	/// Booking status of an activity: the values of the "bookingStatus" keyword list, whose codes
	/// the server keeps. No member is named in code; the search converts a selected code through it.
	/// </summary>
	public enum enumBookingStatus
	{
	}
}
