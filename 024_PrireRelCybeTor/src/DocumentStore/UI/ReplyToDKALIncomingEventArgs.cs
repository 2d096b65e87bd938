using System;

namespace PrireRel.CybeTor.DocumentStore.UI
{
    /// <summary>
    /// Event arguments for replying to an incoming DKAL message.
    /// </summary>
    public class ReplyToDKALIncomingEventArgs : EventArgs
    {
        /// <summary>
        /// Gets the message pickup ID.
        /// </summary>
        public string MessagePickupId { get; private set; }

        /// <summary>
        /// Default constructor.
        /// </summary>
        /// <param name="messagePickupId">
        /// The message pickup ID.
        /// </param>
        public ReplyToDKALIncomingEventArgs(string messagePickupId)
        {
            // The id is stored as given and may be empty when the sending menu item carried no
            // tag.
            MessagePickupId = messagePickupId;
        }
    }
}
