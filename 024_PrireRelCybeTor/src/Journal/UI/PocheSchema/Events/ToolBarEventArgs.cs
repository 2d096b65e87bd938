/*
 * Carries only a toolbar event type. The constructor leaves it at the enum's default value until a
 * caller sets EventType.
 */
using System;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Events
{
    public class ToolBarEventArgs : EventArgs
    {
        ToolBarEventType _eventType;

        // Constructor ------------------------------------------------------
        public ToolBarEventArgs()
        {
        }
     
        // EventType
        // What type of event are we. 
        public ToolBarEventType EventType
        {
            get { return _eventType ; }
            set { _eventType = value; }
        }
    }
}
