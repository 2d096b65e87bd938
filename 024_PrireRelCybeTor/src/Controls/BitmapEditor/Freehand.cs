/*
 * Freehand stroke annotation stored as a point array and treated as a smooth curve through those
 * points. Both tests widen the curve into a band as wide as the line width and check the point
 * against it. HitTest also stores the result in the selected flag, and either test returns false
 * if building the path throws.
 */
using System;

namespace PrireRel.CybeTor.Controls.BitmapEditor {
	[Serializable]
	public class Freehand : Annotation {
		private int color;
		private System.Drawing.Point[] points;
		private int lineWidth;
		public int Color {
			get {return color;}
			set {color = value;}
		}
		public System.Drawing.Point[] Points {
			get {return points;}
			set {points = value;}
		}
		public override System.Drawing.Point CurrentPosition {
			// Position is the first point of the stroke; this throws when Points is null or empty.
			get {return points[0];}
		}
		public int LineWidth {
			get {return lineWidth;}
			set {lineWidth = value;}
		}
		public override bool HitTest(System.Drawing.Point point, System.Drawing.Graphics g) {
			try {
				System.Drawing.Drawing2D.Matrix matrix = new System.Drawing.Drawing2D.Matrix();
				System.Drawing.Pen pen = new System.Drawing.Pen(System.Drawing.Color.Black, lineWidth);
				System.Drawing.Drawing2D.GraphicsPath path = new System.Drawing.Drawing2D.GraphicsPath();
				// AddCurve fits a cardinal spline through the points, so the hit band follows the
				// smoothed stroke rather than straight segments between samples.
				path.AddCurve(points);
				path.Transform(matrix);
				path.Widen(pen);
				selected = path.IsVisible(point.X, point.Y);
				path.Dispose();
				pen.Dispose();
				matrix.Dispose();
				return selected;
			} catch {
				return false;
}}
		/// <summary>
		/// Same test as HitTest but leaves the selected flag untouched, so probing for connections
		/// does not change the selection.
		/// </summary>
		public override bool ConnectTest(System.Drawing.Point point, System.Drawing.Graphics g) {
			try {
				bool result = false;
				System.Drawing.Drawing2D.Matrix matrix = new System.Drawing.Drawing2D.Matrix();
				System.Drawing.Pen pen = new System.Drawing.Pen(System.Drawing.Color.Black, lineWidth);
				System.Drawing.Drawing2D.GraphicsPath path = new System.Drawing.Drawing2D.GraphicsPath();
				path.AddCurve(points);
				path.Transform(matrix);
				path.Widen(pen);
				result = path.IsVisible(point.X, point.Y);
				path.Dispose();
				pen.Dispose();
				matrix.Dispose();
				return result;
			} catch {
				return false;
			}
		}
		public Freehand() {}
	}
}
