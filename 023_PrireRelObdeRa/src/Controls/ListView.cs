/*
 * Styles the base list view with black text, grid lines and Verdana 7 fonts for both rows and
 * header. The rows alternate between white and Colors.SundAlternativeGreen. Every Create… override
 * builds a new brush, pen or font on each call.
 */
using System.Drawing;

namespace PrireRel.ObdeRa.Controls
{
   public class ListView : PrireRel.Controls.ListView
    {
       public ListView()
       {
           this.ForeColor = System.Drawing.Color.Black;
           GridLines = true;
           // AltColor1 and AltColor2 form the alternating pair: plain white and the shared green
           // from Colors.
           AltColor1 = System.Drawing.Color.FromArgb(255, 255, 255);
           AltColor2 = Colors.SundAlternativeGreen;
       }
       

       protected override Brush CreateFontBrush()
       {
           return new SolidBrush(System.Drawing.Color.Black);
       }
       protected override Brush CreateSelectedFontBrush()
       {
           // Selected text is drawn in orange-red (243, 77, 0), while unselected text stays black.
           return new SolidBrush(System.Drawing.Color.FromArgb(243, 77, 0));      
       }
       protected override Font CreateFont()
       {
           return new Font("Verdana", 7.0f, FontStyle.Regular);
       }
       protected override Font CreateHeaderFont()
       {
           return new Font("Verdana", 7.0f, FontStyle.Regular);
       }
       protected override Pen CreateBorderPen()
       {
           return new Pen(System.Drawing.Color.FromArgb(89, 216, 128));
       }
       protected override Brush CreateBackColorBrush()
       {
           return new SolidBrush(Colors.SundAlternativeGreen);
       }
    }
}
