/*
 * Event argument types that each carry a sequence of BookingNotificationObject items, one for an
 * open request and one for a delete request. Each constructor stores the sequence as given in a
 * public field.
 */
using System;
using System.Collections.Generic;
using PrireRel.General;

namespace PrireRel.ObdeRa.Activity.UI.NotificationList
{
    public class OpenEventArgs : EventArgs
    {
        public IEnumerable<BookingNotificationObject> bookingNotificationObjects;

        public OpenEventArgs(IEnumerable<BookingNotificationObject> bookingNotificationObjects)
        {
            this.bookingNotificationObjects = bookingNotificationObjects;
        }
    }

    public class DeleteEventArgs : EventArgs
    {
        public IEnumerable<BookingNotificationObject> bookingNotificationObjects;

        public DeleteEventArgs(IEnumerable<BookingNotificationObject> bookingNotificationObjects)
        {
            this.bookingNotificationObjects = bookingNotificationObjects;
        }
    }
}
