using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Data;


namespace PrireRel.CybeTor.Controls.NavigationMenu
{
    /// <summary>
    /// Vertical stack of fixed-height menu items placed one below the other.
    /// </summary>
    public class NavigationMenu : UserControl
	{

       
		/// <summary>
		/// Next free y position; it only grows, so removed items leave their gap behind.
		/// </summary>
		private int _intNextMenuItemTop;

		private System.ComponentModel.Container components = null;

		public NavigationMenu()
		{
			InitializeComponent();
		}

		protected override void Dispose(bool disposing)
		{
			if(disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// This method ensures that all child controls of this form are added from top to bottom with no horizontal spaces in between.
		/// </summary>
		public NavigationMenuItem AddNavigationMenuItem(NavigationMenuItem nmi)
		{
			nmi.Top = _intNextMenuItemTop;
			_intNextMenuItemTop += nmi.Height;

			//Step1. If the menu item is too long to fit inside the panel resize the panel
			if (_intNextMenuItemTop>this.Height)
				this.Height = _intNextMenuItemTop;
            
			//Step2. Resize the menu item to fit the width of the panel
			nmi.Width = this.Width;



			this.Controls.Add(nmi);

			//Step5. Redraw menu bar
			this.Invalidate();

			return nmi;
		}

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.Name = "NavigationMenu";
			this.Size = new System.Drawing.Size(128, 288);

		}
		#endregion


	}

    /// <summary>
    /// Button drawn as a rounded blue bar with text and a right-pointing triangle; its height is
    /// fixed at 20.
    /// </summary>
    public class NavigationMenuItem : System.Windows.Forms.Button
    {
        // Constants
        const int CONST_TRAINGLE_GAP_TO_RHS = 45;
        const int CONST_MENU_ITEM_HEIGHT = 20;
        const int CONST_TRAINGLE_HEIGHT = 8;
        const int CONST_TRAINGLE_WIDTH = 4;
        const float CONST_TEXT_START_GAP_TO_LHS = 10.0f;
        private static Color CLR_TOP_MENU_DISABLED_FONT = Color.FromArgb(98, 130, 166);


        // Member variable
        private enumUIPContext _enumTargetContext = enumUIPContext.None;


        // Constructors : Initialises new instances of this object.
        public NavigationMenuItem()
            : base()
        {
            this.Font = new Font("Verdana", 7.2f, FontStyle.Bold);
            this.Height = NavigationMenuItem.CONST_MENU_ITEM_HEIGHT;
        }



        // Paint the component
        protected override void OnPaint(PaintEventArgs e)
        {
            const int ANCHOR_OVAL_DIAMETER = 10;


            // Define geometric regions 
            Point[] arrowPoints = new Point[] {
                                    new Point(this.Width - CONST_TRAINGLE_GAP_TO_RHS , 6),          // TL-left apex
                                    new Point(this.Width - CONST_TRAINGLE_GAP_TO_RHS , CONST_MENU_ITEM_HEIGHT - 6),// BL-left apex
                                    new Point(this.Width - CONST_TRAINGLE_GAP_TO_RHS + CONST_TRAINGLE_WIDTH, CONST_MENU_ITEM_HEIGHT/2)
                                    };//R-right apex


            // Define colour 
            Brush blueBrush = new SolidBrush(Color.FromArgb(0, 55, 148));
            Brush fontBrush = null;
            if (this.Enabled)
            {
                fontBrush = new SolidBrush(Color.White);
            }
            else
            {
                fontBrush = new SolidBrush(CLR_TOP_MENU_DISABLED_FONT);
            }



            //I) First draw background colour
            Pen bluePen = new Pen(Color.FromArgb(50, 102, 204), 1f);


            // The background is filled white first so the corners outside the rounded left end
            // stay white.
            e.Graphics.FillRectangle(new SolidBrush(Color.White), ClientRectangle);

            // Add circles to end points
            e.Graphics.FillEllipse(blueBrush, 0, 0, ANCHOR_OVAL_DIAMETER, ANCHOR_OVAL_DIAMETER);
            e.Graphics.FillEllipse(blueBrush, 0, CONST_MENU_ITEM_HEIGHT - ANCHOR_OVAL_DIAMETER, ANCHOR_OVAL_DIAMETER, ANCHOR_OVAL_DIAMETER);

            // Fill in spaces
            e.Graphics.FillRectangle(blueBrush, new Rectangle(0, ANCHOR_OVAL_DIAMETER / 2, ANCHOR_OVAL_DIAMETER, CONST_MENU_ITEM_HEIGHT - ANCHOR_OVAL_DIAMETER));
            // With a diameter of 10, the two circles plus the filled strips make the left end
            // rounded over the 20-pixel height.
            e.Graphics.FillRectangle(blueBrush, new Rectangle(ANCHOR_OVAL_DIAMETER / 2, 0, ClientRectangle.Width - ANCHOR_OVAL_DIAMETER / 2, CONST_MENU_ITEM_HEIGHT));


            // Draw outline 
            e.Graphics.DrawLine(bluePen, ANCHOR_OVAL_DIAMETER / 2, 0, Width, 0);
            e.Graphics.DrawLine(bluePen, ANCHOR_OVAL_DIAMETER / 2, CONST_MENU_ITEM_HEIGHT, Width, CONST_MENU_ITEM_HEIGHT);


            //II) Draw text
            int andBit = this.Text.IndexOf('&');
            if (andBit >= 0)
            {

                PointF zero = new PointF(0.0f, 0.0f);

                float startofbits = CONST_TEXT_START_GAP_TO_LHS;
                // andBit now points just past the "&", at the mnemonic character.
                string text = this.Text.Substring(0, andBit += 1).Replace("&", "");
                StringFormat sfn = new StringFormat(StringFormat.GenericTypographic);
                if (text != "")
                {
                    e.Graphics.DrawString(text, this.Font, fontBrush, startofbits, 4);
                    startofbits += e.Graphics.MeasureString(text, this.Font, zero, sfn).Width;
                    startofbits += 1;
                    char ch = text.ToLower().ToCharArray(text.Length - 1, 1)[0];
                    // Adds 2 pixels of extra spacing after narrow glyphs so the underlined letter
                    // does not touch them.
                    if ("ijl1".IndexOf(ch) >= 0) startofbits += 2;
                }
                // Empty if "&" is the last character of Text.
                text = andBit < this.Text.Length ? this.Text.Substring(andBit, 1) : "";
                Font f = new Font(this.Font, FontStyle.Bold | FontStyle.Underline);
                if (text != "")
                {
                    e.Graphics.DrawString(text, f, fontBrush, startofbits, 4);
                }
                startofbits += e.Graphics.MeasureString(text, f, zero, sfn).Width;
                text = andBit < this.Text.Length ? this.Text.Substring(andBit += 1) : "";
                if (text != "")
                {
                    e.Graphics.DrawString(text, this.Font, fontBrush, startofbits, 4);
                }

            }
            else
            {
                // Draw the item text
                e.Graphics.DrawString(this.Text, this.Font, fontBrush, CONST_TEXT_START_GAP_TO_LHS, 4);
            }


            // Draw the display triangle
            e.Graphics.FillPolygon(fontBrush, arrowPoints);


        }

        // Public Properties

        public new System.Drawing.Size Size
        {
            get
            {
                return base.Size;
            }
            set
            {
                // Ensure that the height of the menu item is constant
                base.Size = new Size(value.Width, NavigationMenuItem.CONST_MENU_ITEM_HEIGHT);
            }
        }

        public enumUIPContext TargetContext
        {
            get
            {
                return _enumTargetContext;
            }
            set
            {
                _enumTargetContext = value;
            }
        }
    }
}
