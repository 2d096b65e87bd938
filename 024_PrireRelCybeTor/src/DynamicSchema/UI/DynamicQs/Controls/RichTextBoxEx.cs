/*
 * Extends AdvancedRichTextBox with line queries made through Win32 edit-control messages, and
 * makes the control grow to fit its content. When the rich edit control reports a new content
 * size, OnContentsResized sets the control's height to it. It then raises events before, during
 * and after the change, and each event carries the new size and the caret's screen position.
 * SizeRect keeps the last content rectangle, but it is updated only while SizeChange has
 * listeners.
 */
using System;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.RichText;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{


	public class RichTextBoxEx : AdvancedRichTextBox
	{
		public const int EM_GETLINECOUNT = 0xba;
		private const int EM_LINEINDEX = 0xbb;
		private const int EM_LINELENGTH = 0xc1;
		private Rectangle _sizeRect;
		

		public RichTextBoxEx()
			: base()
		{
			AutoSize = true;
		}

		public int LineCount
		{
			get
			{
				// The message goes straight to DefWndProc and skips this class's own message
				// handling; reading Handle creates the window if it does not exist yet.
				Message m = Message.Create(Handle, EM_GETLINECOUNT, IntPtr.Zero, IntPtr.Zero);
				DefWndProc(ref m);
				return m.Result.ToInt32();
			}
		}

		public int LineIndex(int Index)
		{
			// Returns the character index of the first character on line Index; under the
			// edit-control convention, -1 means the line that holds the caret.
			Message m = Message.Create(Handle, EM_LINEINDEX, (IntPtr)Index, IntPtr.Zero);
			DefWndProc(ref m);
			return m.Result.ToInt32();
		}

		public int LineLength(int Index)
		{
			// The argument is a character index, not a line number: the result is the length of
			// the line that contains that character.
			Message m = Message.Create(Handle, EM_LINELENGTH, (IntPtr)Index, IntPtr.Zero);
			DefWndProc(ref m);
			return m.Result.ToInt32();
		}

        
        /// <summary>
        /// Last content rectangle seen; it starts empty, so the first non-empty report counts as a
        /// change.
        /// </summary>
        private Rectangle rcClient = Rectangle.Empty;

        protected override void OnContentsResized(ContentsResizedEventArgs e)
        {
            base.OnContentsResized(e);

            // Acts only when the width or height actually changed, so repeated reports of the same
            // size raise no events.
            if (rcClient.Height != e.NewRectangle.Height ||
                rcClient.Width != e.NewRectangle.Width)
            {
                // Update the client rectangle
                rcClient = e.NewRectangle;

                // Send notification to registered external event handlers
                this.OnBeforeSizeChange(e.NewRectangle.Height, e.NewRectangle.Width);

                // now change the size of the control and the form
                Height = e.NewRectangle.Height;

                // if somebody's listening tell them about it
                if (SizeChange != null)
                {
                    SizeRect = e.NewRectangle;
                    OnSizeChange(e.NewRectangle.Height, e.NewRectangle.Width);
                    
                }
                // Send notification to registered external event handlers
                this.OnAfterSizeChange(e.NewRectangle.Height, e.NewRectangle.Width);

            }
        }

        /// <summary>
        /// GetCaretPos gives the caret in this window's client coordinates, which are then
        /// converted to screen coordinates. Its return value is not checked, so if the call fails
        /// the point stays at 0,0 and the control's own top-left corner on screen is returned.
        /// </summary>
        private Point getcursorPos()
        {
            
            POINTAPI cursorPos = new POINTAPI();
            GetCaretPos(ref cursorPos);
            Point cursorPt = new Point(cursorPos.x, cursorPos.y);
            return this.PointToScreen(cursorPt);
            
        }

        public Rectangle SizeRect
        {
            get { return _sizeRect; }
            set { _sizeRect = value; }
        }

        public event SizeChangeEventHandler SizeChange;

        protected void OnSizeChange(int newHeight, int newWidth)
        {
            if (SizeChange != null)
            {
                SizeChangeEventArgs arg = new SizeChangeEventArgs();
                arg.NewHeight= newHeight;
                arg.NewWidth = newWidth;
                arg.CursorPos = getcursorPos();
                arg.Sender = this;

                SizeChange(this, arg);
            }

        }

        public event SizeChangeEventHandler BeforeSizeChange;

        protected void OnBeforeSizeChange(int newHeight, int newWidth)
        {
            if (BeforeSizeChange != null)
            {
                SizeChangeEventArgs arg = new SizeChangeEventArgs();
                arg.NewHeight = newHeight;
                arg.NewWidth = newWidth;
                arg.CursorPos = getcursorPos();
                arg.Sender = this;

                BeforeSizeChange(this, arg);
            }

        }

        public event SizeChangeEventHandler AfterSizeChange;

        protected void OnAfterSizeChange(int newHeight, int newWidth)
        {
            if (AfterSizeChange != null)
            {
                SizeChangeEventArgs arg = new SizeChangeEventArgs();
                arg.NewHeight = newHeight;
                arg.NewWidth = newWidth;
                arg.CursorPos = getcursorPos();
                arg.Sender = this;

                AfterSizeChange(this, arg);
            }

        }

        /// <summary>
        /// Matches the Win32 POINT layout of two 32-bit ints, which GetCaretPos fills by reference.
        /// </summary>
        private struct POINTAPI 
        {
            public int x;
            public int y;
        }


        [DllImport("user32.dll", CharSet = CharSet.Auto,
        SetLastError = true)]

        private static extern bool GetCaretPos(ref POINTAPI lpPoint);


    }
}
