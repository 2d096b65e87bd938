using System;
using System.Drawing;
namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support
{
	public class PrintUtils
	{
		/// <summary>
		/// Returns an image combining data grid image and the schema image
		/// </summary>
		/// <param name="bmpGrid">Image from datagrid</param>
		/// <param name="bmpDiagram">image from poche schema</param>
		/// <param name="title">title for the schema</param>
		/// <returns></returns>
		public static Bitmap GetPrintablePocheDiagram(Bitmap bmpGrid, Bitmap bmpDiagram, string title)
		{
			Font font = new Font("Arial", 12f);
			
			int topMargin = font.Height;
			int MaxWidth =  Math.Max(bmpGrid.Width, bmpDiagram.Width);
			int lmargin = 50;
			
			Rectangle rectGrid = PrintUtils.ScaleRect(bmpGrid, 0, topMargin, MaxWidth);

			// The diagram starts one pixel below the grid and is indented by lmargin, so its width
			// is reduced by the same amount.
			Rectangle rectDraw = PrintUtils.ScaleRect(bmpDiagram, lmargin, rectGrid.Bottom + 1, MaxWidth-lmargin);
			
			int MaxHeigth = rectDraw.Bottom;

			Bitmap bmp = new Bitmap(MaxWidth, MaxHeigth);
			System.Drawing.Graphics g = System.Drawing.Graphics.FromImage(bmp);
			g.Clear(Color.White);
			g.DrawString(title, font, Brushes.Black, 0, 0);
			g.DrawImage(bmpGrid, rectGrid);
			g.DrawImage(bmpDiagram, rectDraw);
			g.Dispose();
			return bmp;
		}

		/// <summary>
		/// Function to scale a bitmap image
		/// </summary>
		/// <param name="bmp"></param>
		/// <param name="x"></param>
		/// <param name="y"></param>
		/// <param name="preferredWidth">Required width, throws ArgumentException is this is &lt;=0</param>
		/// <returns></returns>
		public static Rectangle ScaleRect(Bitmap bmp, int x, int y, int preferredWidth)
		{
			if (preferredWidth > 0) 
			{
				int pWidth = preferredWidth;
				float scale = (float) pWidth / (float)bmp.Width;
				int pHeight = (int) (bmp.Height * scale);

				return new Rectangle(x, y, pWidth, pHeight);
			}

			throw new ArgumentException("preferredWidth cannot be <= 0", "preferredWidth");
		}

		/// <summary>
		/// Function to scale a bitmap image
		/// </summary>
		/// <param name="bmp">bitmap image to scale</param>
		/// <param name="x">x of destination rect </param>
		/// <param name="y">y of destination rect</param>
		/// <param name="preferredWidth">Required width of destination rect</param>
		/// <param name="preferredHeight">Required height of destination rect</param>
		/// <returns></returns>
		public static Rectangle ScaleRect(Bitmap bmp, int x, int y, int preferredWidth, int preferredHeight)
		{

			if (preferredWidth > 0 && preferredHeight > 0) 
			{
				int pWidth = preferredWidth;
				float scale = (float) pWidth / (float)bmp.Width;
				int pHeight = (int) (bmp.Height * scale);
				if (pHeight >  preferredHeight) 
				{
					scale  = (float) preferredHeight / (float) bmp.Height;
					pHeight = preferredHeight;
					pWidth = (int) (bmp.Width * scale);
				}
				return new Rectangle(x, y, pWidth, pHeight);
			}

			throw new ArgumentException("preferredWidth cannot be <= 0", "preferredWidth");			
		}

		/// <summary>
		/// Scale a bitmap image to fit in a specified width
		/// </summary>
		/// <param name="bmp">bitmap image to scale</param>
		/// <param name="MarginBounds">destination rect</param>
		/// <returns></returns>
		public static Rectangle GetScaledRect(Bitmap bmp, Rectangle MarginBounds)
		{
			int pWidth = Math.Min(MarginBounds.Width, bmp.Width);

			float scale = (float) pWidth / (float)bmp.Width;
			int pHeight = (int) (bmp.Height * scale);

			return new Rectangle(0, 0, pWidth, pHeight);
		}
	}
}
