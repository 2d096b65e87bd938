/*
 * Rectangular icon annotation holding a label, its bounds, and transform values (rotation, a scale
 * that starts at 1, a mirrored flag, and OH and OW) that are only stored here. The hit and connect
 * tests are plain containment in Rect, and HitTest also records the outcome in the selected flag.
 */
using System;

namespace PrireRel.CybeTor.Controls.BitmapEditor {
	[Serializable]
	public class Icon : Annotation {
		private string label;
		private System.Drawing.Rectangle rect;
		private float rotation;
		private float scale = 1;
		private int oH;
		private int oW;
		private bool mirrored;

		public string Label {
			get {return label;}
			set {label = value;}
		}
		public System.Drawing.Rectangle Rect {
			get {return rect;}
			set {rect = value;}
		}
		public override System.Drawing.Point CurrentPosition {
			get {return rect.Location;}
			set {rect.Location = value;}
		}
		public float Rotation {
			get {return rotation;}
			set {rotation = value;}
		}
		public float Scale {
			get {return scale;}
			set {scale = value;}
		}
		public int OH {
			get {return oH;}
			set {oH = value;}
		}
		public int OW {
			get {return oW;}
			set {oW = value;}
		}
		public bool Mirrored {
			get {return mirrored;}
			set {mirrored = value;}
		}
		/// <summary>
		/// Rectangle.Contains includes the left and top edges and excludes the right and bottom
		/// ones: with Rect (10,10,20,20), point (10,10) hits and (30,30) misses.
		/// </summary>
		public override bool HitTest(System.Drawing.Point point) {
			try {
				selected = rect.Contains(point);
				return selected;
			} catch {
				return false;
			}
		}
		public override bool ConnectTest(System.Drawing.Point point) {
			try {
				return rect.Contains(point);
			} catch {
				return false;
			}
		}
		public Icon() {}
	}
}
