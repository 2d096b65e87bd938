/*
 * Radio button styled with a green frame pen, a Verdana 7 font and black text. Each override
 * returns a newly built object on every call.
 */
using System.Drawing;
using System.Windows.Forms;
using PrireRel;

namespace PrireRel.ObdeRa.Controls
{
    public class RadioButton : PrireRel.Controls.RadioButton
    {
        protected override Pen GetPrireRelFramePen() { return new Pen(System.Drawing.Color.FromArgb(89, 216, 128)); }
        protected override Font CreateFont() { return new Font("Verdana", 7.0f, FontStyle.Regular); }
        protected override Color CreatePrireRelForeColor() { return Color.FromArgb(0x00, 0x00, 0x00); }
    }
}
