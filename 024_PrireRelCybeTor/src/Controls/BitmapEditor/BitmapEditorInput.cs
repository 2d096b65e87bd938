/*
 * Serializable container for a bitmap editor's saved state: the annotation array, icon and
 * background image strings, and the default pen width (2) and colour. Annotations and Icons start
 * null, while BackImage starts empty.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Drawing2D;

namespace PrireRel.CybeTor.Controls.BitmapEditor {
	[Serializable]
	public class BitmapEditorInput {
		private Annotation[] annotations;
		private string icons;
		private int penWidth = 2;
		/// <summary>
		/// Colours are kept as ARGB integers, not Color values, so this field holds
		/// Color.Black.ToArgb().
		/// </summary>
		private int penColor = Color.Black.ToArgb();
		private string backImage = String.Empty ;

		public BitmapEditorInput() {}
		public Annotation[] Annotations {
			get { return annotations; }
			set { annotations = value; }
		}

		public int PenWidth {
			get { return penWidth; }
			set { penWidth = value; }
		}

		public int PenColor {
			get { return penColor; }
			set { penColor = value; }
		}

		public string BackImage {
			get { return backImage; }
			set { backImage = value; }
		}

		public string Icons {
			get { return icons; }
			set { icons = value; }
		}
	}
}
