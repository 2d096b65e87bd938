/*
 * Event data for MessagesControl.FilterChanged, carrying whether activity notifications should be
 * shown after the checkbox or menu toggle.
 */
using System;

namespace PrireRel.CybeTor.NemSMS.UI.Messages
{
    public class FilterChangedEventArgs : EventArgs
    {
        public bool ShowActivityNotifications { get; set; }

        public FilterChangedEventArgs(bool showActivityNotifications)
        {
            ShowActivityNotifications = showActivityNotifications;
        }
    }
}
