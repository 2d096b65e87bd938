/*
 * Carries the selected MessageObjects from MessagesControl's Open event to handlers such as
 * MessagesUIP.Ctrl_Open.
 */
using System;
using System.Collections.Generic;

namespace PrireRel.CybeTor.NemSMS.UI.Messages
{
    public class OpenEventArgs : EventArgs
    {
        public IEnumerable<MessageObject> messages;

        public OpenEventArgs(IEnumerable<MessageObject> messages)
        {
            this.messages = messages;
        }
    }
}
