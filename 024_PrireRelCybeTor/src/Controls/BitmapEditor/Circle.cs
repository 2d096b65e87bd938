/*
 * Ellipse annotation whose bounding rectangle also holds its position, with colour and line width
 * stored as ints. The hit test and the connect test give the same answer: each builds the ellipse
 * outline, widens it by the line width and checks whether the point falls in that band. Only
 * HitTest writes its result to the inherited selected flag.
 */
using System;

namespace PrireRel.CybeTor.Controls.BitmapEditor {
	[Serializable]
	public class Circle : Annotation {
		private int color;
		private int lineWidth;
		private System.Drawing.Rectangle rect;
		public int Color {
			get {return color;}
			set {color = value;}
		}
		public int LineWidth {
			get {return lineWidth;}
			set {lineWidth = value;}
		}
		public override System.Drawing.Point CurrentPosition {
			get {return rect.Location;}
			// Rectangle is a struct field, so this moves the ellipse in place without changing its
			// size.
			set {rect.Location = value;}
		}
		public System.Drawing.Rectangle Rect {
			get {return rect;}
			set {rect = value;}
		}
		/// <summary>
		/// Only the stroke band counts, not the interior: with rect (0,0,100,100) and lineWidth 4,
		/// point (50,1) lies within 2 pixels of the ellipse's top and hits, but the centre (50,50)
		/// misses.
		/// </summary>
		public override bool HitTest(System.Drawing.Point point, System.Drawing.Graphics g) {
			System.Drawing.Drawing2D.Matrix matrix = new System.Drawing.Drawing2D.Matrix();
			System.Drawing.Pen pen = new System.Drawing.Pen(System.Drawing.Color.Black, lineWidth);
			System.Drawing.Drawing2D.GraphicsPath path = new System.Drawing.Drawing2D.GraphicsPath();
			path.AddEllipse(rect);
			path.Transform(matrix);
			path.Widen(pen);
			selected = path.IsVisible(point.X, point.Y);
			path.Dispose();
			pen.Dispose();
			matrix.Dispose();
			return selected;
		}
		public override bool ConnectTest(System.Drawing.Point point, System.Drawing.Graphics g) {
			bool blnConnectTest = false;
			System.Drawing.Drawing2D.Matrix matrix = new System.Drawing.Drawing2D.Matrix();
			System.Drawing.Pen pen = new System.Drawing.Pen(System.Drawing.Color.Black, lineWidth);
			System.Drawing.Drawing2D.GraphicsPath path = new System.Drawing.Drawing2D.GraphicsPath();
			path.AddEllipse(rect);
			path.Transform(matrix);
			path.Widen(pen);
			blnConnectTest = path.IsVisible(point.X, point.Y);
			path.Dispose();
			pen.Dispose();
			matrix.Dispose();
			return blnConnectTest;
		}
		public Circle() {}
	}
}
