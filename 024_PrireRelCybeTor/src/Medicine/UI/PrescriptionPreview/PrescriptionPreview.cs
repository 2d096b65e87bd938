/*
 * Draws a prescription from top to bottom on any Graphics. PrintContents walks the public fields,
 * writing each section at a running y and skipping any that is null or empty; Print drives the
 * same method through a PrintDocument. The fields must be set before drawing.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Drawing.Printing;
using PrireRel.Interfaces;
using PrireRel.CybeTor.Drug.DL;

namespace PrireRel.CybeTor.Medicine.UI.PrescriptionPreview
{
  /// <summary>
  /// Lays out a prescription (patient, pharmacy, one block per ordination, notes) on a Graphics:
  /// the preview panel of M160C or a printed page.
  /// </summary>
  public class PrescriptionPreview
  {
    /// <summary>
    /// The caller sets these fields; ordinationList must hold only OrdinationObject items, since
    /// the loop casts each one.
    /// </summary>
    public IPatient patient;
    public ArrayList ordinationList;
    public PrescriptionObject prescription;

    public void PrintContents(Graphics graphics, Rectangle bounds)
    {
      // The fonts live only for this call and are disposed at its end.
      using (Font font = new Font("Verdana", 9F))
      using (Font boldFont = new Font("Verdana", 9F, FontStyle.Bold))
      {
        float y = bounds.Top + 10;
        float left = bounds.Left + 10;
        // Each line of text moves y down by the font height plus 2; a section ends with an extra
        // blank line (2 * lineHeight).
        float lineHeight = font.GetHeight(graphics) + 2;

        graphics.DrawString("Recept", boldFont, Brushes.Black, left, y);
        y += 2 * lineHeight;
        if (patient != null)
        {
          graphics.DrawString(patient.PersonFullName + "  " + patient.PersonCpr, font, Brushes.Black, left, y);
          y += lineHeight;
          graphics.DrawString(patient.PersonAddress, font, Brushes.Black, left, y);
          y += 2 * lineHeight;
        }
        if (prescription != null && !string.IsNullOrEmpty(prescription.PharmacyName))
        {
          graphics.DrawString("Apotek: " + prescription.PharmacyName, font, Brushes.Black, left, y);
          y += lineHeight;
          graphics.DrawString(prescription.PharmacyAddress + " " + prescription.PharmacyZipCity, font, Brushes.Black, left, y);
          y += 2 * lineHeight;
        }
        if (ordinationList != null)
        {
          foreach (OrdinationObject ordination in ordinationList)
          {
            graphics.DrawString(ordination.DrugName + " " + ordination.DrugForm + " " + ordination.DrugStrength, boldFont, Brushes.Black, left, y);
            y += lineHeight;
            graphics.DrawString(ordination.NumPackages + " x " + ordination.PackageSize, font, Brushes.Black, left, y);
            y += lineHeight;
            graphics.DrawString(ordination.DosageName, font, Brushes.Black, left, y);
            y += lineHeight;
            graphics.DrawString(ordination.IndicationName, font, Brushes.Black, left, y);
            y += 2 * lineHeight;
          }
        }
        if (prescription != null && !string.IsNullOrEmpty(prescription.Notes))
        {
          // The notes get the rest of the area, 10 in from each side and down to the bottom edge,
          // so long text wraps and whatever does not fit is cut off.
          graphics.DrawString(prescription.Notes, font, Brushes.Black, new RectangleF(left, y, bounds.Width - 20, bounds.Bottom - y));
        }
      }
    }

    public void Print()
    {
      PrintDocument document = new PrintDocument();
      // Each page is drawn inside the printer margins; HasMorePages is never set, so a single page
      // is printed.
      document.PrintPage += delegate(object sender, PrintPageEventArgs e) { PrintContents(e.Graphics, e.MarginBounds); };
      document.Print();
    }
  }
}
