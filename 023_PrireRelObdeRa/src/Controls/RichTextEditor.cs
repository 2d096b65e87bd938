/*
 * Rich text editor given a Verdana 7 font, a green frame and a pale green surface. Reading
 * PrireRelFont builds a new Font every time.
 */
using System.Drawing;
using System.Windows.Forms;
using PrireRel;

namespace PrireRel.ObdeRa.Controls
{
    public class RichTextEditor : PrireRel.Controls.RichTextEditor
    {
        protected override Font PrireRelFont { get { return new Font("Verdana", 7.0f, FontStyle.Regular); } }
        protected override Color PrireRelFrameColor { get { return System.Drawing.Color.FromArgb(89, 216, 128); } }
        protected override Color PrireRelSurfaceColor { get { return System.Drawing.Color.FromArgb(248, 254, 245); } }
    }
}
