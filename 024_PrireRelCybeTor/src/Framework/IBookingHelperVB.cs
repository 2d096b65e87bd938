/*
 * Sends booking notifications for one BookingObject or, through an overload, for a sequence of
 * them.
 */
using System.Collections.Generic;

using PrireRel.CybeTor.Booking.DL;

namespace PrireRel.CybeTor.Framework
{
	public interface IBookingHelperVB
	{
		void SendNotifications(BookingObject booking);

		void SendNotifications(IEnumerable<BookingObject> booking);
	}
}
