/*
 * Records a display-message system event, keeping the message id and the Windows Forms buttons and
 * icon that go with it. The base constructor fixes the type as DisplayMessage. The parameterless
 * constructor fills in an empty id, an OK button and no icon.
 */
using PrireRel.CybeTor.Framework;
using System.Windows.Forms;

namespace PrireRel.CybeTor.UnitTest
{
    public class DisplayMessageSysEventRecord : SysEventRecord
    {
        private string _strMessageId;
        private System.Windows.Forms.MessageBoxButtons _msgBoxButtons;
        private System.Windows.Forms.MessageBoxIcon _msgBoxIcon;

        public DisplayMessageSysEventRecord() : this("", MessageBoxButtons.OK, MessageBoxIcon.None) { }

        public DisplayMessageSysEventRecord(string id, System.Windows.Forms.MessageBoxButtons buttons, System.Windows.Forms.MessageBoxIcon icon)
            : base(enumSysEventType.DisplayMessage)
        {
            // The values go through the property setters, which only store them.
            MessageId = id;
            MsgBoxButtons = buttons;
            MsgBoxIcon = icon;
        }

        public string MessageId
        {
            get { return _strMessageId; }
            set { _strMessageId = value; }
        }

        public System.Windows.Forms.MessageBoxButtons MsgBoxButtons
        {
            get { return _msgBoxButtons; }
            set { _msgBoxButtons = value; }
        }

        public System.Windows.Forms.MessageBoxIcon MsgBoxIcon
        {
            get { return _msgBoxIcon; }
            set { _msgBoxIcon = value; }
        }
    }
}
