/*
 * A read-only cement line contour that reuses all of EditableContourLayer's building and drawing.
 * It gives tooth points the default positions and turns off dragging.
 */
using System;
using System.Drawing;
using System.Collections;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers
{
    /// <summary>
    /// A cement line contour layer that cannot be edited.
    /// </summary>
    public class FixedContourLayer : EditableContourLayer
    {
        public FixedContourLayer(ILayerManager parent)
            : base(parent)
        {
            this._pen = Pens.Black;
        }

        public override LayerType GetLayerType()
        {
            return LayerType.CementLine;
        }

        protected override void InitContourPoint(ContourPoint cp)
        {
            try
            {
                Hashtable table = DefaultValues.GetMappedDefaultCementLine(Parent);
                // Only locations in the default cement line table that are also teeth get the
                // three points ".1", ".2" and ".3". Any other location gets no movable objects.
                if (table.ContainsKey(cp.Location) && cp.IsTooth())
                {
                    Point[] pts = (Point[])table[cp.Location];
                    cp.SetMovableObject(cp.Location + ".1", pts[0]);
                    cp.SetMovableObject(cp.Location + ".2", pts[1]);
                    cp.SetMovableObject(cp.Location + ".3", pts[2]);
                }
            }
            catch (Exception e)
            {
                // A failure, such as a default array with fewer than three points, is written to
                // the console and swallowed, so building the contour goes on.
                Console.Write(e);
            }
        }

        /// <summary>
        /// Returning false makes the base mouse handlers return at once, and Draw passes false to
        /// DrawCurve.
        /// </summary>
        protected override bool IsEditable()
        {
            return false;
        }
    }
}
