/*
 * Carries data for the text box's size-change events: proposed height and width, caret position in
 * the control's coordinates, and the raising control.
 */
using System;
using System.Drawing;
using System.Windows.Forms;


namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
    /// <summary>
    /// The event used to provide information to the SizeChange event
    /// in the DynamicTextbox
    /// </summary>
    public class SizeChangeEventArgs : EventArgs
    {
        private int _newHeight;
        private int _newWidth;
        private Point _cursorPos;
        private Object _sender;

        public SizeChangeEventArgs() : base()
        {
            // CursorPos stays empty until the raiser fills it.
            _cursorPos = Point.Empty;
        }


        #region Property Accessors

        public int NewHeight
        {
            get { return _newHeight; }
            set { _newHeight = value; }
        }

        /// <summary>
        /// The dynamic text box never sets this, so its handlers see 0.
        /// </summary>
        public int NewWidth
        {
            get { return _newWidth; }
            set { _newWidth = value; }
        }

        public Point CursorPos
        {
            get { return _cursorPos; }
            set { _cursorPos = value; }
        }

        public Object Sender
        {
            get { return _sender; }
            set { _sender = value; }
        }

        #endregion
    }
}
