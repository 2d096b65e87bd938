/*
 * Replaces how the WinForms date time picker looks. On each paint it sets the calendar colours,
 * wipes the client area and writes the current Text, then Draw paints a flat frame and a drop-down
 * button with two chevrons over it, through a device context taken with GetDC. Style chooses the
 * scheme. Only FlatStylePrireRelDentist gives the frame its border colour and draws the button;
 * other values leave the frame colours empty and skip the button. SetColors and
 * PrireRelBorderColor are virtual so a subclass can change the palette, and SetColors runs from
 * the constructor and again on every paint.
 */
#region Using directives

using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using Drawing=System.Drawing;

#endregion

namespace PrireRel.Controls
{
	/// <summary>
	/// Date time picker
	/// </summary>
	[ToolboxItem(true), DesignTimeVisible(true)]
	public class DateTimePicker : System.Windows.Forms.DateTimePicker
	{
		/// <summary>
		/// Per-type logger; in this class it is only written to when SetColors throws during
		/// construction.
		/// </summary>
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		/// <summary>
		/// FlatStylePrireRelDentist is the only value this class tests for; the other values have
		/// no drawing of their own here.
		/// </summary>
		public enum FlatControlStyle
		{
			FlatStylePrireRelDentist, // default dentist
			Flat,
			Standard,
			Normal,
			Default,
			System,
			Traditional,
			Professional,
			Office2003,
			Office2003WithoutGrip,
			Blue,
			Green,
		}
        /// <summary>
        /// Starts on the only style that draws the border colour and the drop-down button.
        /// </summary>
        private FlatControlStyle m_style = FlatControlStyle.FlatStylePrireRelDentist;

		public DateTimePicker()
		{        
            // SetColors is virtual, so a derived override runs here before the derived constructor
            // body. An exception is logged as a warning and does not stop construction; OnPaint
            // calls SetColors again on every paint anyway.
            try
            {
                SetColors();
            }
            catch (Exception e)
            {
                log.Warn("FIX THIS! (datetimepicker color set, to early?)", e);
            }		
		}


		private const int WM_COMMAND		 =		273;
		private const int WM_PAINT			 =	     15;
		private const int WM_NCPAINT	     =      133;
		private const int WM_SETFOCUS		 =		  7;
		private const int WM_KILLFOCUS       =        8;
		private const int WM_MOUSEACTIVATE   =       33;
		private const int WM_MOUSEMOVE       =      512;

		private const int CBN_DROPDOWN       =        7;
		private const int CBN_CLOSEUP        =		  8;

		private const int CB_GETDROPPEDSTATE =      343;

		private const int GWL_EXSTYLE        =      -20;
		private const int WS_EX_RIGHT        =     4096;
		private const int WS_EX_LEFTSCROLLBAR =    16384;

		private const int WM_CTLCOLORLISTBOX = 308;
		private const int WM_WINDOWPOSCHANGING = 70;

		private const int GWL_STYLE = -16;		

		/// <summary>
		/// Chooses the button fill in Draw: FC_DRAWPRESSED gives the darker blue (182,238,255), and
		/// the other values give the light blue (223,243,251).
		/// </summary>
		private enum DrawStyle
		{
			FC_DRAWNORMAL      =                0,
			FC_DRAWRAISED      =                1,
			FC_DRAWPRESSED     =                2 
		};

		
		/// <summary>
		/// Field order left, top, right, bottom matches the Win32 RECT that GetClientRect fills.
		/// </summary>
		private struct RECT
		{
			public int left, top, right, bottom;
		};

		private delegate IntPtr WndProcCallBack(IntPtr hwnd, int Msg, IntPtr wParam, IntPtr lParam);

		[DllImport("user32.dll")]
		static extern int GetWindowRect(IntPtr hWnd, ref RECT lpRect);

		[DllImport("user32.dll")]
		private static extern int GetClientRect(IntPtr hWnd, ref RECT lpRect);

		[DllImport("user32.dll")]
		static extern IntPtr GetDC(IntPtr hWnd);

		[DllImport("user32.dll")]
		static extern int ReleaseDC(IntPtr hWnd, IntPtr hdc);

		[DllImport("user32.dll")]
		static extern IntPtr GetFocus();

		[DllImport("user32.dll")]
		static extern int SendMessage(IntPtr hWnd, int wMsg, IntPtr wParam, IntPtr lParam);

		[DllImport("user32.dll")]
		static extern int IsWindowEnabled(IntPtr hWnd);

		[DllImport("user32.dll")]
		static extern void SetWindowLong(IntPtr hWnd, int nIndex, IntPtr wndProc);

		[DllImport("user32.dll")]
		static extern IntPtr SetWindowLong(IntPtr hWnd, int nIndex,  WndProcCallBack wndProcCallBack);

		[DllImport("user32.dll")]
		static extern int GetWindowLong(IntPtr hWnd, int nIndex);

		[DllImport("user32.dll")]
		static extern IntPtr CallWindowProc(IntPtr prevWndFunc, int iMsg, IntPtr wParam, IntPtr lParam);

		[DllImport("uxtheme.dll")]
		static extern int SetWindowTheme(IntPtr hWnd, [MarshalAs(UnmanagedType.LPWStr)]string pszSubAppName, [MarshalAs(UnmanagedType.LPWStr)]string pszSubIdList);

		/// <summary>
		/// Sets the calendar colors
		/// </summary>
		protected virtual void SetColors()
		{
            // The title bar uses the same blue as PrireRelBorderColor. Because OnPaint calls this
            // on every paint, any change made to these Calendar properties elsewhere is
            // overwritten on the next repaint.
            CalendarTitleBackColor = System.Drawing.Color.FromArgb(55, 188, 254);
			CalendarTitleForeColor = System.Drawing.Color.Black;
			CalendarForeColor = System.Drawing.Color.Black;
			CalendarMonthBackground = System.Drawing.Color.FromArgb(231, 243, 255);

		}

		/// <summary>
		/// Handle onpaint
		/// </summary>
		protected override void OnPaint(PaintEventArgs e)
		{
			// Colours are applied again before the base paints, so an override of SetColors takes
			// effect even if the constructor call failed.
			SetColors();
			base.OnPaint (e);
			Graphics gfx = e.Graphics;
						
			using (SolidBrush wallpaper = new SolidBrush(Color.White))
			{
				// The client area is wiped to white and the current Value is written at its
				// top-left corner, in the picker's format (its Text), before the frame is drawn over it.
				gfx.FillRectangle(wallpaper, this.ClientRectangle);
				gfx.DrawString(this.Text, base.CalendarFont, new SolidBrush(Color.Black), (float) this.ClientRectangle.X, (float) this.ClientRectangle.Y);
			}

			// Both flags are fixed to true, so OnPaint always takes the first branch and calls
			// Draw with FC_DRAWPRESSED; the raised and normal calls are not reached.
			bool bMouseOver = true;
			bool bPressed = true;

			if (bMouseOver)
			{
				// new Color() is Color.Empty; for any style other than FlatStylePrireRelDentist
				// the outer ring is drawn with these empty colours.
				Color clrTopLeft = new Color();
				Color clrBottomRight = new Color();

				if (m_style == FlatControlStyle.FlatStylePrireRelDentist)
				{
					clrTopLeft = PrireRelBorderColor();
					clrBottomRight = PrireRelBorderColor();
				}				
				if (bPressed)
					Draw(DrawStyle.FC_DRAWPRESSED, clrTopLeft, clrBottomRight);
				else
					Draw(DrawStyle.FC_DRAWRAISED, clrTopLeft, clrBottomRight);
			}		
			else
			{
				if (m_style == FlatControlStyle.FlatStylePrireRelDentist)
				{
					Draw(DrawStyle.FC_DRAWNORMAL, PrireRelBorderColor(), PrireRelBorderColor());
				}
			}			
		}

		/// <summary>
		/// Gets or sets the flat style.
		/// </summary>
		public FlatControlStyle Style
		{
			get
			{
				FlatControlStyle styleReturn = FlatControlStyle.FlatStylePrireRelDentist;				
				styleReturn = m_style;
				return styleReturn;
			}
			set
			{m_style = value;}
		}

		/// <summary>
		/// Border blue, also used for the calendar title background; a subclass can override it to
		/// recolour the frame.
		/// </summary>
		protected virtual Color PrireRelBorderColor()
		{ 
            return Color.FromArgb(55, 188, 254);
		}


		/// <summary>
		/// Fills the whole rectangle with no outline; the glyph is drawn over it afterwards.
		/// </summary>
		private void DrawButton(Graphics gfx, Brush brush, Rectangle rcButton)
		{
			gfx.FillRectangle(brush, rcButton);
		}

		/// <summary>
		/// Paints the frame and button straight onto the window's device context, on top of what
		/// base.OnPaint and the white fill left. drawStyle only affects the button fill, and
		/// clrTopLeft is compared against system colours to pick the fill and divider colours.
		/// </summary>
		void Draw(DrawStyle drawStyle, Color clrTopLeft, Color clrBottomRight)
		{
			RECT rcWnd = new RECT();
			// GetClientRect returns left and top as 0 and right and bottom as the size. These are
			// converted to a Rectangle width and height below.
			// Where user32 lacks GetClientRect (Mono) the frame is left as the base painted it.
			try { GetClientRect(this.Handle, ref rcWnd); }
			catch (EntryPointNotFoundException) { return; }
			Rectangle rcClient = new Rectangle();
			Rectangle rcItem = new Rectangle();
			Rectangle rcDivider = new Rectangle();
			rcClient = new Rectangle(rcWnd.left, rcWnd.top, rcWnd.right - rcWnd.left, rcWnd.bottom - rcWnd.top);

			IntPtr hdcClient = IntPtr.Zero;
			IntPtr hwndFocus = IntPtr.Zero;

			// Both flags are fixed to false, so the else branches run: the outer ring in the given
			// colours, a Window-coloured ring inside it, and the button placed against the right
			// edge.
			bool bNotXP = false;
			bool bWin9x = false;
			hdcClient = GetDC(this.Handle);
			using (Graphics gfx = Graphics.FromHdc(hdcClient))
			{
				if (bNotXP)
				{
					if (m_style == FlatControlStyle.FlatStylePrireRelDentist)
						Draw3DRect(gfx, rcClient, this.PrireRelBorderColor(), this.PrireRelBorderColor());
					rcClient.Inflate(-1,-1);
					Draw3DRect(gfx, rcClient, Color.FromKnownColor(KnownColor.Control), Color.FromKnownColor(KnownColor.Control));
				}
				else
				{
					// Example: for a 100x20 client area the outline covers pixels 0..99 by 0..19.
					// The Inflate below then leaves rcClient at (1,1,98,18) for the inner ring and
					// the button.
					Draw3DRect(gfx, rcClient, clrTopLeft, clrBottomRight);
					rcClient.Inflate(-1,-1);
					Draw3DRect(gfx, rcClient, Color.FromKnownColor(KnownColor.Window), Color.FromKnownColor(KnownColor.Window));
				}
				if (m_style == FlatControlStyle.FlatStylePrireRelDentist)
                {
                    if (bNotXP)
                    {
                        rcItem = new Rectangle(rcClient.Location, rcClient.Size);
                        if (bWin9x)
                        {
                            rcItem.Width = System.Windows.Forms.SystemInformation.VerticalScrollBarWidth + 3;
                        }
                        else
                        {
                            rcItem.X = rcItem.X + rcItem.Width - 1 - System.Windows.Forms.SystemInformation.VerticalScrollBarWidth;

                            rcItem.Width = System.Windows.Forms.SystemInformation.VerticalScrollBarWidth;
                        }
                        using (SolidBrush bSolid = new SolidBrush(Color.FromArgb(223, 243, 251)))
                        {
                            DrawButton(gfx, bSolid, rcItem);
                        }
                        DrawPrireRelComboDropDownGlyph(gfx, rcItem, Color.FromArgb(28, 162, 231));
                    }
                    else
                    {
                        rcItem = new Rectangle(rcClient.Location, rcClient.Size);
                        if (!bWin9x)
                        {
                            // Example with a scroll bar width of 17: X = 1 + 98 - 17 = 82 and
                            // width 17, so the button covers x 82..98 and stays inside the
                            // one-pixel frame.
                            rcItem.X = rcItem.X + rcItem.Width - System.Windows.Forms.SystemInformation.VerticalScrollBarWidth;
                        }
                        rcItem.Width = System.Windows.Forms.SystemInformation.VerticalScrollBarWidth;
                        Color clrFill = new Color();
                        // With FC_DRAWPRESSED, which OnPaint passes, the first test fails and the
                        // pressed blue is used. The normal and raised styles both end up with the
                        // light blue.
                        if (drawStyle == DrawStyle.FC_DRAWNORMAL && (!clrTopLeft.Equals(Color.FromKnownColor(KnownColor.ControlDark))))
                        {
                            clrFill = Color.FromArgb(223, 243, 251);
                        }
                        else if (drawStyle == DrawStyle.FC_DRAWPRESSED)
                        {
                            clrFill = Color.FromArgb(182, 238, 255);
                        }
                        else
                            clrFill = Color.FromArgb(223, 243, 251);

                        using (Brush bFill = new SolidBrush(clrFill))
                        {
                            DrawButton(gfx, bFill, rcItem);
                        }
                        // The divider begins as a zero-width rectangle on the button's left edge,
                        // for example x 82. It is drawn there and then moved one pixel outward, to
                        // x 81, for a second Window-coloured line.
                        rcDivider = new Rectangle(rcItem.Location, rcItem.Size);
                        if (bWin9x)
                        {
                            rcDivider.X = rcDivider.X + rcDivider.Width;
                        }
                        else
                        {
                            rcDivider.X = rcItem.X;
                        }
                        rcDivider.Width = 0;
                        // A normal style draws the first divider line in the Window colour, unless
                        // the top-left colour is ControlLight. Pressed and raised styles draw it
                        // in the Highlight colour.
                        if (drawStyle == DrawStyle.FC_DRAWNORMAL && (!clrTopLeft.Equals(Color.FromKnownColor(KnownColor.ControlLight))))
                        {
                            Draw3DRect(gfx, rcDivider, Color.FromKnownColor(KnownColor.Window), Color.FromKnownColor(KnownColor.Window));
                        }
                        else
                        {
                            Draw3DRect(gfx, rcDivider, Color.FromKnownColor(KnownColor.Highlight), Color.FromKnownColor(KnownColor.Highlight));
                        }
                        if (bWin9x)
                        {
                            rcDivider.X += 1;
                        }
                        else
                        {
                            rcDivider.X -= 1;
                        }
                        Draw3DRect(gfx, rcDivider, Color.FromKnownColor(KnownColor.Window), Color.FromKnownColor(KnownColor.Window));
                        DrawPrireRelComboDropDownGlyph(gfx, rcItem, Color.FromArgb(28, 162, 231));
                    }
                }
			}
			// Pairs with the GetDC call above. It runs after the using block has disposed the
			// Graphics built on that DC.
			ReleaseDC(this.Handle, hdcClient);
		}

		/// <summary>
		/// Draws two stacked downward chevrons around the button's centre. Example: a button at
		/// (82,1) sized 17x18 has its centre at (90,10). The upper V runs (88,8) to (90,10) to
		/// (92,8), and the lower V runs (88,12) to (90,14) to (92,12).
		/// </summary>
		private void DrawPrireRelComboDropDownGlyph(Graphics gfx, Rectangle rcButton, Color theColor)
		{
			int iButtonCenter = rcButton.X + (rcButton.Width / 2);
			int jButtonCenter = rcButton.Y + (rcButton.Height / 2);
			using (Drawing.Pen p = new Pen(theColor, (float) 1))
			{
				gfx.DrawLine(p, iButtonCenter - 2, jButtonCenter -2, iButtonCenter, jButtonCenter);
				gfx.DrawLine(p, iButtonCenter, jButtonCenter, iButtonCenter + 2, jButtonCenter -2);
				gfx.DrawLine(p, iButtonCenter - 2, jButtonCenter + 2 , iButtonCenter, jButtonCenter + 4);
				gfx.DrawLine(p, iButtonCenter, jButtonCenter + 4, iButtonCenter + 2, jButtonCenter + 2);
			}
		}

		/// <summary>
		/// DrawRectangle with a one-pixel pen covers width+1 by height+1 pixels. The rectangle is
		/// therefore shrunk by one first, so a (0,0,100,20) rectangle is outlined on pixels 0..99
		/// by 0..19.
		/// </summary>
		private void Draw3DRect(Graphics gfx, Rectangle rcItem, Color topLeftColor, Color bottomRightColor)
		{
			rcItem.Width -= 1;
			rcItem.Height -= 1;
			using (Pen pTopLeft = new Pen(topLeftColor))
			{
				gfx.DrawRectangle(pTopLeft, rcItem);
			}
			// The second ring, one pixel inside the first, is always white whatever colours are
			// passed in.
			rcItem.Inflate(-1, -1);
			using (Pen p = new Pen(Color.White))
			{
				gfx.DrawRectangle(p, rcItem);
			}
		}
	}
}
