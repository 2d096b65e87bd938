/*
 * Polyline annotation holding a colour, a width and two boolean flags, NB1 and NB2, which are only
 * stored and exposed here. HitTest widens the segments through Points by the line width and marks
 * the annotation selected when the point lies in that band.
 */
using System;

namespace PrireRel.CybeTor.Controls.BitmapEditor {
	[Serializable]
	public class Connector : Annotation {
		private int color;
		private int lineWidth;
		private System.Drawing.Point[] points;
		private bool nb1;
		private bool nb2;
		public Connector() {}
		public int Color {
			get {return color;}
			set {color = value;}
		}
		public int LineWidth {
			get {return lineWidth;}
			set {lineWidth = value;}
		}
		public override System.Drawing.Point CurrentPosition {
			// Position is the first point, so this throws if Points is null or empty.
			get {return points[0];}
		}
		public System.Drawing.Point[] Points {
			get {return points;}
			set {points = value;}
		}

		public bool NB1 {
			get { return nb1; }
			set { nb1 = value; }
		}

		public bool NB2 {
			get { return nb2; }
			set { nb2 = value; }
		}
override public bool HitTest(System.Drawing.Point point, System.Drawing.Graphics g) {
			// Any exception while building the path, such as AddLines rejecting a null array,
			// returns false instead of propagating.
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
	}
}
