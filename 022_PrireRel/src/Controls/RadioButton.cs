using System;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using log4net;

namespace PrireRel.Controls
{
	/// <summary>
	/// Flat radio button that draws its own 11-pixel circular frame over the base glyph, for left
	/// or right check alignment only.
	/// </summary>
	[ToolboxItem(true), DesignTimeVisible(true)]
	public class RadioButton : System.Windows.Forms.RadioButton
	{
		public RadioButton()
		{
			this.BackColor = Color.Transparent;
			this.ForeColor = CreatePrireRelForeColor();
			this.FlatStyle = FlatStyle.Flat;
			this.Font = CreateFontInternal();
		}

		/// <summary>
		/// CreateFont runs at most once per instance. The result is cached and disposed with the
		/// control, so an override must return a new Font rather than a shared one.
		/// </summary>
		private Font CreateFontInternal()
		{
			if (internalBaseFont != null)
				return internalBaseFont;

			internalBaseFont = CreateFont();
			return internalBaseFont;
		}

		/// <summary>
		/// Overwrite this to change the default forecolor
		/// </summary>
		/// <returns></returns>
		protected virtual Color CreatePrireRelForeColor()
		{
			return Color.FromArgb(85,85,85);
		}

		/// <summary>
		/// Overwrite this to change the default BaseFont for the control
		/// </summary>
		/// <returns></returns>
		protected virtual Font CreateFont()
		{
			return new Font("Verdana", 8F, FontStyle.Regular);
		}

		/// <summary>
		/// Set the frame color
		/// </summary>
		/// <returns></returns>
		protected virtual Pen GetPrireRelFramePen()
		{
			// The caller disposes the pen after drawing, so an override must return a new Pen on
			// each call.
			return new Pen(Color.FromArgb(55,188,254));
		}

		[System.ComponentModel.DefaultValue(typeof(Color), "&H555555")]
		public override System.Drawing.Color ForeColor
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
		/// dispose resourced
		/// </summary>
		/// <param name="disposing"></param>
		protected override void Dispose(bool disposing)
		{
			// Exceptions from disposing the font are swallowed so base.Dispose always runs.
			try
			{
				if (internalBaseFont != null)
					internalBaseFont.Dispose();
			}
			catch (Exception ex)
			{
			}
			base.Dispose (disposing);
		}
		
		/// <summary>
		/// Used internally to hold the instance of the BaseFont
		/// </summary>
		private Font internalBaseFont = null;

		private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		/// <summary>
		/// OnPaint
		/// </summary>
		/// <param name="e"></param>
		protected override void OnPaint(System.Windows.Forms.PaintEventArgs e)
		{
			Graphics g = e.Graphics;
			// The base paints first so the frame is drawn on top of the flat glyph.
			base.OnPaint(e);
			try
			{
                using (Pen p = GetPrireRelFramePen())
                {
                    g.DrawEllipse(p, GetCheckRect());
                }
			}
			catch (Exception ex)
			{
				log.Warn("paint issue", ex);
			}
		}

		private Rectangle GetCheckRect()
		{

			Rectangle R = this.ClientRectangle;

			switch (this.CheckAlign)
			{
				case ContentAlignment.MiddleLeft:
					// Height / 2 is integer division before the cast, so Ceiling changes nothing:
					// Height 17 gives 8, then Y = 8 - 6 = 2.
					decimal L1 = (decimal)(R.Height / 2);
						
					R.Y = System.Convert.ToInt32(this.ClientRectangle.Y + System.Math.Ceiling(L1) - 6);
					break;
				case ContentAlignment.MiddleRight:
					decimal L2 = (decimal)(R.Height / 2);
					
					R.Y = System.Convert.ToInt32(this.ClientRectangle.Y + System.Math.Ceiling(L2) - 6);
					// Width - 12 keeps the 11-pixel frame one pixel inside the right edge.
					R.X = this.Width - 12;
					break;
				default:
					//Do Not Paint
					R.Height = 0;
					R.Width = 0;
					return R;
			}
			//Set the width and height
			R.Height = 11;
			R.Width = 11;
			return R;
		}
	}
}
