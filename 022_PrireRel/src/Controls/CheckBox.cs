/*
 * Gives a standard check box a flat, light-blue-framed look with a transparent background, a dark
 * gray text color and a font from the overridable CreateFont. The constructor sets these up once.
 * The font is cached in internalBaseFont and released on Dispose. After the base control paints,
 * OnPaint outlines the check box square found by GetCheckRect from CheckAlign.
 */
#region

using System;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using log4net;

#endregion

namespace PrireRel.Controls
{
    [ToolboxItem(true)]
    [DesignTimeVisible(true)]
    public class CheckBox : System.Windows.Forms.CheckBox
    {
		private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
		/// <summary>
		/// Filled on the first CreateFontInternal call and disposed in DisposeInternal, so the
		/// control owns this font.
		/// </summary>
		private Font internalBaseFont;

        #region Properties

        public CheckBox()
        {
            // This style must be on before BackColor is set to Transparent, since WinForms rejects
            // a transparent back color without it.
            SetStyle(ControlStyles.SupportsTransparentBackColor, true);
            BackColor = Color.Transparent;

            //Set the default colors.
            ForeColor = CreateForeColor();

            FlatStyle = FlatStyle.Flat;

            //Set up the fonts we will use.
            this.Font = CreateFontInternal();
        }

        //Create our font, cache it for future use.
        private Font CreateFontInternal()
        {
            // Only the first call runs CreateFont; later calls return the same stored instance.
            return internalBaseFont ?? (internalBaseFont = CreateFont());
        }

        // Needs to be overridden if you need a custom font.
        protected virtual Font CreateFont()
        {
            return new Font("Verdana", 8, FontStyle.Regular);
        }

        // Needs to be overridden on derived buttons for different coloring schemes
        protected virtual Pen CreateFramePen()
        {
            return new Pen(Color.FromArgb(55, 188, 254));
        }

        protected virtual Color CreateForeColor()
        {
            var tempBrush = new SolidBrush(Color.FromArgb(85, 85, 85));
            var tmpColor = tempBrush.Color;
            tempBrush.Dispose();
            return tmpColor;
        }


        [DefaultValue(typeof(Color), "&H555555")]

        public override Color ForeColor
        {
            get { return base.ForeColor; }
            set { base.ForeColor = value; }
        }
        #endregion

        #region Constructor

        #endregion

        #region Public Functions

        #endregion

        #region Paint

        protected override void Dispose(bool disposing)
        {
            DisposeInternal(disposing, false);
        }
            
        private void DisposeInternal(bool disposing, bool hasDestructor)
        {
            try {
                if (internalBaseFont != null) 
                    internalBaseFont.Dispose();
            } catch (Exception) {
                // Swallow the exception because we are shutting down the form
            }

            // Runs after the font release whether or not that release threw.
            base.Dispose(disposing);
        }

		protected override void OnPaint(PaintEventArgs e)
		{
			Graphics g = e.Graphics;
			// The frame is drawn after the base paint so it lies on top of the built-in box; any
			// failure while drawing it is swallowed.
			base.OnPaint(e);

			try {
				using (var Fpen = CreateFramePen()) {
					var checkRect = (RectangleF)GetCheckRect();
					g.DrawRectangle(Fpen, checkRect.X, checkRect.Y, checkRect.Width, checkRect.Height);
				}
			} catch (Exception) { }

		}

		protected Rectangle GetCheckRect()
		{
			Rectangle checkRect = this.ClientRectangle;


			// Centers an 11-pixel box vertically with integer division: a client height of 23
			// gives Y = (23 - 11) / 2 = 6.
			checkRect.Y = this.ClientRectangle.Y + (checkRect.Height - 11) / 2;

			switch (this.CheckAlign) {
				case ContentAlignment.MiddleLeft:
					break;
				// do nothing
				case ContentAlignment.MiddleRight:
					// A width of 100 gives X = 89, keeping the 11-pixel box at the right edge.
					checkRect.X = this.Width - 11;
					break;
				case ContentAlignment.MiddleCenter:
					// A width of 100 gives X = (100 - 11) / 2 = 44.
					checkRect.X = (this.Width - 11) / 2;
					break;
				// Top and bottom alignments get a zero-size rectangle at the computed position.
				default:
					checkRect.Height = 0;
					checkRect.Width = 0;
					return checkRect;
			}

			// DrawRectangle with width and height 10 covers 11 pixels, matching the 11 used in the
			// position sums above.
			checkRect.Height = 10;
			checkRect.Width = 10;
			return checkRect;
		}

        #endregion
    }
}
