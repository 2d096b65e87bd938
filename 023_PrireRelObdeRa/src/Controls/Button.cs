/*
 * Restyles the base button by overriding its factory methods. These supply the frame pen, bold
 * 7-point Verdana fonts, background and text colours for the normal, hover and disabled states,
 * and a polygon with rounded corners. Each brush method wraps the matching colour method, so
 * changing a colour also changes its brush. Every pen, font and brush method returns a new object
 * on each call. DrawShadow is overridden empty, so this button draws no shadow.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using PrireRel.Controls;


namespace PrireRel.ObdeRa.Controls
{
	/// <summary>
	/// Summary description for Button.
	/// </summary>
	[ToolboxItem(true)]
	[DesignTimeVisible(true)]
	public class Button : PrireRel.Controls.Button
	{
		protected override Pen CreateFramePen()
		{
			return new Pen(Color.FromArgb(101, 204, 77));
		}

		protected override Font LORVAFENFont()
		{
			return new Font("Verdana", 7, FontStyle.Bold);
		}

		protected override Font TMTMOFont()
		{
			return new Font("Verdana", 7, FontStyle.Bold);
		}

		protected override Color LORVAFENBckMouseOverColor()
		{
			return Color.White;
		}

		protected override Color LORVAFENBckColor()
		{
			return Color.FromArgb(230, 248, 227);
		}

		protected override Color LORVAFENFontColor()
		{
			return Color.FromArgb(47, 89, 136);
		}

		protected override Color LORVAFENDisabledFontColor()
		{
			return Color.FromArgb(195, 195, 195);
		}

		protected override Color LORVAFENFontMouseOverColor()
		{
			return Color.FromArgb(243, 77, 0);
		}

		/// <summary>
		/// Built from LORVAFENBckMouseOverColor, so the hover fill follows that colour.
		/// </summary>
		protected override Brush backgroundMouseOverBrush()
		{
			return new SolidBrush(LORVAFENBckMouseOverColor());
		}

		protected override Brush MOFontBrush()
		{
			return new SolidBrush(LORVAFENFontMouseOverColor());
		}

		protected override Brush FontBrush()
		{
			return new SolidBrush(LORVAFENFontColor());
		}

		protected override Brush DisabledFontBrush()
		{
			return new SolidBrush(LORVAFENDisabledFontColor());
		}

		protected override void DrawShadow(Graphics g)
		{
		}

		/// <summary>
		/// Returns the outline as a closed polygon, listed clockwise on screen from the top edge,
		/// with each corner cut by a five-pixel step.
		/// </summary>
		public override Point[] getTMPoints(bool forFrame)
		{
			//points for the rounded button outline
			object btnWidth = this.Width;
			object btnHeight = this.Height;
			// For the frame, the far edges move in by one, since a pen drawn at x equal to Width
			// or y equal to Height falls outside the control. Example: Width 75 and Height 23 give
			// a right edge at x 74 and a bottom at y 22, so the top runs from (6,0) to (69,0) and
			// the right side from (74,5) to (74,17).
			if (forFrame)
			{
				btnWidth = Convert.ToDouble(btnWidth) - 1;
				btnHeight = Convert.ToDouble(btnHeight) - 1;
			}
				
			// There are four runs: the top edge into the top-right corner, the right edge into the
			// bottom-right, the bottom edge into the bottom-left, and the left edge into the
			// top-left. The last point (5,0) sits next to the first, which closes the shape.
			return new System.Drawing.Point[] {
												  new System.Drawing.Point(6, 0),
												  new System.Drawing.Point(Convert.ToInt32(btnWidth) - 5, 0),
												  new System.Drawing.Point(Convert.ToInt32(btnWidth) - 4, 1),
												  new System.Drawing.Point(Convert.ToInt32(btnWidth) - 3, 1),
												  new System.Drawing.Point(Convert.ToInt32(btnWidth) - 2, 2),
												  new System.Drawing.Point(Convert.ToInt32(btnWidth) - 1, 3),
												  new System.Drawing.Point(Convert.ToInt32(btnWidth) - 1, 4),
												  new System.Drawing.Point(Convert.ToInt32(btnWidth), 5),

												  new System.Drawing.Point(Convert.ToInt32(btnWidth), Convert.ToInt32(btnHeight) - 5),
												  new System.Drawing.Point(Convert.ToInt32(btnWidth) - 1, Convert.ToInt32(btnHeight) - 4),
												  new System.Drawing.Point(Convert.ToInt32(btnWidth) - 1, Convert.ToInt32(btnHeight) -  3),
												  new System.Drawing.Point(Convert.ToInt32(btnWidth) - 2, Convert.ToInt32(btnHeight) -  2),
												  new System.Drawing.Point(Convert.ToInt32(btnWidth) - 3, Convert.ToInt32(btnHeight) -  1),
												  new System.Drawing.Point(Convert.ToInt32(btnWidth) - 4, Convert.ToInt32(btnHeight) -  1),
												  new System.Drawing.Point(Convert.ToInt32(btnWidth) - 5, Convert.ToInt32(btnHeight)),

												  new System.Drawing.Point(5, Convert.ToInt32(btnHeight)),
												  new System.Drawing.Point(4, Convert.ToInt32(btnHeight) - 1),
												  new System.Drawing.Point(3, Convert.ToInt32(btnHeight) - 1),
												  new System.Drawing.Point(2, Convert.ToInt32(btnHeight) - 2),
												  new System.Drawing.Point(1, Convert.ToInt32(btnHeight) - 3),
												  new System.Drawing.Point(1, Convert.ToInt32(btnHeight) - 4),
												  new System.Drawing.Point(0, Convert.ToInt32(btnHeight) - 5),

												  new System.Drawing.Point(0, 5),
												  new System.Drawing.Point(1, 4),
												  new System.Drawing.Point(1, 3),
												  new System.Drawing.Point(2, 2),
												  new System.Drawing.Point(3, 1),
												  new System.Drawing.Point(4, 1),
												  new System.Drawing.Point(5, 0)
											  };

		}
	}
}
