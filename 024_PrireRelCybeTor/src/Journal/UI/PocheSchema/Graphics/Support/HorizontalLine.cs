/*
 * Adds nothing to BasicDrawing: the constructor and Draw pass straight to the base class.
 */
using System.Drawing;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Drawing;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support
{
    public class HorizontalLine : BasicDrawing
    {
        public HorizontalLine()
            : base()
        {
        }

        public override void Draw(System.Drawing.Graphics g)
        {
            base.Draw(g);
        }
    }
}
