/*
 * Straight-line annotation stored as a point array joined by line segments, with a colour and line
 * width. Both tests widen the segments by the line width and check whether the point lies in that
 * band, returning false if building the path throws. Only HitTest stores its result in the
 * selected flag.
 */
using System;

namespace PrireRel.CybeTor.Controls.BitmapEditor {
	[Serializable]
	public class Line : Annotation {
		private int color;
		private int lineWidth;
		private System.Drawing.Point[] points;
		public int Color {
			get {return color;}
			set {color = value;}
		}
		public int LineWidth {
			get {return lineWidth;}
			set {lineWidth = value;}
		}
		public override System.Drawing.Point CurrentPosition {
			// Position is the first point, so a null or empty Points array makes this throw.
			get {return points[0];}
		}
		public System.Drawing.Point[] Points {
			get {return points;}
			set {points = value;}
		}
		/// <summary>
		/// With points (0,0),(100,0) and lineWidth 6, point (50,2) is inside the 3-pixel half-width
		/// and hits, while (50,5) misses.
		/// </summary>
		public override bool HitTest(System.Drawing.Point point, System.Drawing.Graphics g) {
			try {
				System.Drawing.Drawing2D.Matrix matrix = new System.Drawing.Drawing2D.Matrix();
				System.Drawing.Pen pen = new System.Drawing.Pen(System.Drawing.Color.Black, lineWidth);
				System.Drawing.Drawing2D.GraphicsPath path = new System.Drawing.Drawing2D.GraphicsPath();
				path.AddLines(points);
				path.Transform(matrix);
				path.Widen(pen);
				selected = path.IsVisible(point.X, point.Y);
				path.Dispose();
				pen.Dispose();
				matrix.Dispose();
				return selected;
			} catch {
				return false;
			}
		}
		/// <summary>
		/// Gives the same result as HitTest without touching the selected flag.
		/// </summary>
		public override bool ConnectTest(System.Drawing.Point point, System.Drawing.Graphics g) {
			try {
				bool blnConnectTest = false;
				System.Drawing.Drawing2D.Matrix matrix = new System.Drawing.Drawing2D.Matrix();
				System.Drawing.Pen pen = new System.Drawing.Pen(System.Drawing.Color.Black, lineWidth);
				System.Drawing.Drawing2D.GraphicsPath path = new System.Drawing.Drawing2D.GraphicsPath();
				path.AddLines(points);
				path.Transform(matrix);
				path.Widen(pen);
				blnConnectTest = path.IsVisible(point.X, point.Y);
				path.Dispose();
				pen.Dispose();
				matrix.Dispose();
				return blnConnectTest;
			} catch {
				return false;
			}
		}
		public Line() {}
	}
}
