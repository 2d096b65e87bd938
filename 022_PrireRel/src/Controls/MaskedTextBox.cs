#region Using directives

using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Drawing=System.Drawing;

#endregion

namespace PrireRel.Controls
{
	[ToolboxItem(true), DesignTimeVisible(true)]
	public class MaskedTextBox : System.Windows.Forms.MaskedTextBox
	{
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        private Font internalBaseFont;
        [DllImport("user32.dll")]
        private static extern IntPtr SendMessage(IntPtr window, int message, int wparam, int lparam);

        private const int WM_VSCROLL = 277;
        private const int SB_BOTTOM = 7;

        /// <summary>
        /// Scroll to the bottom of the text box.
        /// </summary>
        public void ScrollToBottom()
        {
            // Reading Handle creates the window if it does not exist yet. SB_BOTTOM moves the
            // scroll position to the end of the text.
            SendMessage(this.Handle, WM_VSCROLL, SB_BOTTOM, 0);
        }

		/// <summary>
		/// Default constructor.
		/// </summary>
		public MaskedTextBox()
		{
            // Setup font
            base.Font = CreateFontInternal();
            // Setup style
            ForeColor = Color.FromArgb(0, 0, 0);
		}

		/// <summary>
		/// Gets the default Font of this MaskedTextBox.
		/// </summary>
        private Font CreateFontInternal()
        {
            // The font is created only once and cached here. Dispose releases it.
            return internalBaseFont ?? (internalBaseFont = CreateFont());
        }

		/// <summary>
		/// Custom override default font.
		/// </summary>
        protected virtual System.Drawing.Font CreateFont()
        {
            // This is called from the constructor, so an override runs before any derived
            // constructor body.
            return new System.Drawing.Font("Verdana", 8, FontStyle.Regular);
        }

		/// <summary>
		/// Get pen for inner frame line
		/// </summary>
		protected virtual Pen CreateFramePen()
		{
            return new Pen(Color.FromArgb(55, 188, 254));
		}

		/// <summary>
		/// Get pen for first background frame line
		/// </summary>
        protected virtual Pen CreateBackgroundFramePen()
        {
            return new Pen(Color.FromArgb(255, 255, 255));
        }

		/// <summary>
		/// The text converted to ValidatingType, or null when there is no such type, the mask is
		/// not filled in, or the text does not convert (Mono's MaskedTextBox does not implement
		/// ValidateText).
		/// </summary>
		public new object ValidateText()
		{
			if (ValidatingType == null || !MaskCompleted)
				return null;
			try
			{
				return TypeDescriptor.GetConverter(ValidatingType).ConvertFromString(null, Culture, Text);
			}
			catch (Exception)
			{
				return null;
			}
		}

		protected override void WndProc(ref Message m)
		{
            // Let the base paint the non-client area first, so the two frame lines drawn after it
            // end up on top.
            if (m.Msg == 133) // WM_NCPAINT
            {
                base.WndProc(ref m);

                // A window device context covers the whole window, border included, so the
                // rectangle at 0,0 reaches the outer edge.
                // Where user32 lacks GetWindowDC (Mono) the frame is left as the base painted it.
                IntPtr intPtr;
                try { intPtr = PlatformInvokeUSER32.GetWindowDC(m.HWnd.ToInt32()); }
                catch (EntryPointNotFoundException) { return; }
                using (Graphics graphics = Graphics.FromHdc(intPtr))
                {
                    using (Pen penOuter = CreateFramePen())
                    {
                        // DrawRectangle with a one-pixel pen covers width+1 pixels, so a
                        // 100-pixel-wide control uses width 99 and ends at x=99.
                        graphics.DrawRectangle(penOuter, new Drawing.Rectangle(0, 0, this.Width - 1, this.Height - 1));
                    }
                    using (Pen penInner = CreateBackgroundFramePen())
                    {
                        // The inner line is inset by one on each side. With a width of 100 it
                        // spans x=1 to x=98, just inside the outer line.
                        graphics.DrawRectangle(penInner, new System.Drawing.Rectangle(1, 1, this.Width - 3, this.Height - 3));
                    }
                }

                // The Graphics is disposed before the device context is released.
                PlatformInvokeUSER32.ReleaseDC(m.HWnd, intPtr);
                m.Result = IntPtr.Zero;
            }
            else
            {
                base.WndProc(ref m);
            }
		}

		/// <summary>
		/// Gets or sets the foreground color of the control.
		/// </summary>
		[DefaultValue(typeof(Color), "&H555555")]
		public override Color ForeColor 
		{ 
			get
			{
				return base.ForeColor;
			}				
			set
			{
				base.ForeColor = value;
			}
		}

		/// <summary>
		/// Dispose
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			try
			{
				if (internalBaseFont != null)
				{
					// Errors while freeing the font are swallowed, so base.Dispose always runs.
					internalBaseFont.Dispose();
				}
			}
			catch {}
			base.Dispose (disposing);
		}
	}
}
