using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers
{
    /// <summary>
    /// A layer for managing simple horizontal lines.
    /// </summary>
    public class HorizontalLinesLayer : BasicLayer
    {
        #region Constructors (1) 

        /// <summary>
        /// Create a HorizontalGuideLines layer
        /// </summary>
        /// <param name="parent">The ILayerManager object that is the parent of this layer</param>
        public HorizontalLinesLayer(ILayerManager parent)
            : base(parent)
        {
        }

        #endregion Constructors 

        #region Public Methods (4) 

        /// <summary>
        /// Return the layer type of this layer
        /// </summary>
        /// <returns></returns>
        public override LayerType GetLayerType()
        {
            return LayerType.HorizontalGuideLines;
        }

        /// <summary>
        /// Draw our lines
        /// </summary>
        /// <param name="g"></param>
        public override void Draw(System.Drawing.Graphics g)
        {
            //get the current bounds
            Rectangle rt = GetBounds();

            //map up to appropriate coordinate system
            rt = Parent.DrawingHelper.MapRectangle(Transformation.World, rt);

            // The lines start at the zero point of the current view
            int pt = PocheUtils.GetZeroPoint(Parent.CurrentView);

            Pen p = Parent.DrawingHelper.CreatePen(DrawingTypes.HorizontalLines);

            // The spacing is 10 units, growing away from the zero point in the direction of the
            // jaw being shown.
            int amt = 10;
            // displace up or down based on whether this is viewing the top or bottom jaws
            if (Parent.CurrentView == ViewType.UpperJaw_FrontView || Parent.CurrentView == ViewType.UpperJaw_RearView)
            {
                // The upper jaw views draw the lines upward from the zero point, for example zero
                // at 200 gives 200, 190, …, 130.
                amt = -10;
            }
            else
            {
                amt = 10;

            }

            // Increase the points mapped on the Y access by 10 each time we draw a line
            for (int i=0; i<8; i++)
            {
                // Eight lines: i runs from 0 to 7, so the last line is 70 units from the zero
                // point.
                int y = pt + amt*i;

                // Draw the lines ... note the X access starts at 1 and ends at rect width - 2 .. this is so we don't 
                // touch the border of our bounding rectangle
                g.DrawLine(p, 1, y, rt.Width - 2, y);
            }

            // The pen comes from CreatePen and is owned by this method, so it is disposed after
            // drawing.
            p.Dispose();
        }

        #endregion Public Methods 
    }
}
