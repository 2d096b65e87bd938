/*
 * Shows a transparent logo banner made of a resource picture, a fixed title label over it, and a
 * label with today's weekday, date and week number. The constructor runs the designer setup first,
 * and then init sizes the panel to the picture and stacks both labels on top.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Framework
{
	/// <summary>
	/// Summary description for ControlLogo.
	/// </summary>
	public class ControlLogo : System.Windows.Forms.Panel
	{
		private System.Windows.Forms.PictureBox pictureBoxLogo;

		private System.ComponentModel.Container components = null;

		public ControlLogo()
		{
			InitializeComponent();
			// Must run after InitializeComponent, because it reads the picture's 264x84 size and
			// overrides the designer size.
			init();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if ( disposing )
			{
				if (components != null) {
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ControlLogo));
            pictureBoxLogo = new PictureBox();
            ((System.ComponentModel.ISupportInitialize)pictureBoxLogo).BeginInit();
            SuspendLayout();
            // 
            // pictureBoxLogo
            // 
            pictureBoxLogo.Image = (Image)resources.GetObject("pictureBoxLogo.Image");
            pictureBoxLogo.Location = new Point(17, 17);
            pictureBoxLogo.Name = "pictureBoxLogo";
            pictureBoxLogo.Size = new Size(264, 84);
            pictureBoxLogo.TabIndex = 0;
            pictureBoxLogo.TabStop = false;
            // 
            // ControlLogo
            // 
            Controls.Add(pictureBoxLogo);
            Size = new Size(328, 88);
            ((System.ComponentModel.ISupportInitialize)pictureBoxLogo).EndInit();
            ResumeLayout(false);

        }
		#endregion

		private void init() 
		{
			BackColor = System.Drawing.Color.Transparent;
			
			// panel
			Size = pictureBoxLogo.Size;
			pictureBoxLogo.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
			pictureBoxLogo.Top = 0;
			pictureBoxLogo.Left = 0;
			pictureBoxLogo.BringToFront();
			Width = Width;

			// "Renmeno Sund" - title
			Label lbl = new Label();
			lbl.BackColor = Color.FromArgb(56, 182, 160);
			lbl.Font = new Font("Verdana", 9, FontStyle.Bold);
			lbl.Text = "Renmeno Sund";
			lbl.ForeColor = Color.White;
			lbl.Top = 42;
			lbl.Width = 90;
			lbl.Height = 15;
			Controls.Add(lbl);
			lbl.BringToFront();

			// "Day - d. date" label
			lbl = new Label();
			lbl.BackColor = Color.White;
			lbl.Font = new Font("Verdana", 8, FontStyle.Bold);

			System.Globalization.CultureInfo info = new System.Globalization.CultureInfo("da-DK");
			System.Globalization.Calendar cal = info.Calendar;
			DateTime now = DateTime.Now;
			// Day and month names follow the current culture. The week number uses the da-DK
			// calendar with weeks starting on Monday, where week 1 is the first week with four
			// days in the new year.
			string txt = now.ToString("dddd") + " d. " + now.ToString("d MMMM") + " Uge " + cal.GetWeekOfYear(now, System.Globalization.CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday);
			txt = txt.Substring(0, 1).ToUpper() + txt.Substring(1);
            
			lbl.Text = txt;
			lbl.TextAlign = ContentAlignment.TopRight;
			lbl.ForeColor = Color.FromArgb(80, 126, 148);
			lbl.Top = 67;
			// With the panel 264 wide this gives 252, which keeps the right-aligned text 12 pixels
			// from the right edge; Top 67 plus Height 17 reaches the panel bottom at 84.
			lbl.Width = Width - 12;
			lbl.Height = 17;
			Controls.Add(lbl);
			lbl.BringToFront();
		}
	}
}
