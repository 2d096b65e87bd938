using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace PrireRel.Controls
{
	/// <summary>
	/// Prints a picture of a form: the form is drawn to a bitmap and printed on one page, scaled to
	/// fit inside the margins. The user picks the printer first.
	/// </summary>
	public class PrintProvider : Component
	{
		private Bitmap image;

		public PrintProvider()
		{
		}

		public PrintProvider(IContainer container)
		{
			container.Add(this);
		}

		public void print(Form form)
		{
			image = new Bitmap(form.Width, form.Height);
			form.DrawToBitmap(image, new Rectangle(0, 0, form.Width, form.Height));
			try
			{
				using (PrintDocument document = new PrintDocument())
				using (PrintDialog dialog = new PrintDialog())
				{
					document.DocumentName = form.Text;
					document.DefaultPageSettings.Landscape = form.Width > form.Height;
					document.PrintPage += new PrintPageEventHandler(document_PrintPage);
					dialog.Document = document;
					if (dialog.ShowDialog(form) == DialogResult.OK)
						document.Print();
				}
			}
			finally
			{
				image.Dispose();
				image = null;
			}
		}

		private void document_PrintPage(object sender, PrintPageEventArgs e)
		{
			Rectangle bounds = e.MarginBounds;
			float scale = Math.Min(1f, Math.Min((float)bounds.Width / image.Width, (float)bounds.Height / image.Height));
			e.Graphics.DrawImage(image, bounds.Left, bounds.Top, image.Width * scale, image.Height * scale);
			e.HasMorePages = false;
		}
	}
}
