/*
 * Text annotation holding the string, font name and size, colour, and a rectangle that serves as
 * both its bounds and its position. Hit and connect tests are plain containment in that rectangle.
 */
using System;

namespace PrireRel.CybeTor.Controls.BitmapEditor {
	[Serializable]
	public class Text : Annotation {
		private int color;
		private System.Drawing.Rectangle rect;
		private string fontName;
		private float fontSize;
		private string textData;
		public int Color {
			get {return color;}
			set {color = value;}
		}
		public System.Drawing.Rectangle Rect {
			get {return rect;}
			set {rect = value;}
		}
		public override System.Drawing.Point CurrentPosition {
			get {return rect.Location;}
			set {rect.Location = value;}
		}
		public string FontName {
			get {return fontName;}
			set {fontName = value;}
		}
		public float FontSize {
			get {return fontSize;}
			set {fontSize = value;}
		}
		public string TextData {
			get {return textData;}
			set {textData = value;}
		}
		/// <summary>
		/// Containment includes the top-left edge and excludes the bottom-right edge; HitTest also
		/// sets the selected flag.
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
		public Text() {}
	}
}
