/*
 * Event data carrying one message pickup id, set only by the constructor.
 */
namespace PrireRel.ObdeRa.DocumentStore.UI
{
    using System;

    public class ReplyToDKALIncomingEventArgs : EventArgs
    {
        public ReplyToDKALIncomingEventArgs(string messagePickupId)
        {
            this.MessagePickupId = messagePickupId;
        }

        public string MessagePickupId { get; private set; }
    }
}
