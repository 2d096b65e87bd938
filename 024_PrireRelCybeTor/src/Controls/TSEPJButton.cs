/*
 * Paints a flat button entirely by itself. The constructor turns on user painting with double
 * buffering, and the mouse handlers set a pressed flag and repaint. OnPaint then fills a vertical
 * gradient, draws a gradient border and centres the text in a colour chosen from the enabled and
 * pressed state. The colour properties belong to IGradientButtonColor and are set by the designer.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Controls
{
	/// <summary>
	/// Flat button painted with a vertical gradient background and border; the colours of each
	/// state (normal, pressed, disabled) are set by the designer.
	/// </summary>
	public class TSEPJButton : System.Windows.Forms.Button, IGradientButtonColor
	{
		/// <summary>
		/// True from a mouse-down until the next mouse-up; OnPaint reads it to pick
		/// MouseDownFontColor.
		/// </summary>
		private bool pressed;

		public TSEPJButton()
		{
			// With UserPaint and AllPaintingInWmPaint, OnPaint draws every pixel and the base
			// Button draws nothing; double buffering keeps each Invalidate from flickering.
			SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer, true);
		}

		public Color BackgroundBottomColor { get; set; } = Color.White;
		public Color BackgroundTopColor { get; set; } = Color.White;
		public Color BackgroundGradientBottomColor { get; set; } = Color.White;
		public Color BackgroundGradientTopColor { get; set; } = Color.White;
		public Color BorderTopColor { get; set; } = Color.Gray;
		public Color BorderBottomColor { get; set; } = Color.Gray;
		public Color BorderGradientTopColor { get; set; } = Color.Gray;
		public Color BorderGradientBottomColor { get; set; } = Color.Gray;
		public Color DefaultBorderColor { get; set; } = Color.Gray;
		public Color FontColor { get; set; } = Color.Black;
		public Color PressedFontColor { get; set; } = Color.Black;
		public Color MouseDownFontColor { get; set; } = Color.Black;
		public Color MouseUpFontColor { get; set; } = Color.Black;
		public Color DisabledFontColor { get; set; } = Color.Gray;
		public Color DisabledTopColor { get; set; } = Color.White;
		public Color DisbaledBottomColor { get; set; } = Color.White;
		public Color DisabledGradientTopColor { get; set; } = Color.White;
		public Color DisabledGradientBottomColor { get; set; } = Color.White;

		protected override void OnMouseDown(MouseEventArgs mevent)
		{
			pressed = true;
			base.OnMouseDown(mevent);
			Invalidate();
		}

		protected override void OnMouseUp(MouseEventArgs mevent)
		{
			pressed = false;
			base.OnMouseUp(mevent);
			Invalidate();
		}

		protected override void OnPaint(PaintEventArgs pevent)
		{
			Rectangle r = ClientRectangle;
			// A LinearGradientBrush cannot be built on a zero-width or zero-height rectangle,
			// which a collapsed button can have, so painting stops here.
			if (r.Width <= 0 || r.Height <= 0)
			{
				return;
			}
			Color top = Enabled ? BackgroundGradientTopColor : DisabledGradientTopColor;
			Color bottom = Enabled ? BackgroundGradientBottomColor : DisabledGradientBottomColor;
			using (LinearGradientBrush brush = new LinearGradientBrush(r, top, bottom, LinearGradientMode.Vertical))
			{
				pevent.Graphics.FillRectangle(brush, r);
			}
			// DrawRectangle covers width plus one pixels, so the outline is one pixel smaller to
			// keep its right and bottom edges inside; a 75 by 23 button gets a 74 by 22 outline.
			Rectangle border = new Rectangle(0, 0, r.Width - 1, r.Height - 1);
			using (LinearGradientBrush brush = new LinearGradientBrush(r, BorderGradientTopColor, BorderGradientBottomColor, LinearGradientMode.Vertical))
			using (Pen pen = new Pen(brush))
			{
				pevent.Graphics.DrawRectangle(pen, border);
			}
			// Disabled wins over pressed: disabled gives DisabledFontColor, enabled and pressed
			// gives MouseDownFontColor, otherwise FontColor.
			Color fontColor = !Enabled ? DisabledFontColor : (pressed ? MouseDownFontColor : FontColor);
			TextRenderer.DrawText(pevent.Graphics, Text, Font, r, fontColor,
				TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.SingleLine);
		}
	}
}
