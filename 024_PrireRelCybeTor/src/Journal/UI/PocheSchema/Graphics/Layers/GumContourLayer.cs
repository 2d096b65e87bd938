/*
 * An editable gingival margin contour. As the base layer builds each ContourPoint, BindData moves
 * its points to the pixel values in the active dataset's Margo measure object for the current
 * view. Draw makes a fresh Margo pen for each paint and draws with it.
 */
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers
{
    /// <summary>
    /// An editable contour layer for the gingival margin.
    /// </summary>
    public class GumContourLayer : EditableContourLayer
    {
        public GumContourLayer(ILayerManager parent)
            : base(parent)
        {
        }

        public override LayerType GetLayerType()
        {
            return LayerType.MargoGingival;
        }
		
        protected override void BindData(ContourPoint cp)
        {
            // This runs once per ContourPoint, so the measure object is fetched again for every
            // point.
            MeasureObject mo = this.Parent.PocheDataManager.ActiveDataSet.GetMeasureObject(PocheObjectTypes.Margo, this.Parent.CurrentView);
            // If the returned object is not Margo data for the current view, the point keeps its
            // default positions.
            if (mo.ObjectType == PocheObjectTypes.Margo && mo.View == this.Parent.CurrentView)
            {
                // Teeth have three values keyed by location plus ".1", ".2" or ".3". Other
                // locations have one value keyed by the plain location.
                if (cp.IsTooth())
                {
                    cp.UpdateMovableObject(cp.Location + ".1", mo.GetPixelValue(cp.Location + ".1"), true);
                    cp.UpdateMovableObject(cp.Location + ".2", mo.GetPixelValue(cp.Location + ".2"), true);
                    cp.UpdateMovableObject(cp.Location + ".3", mo.GetPixelValue(cp.Location + ".3"), true);
                }
                else
                {
                    int i = mo.GetPixelValue(cp.Location);
                    cp.UpdateMovableObject(cp.Location, i, true);
                }
            }
        }

        public override void Draw(System.Drawing.Graphics g)
        {
            // The base Draw reads the pen through the Pen property, so it must be set in _pen
            // before base.Draw. It is disposed once drawing ends.
            _pen = Parent.DrawingHelper.CreatePen(DrawingTypes.Margo);
            base.Draw(g);
            _pen.Dispose();
        }
    }
}
