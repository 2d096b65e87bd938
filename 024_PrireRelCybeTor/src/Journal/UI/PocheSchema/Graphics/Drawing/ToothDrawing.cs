using System;
using System.Drawing;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Drawing
{
    /// <summary>
    /// Summary description for ToothDrawing.
    /// </summary>
    // Used for drawing a tooth
    public class ToothDrawing : BasicDrawing
    {
        #region Member variables
        PolylineCollection polylines;
        RectangleF toothBounds;
        ToothObject _tooth;       
        #endregion

        #region Properties
        /// <summary>
        /// Tooth represented by this diagram
        /// </summary>
		public ToothObject Tooth
        {
            get { return _tooth; }
            set { 
                _tooth = value;
                // The setter subscribes on every assignment, so the tooth must not be null.
                _tooth.ValuesChanged += new EventHandler(_tooth_ValuesChanged);
            }
        }
        #endregion

        #region Constructor
        public ToothDrawing(ToothObject t, ILayer parent)
        {
            this.Tooth = t;
            // Parent must be set before calculateTooth, which reads the current view through
            // Parent.Parent.
            this.Parent = parent;            
            calculateTooth();          
        }
        #endregion

        #region Dispose
        public override void Dispose()
        {
            base.Dispose();
            polylines.Clear();
        }
        #endregion
        #region Private/Protected methods
        /// <summary>
        /// Takes the tooth coordinates and calculates the path.
        /// </summary>
        private void calculateTooth()
        {            
            polylines = DefaultValues.GetPolylinesForTooth(Tooth.Location, Parent.Parent.CurrentView);
        }


        #endregion
        /// <summary>
        /// Sets the location of the graphics 
        /// Considdering left-offsetting contained tooth graphics.
        /// </summary>
        /// <param name="_x">left</param>
        /// <param name="_y">top</param>
        public void SetLocation(int _x, int _y)
        {
            // This first value is overwritten a few lines below before it is ever used.
            int offseting = Left - _x;
            Left = _x;
            Top = _y;
            RectangleF r = polylines.CalcBounds();
            Width = (int)(r.Width + 2);
            // The height is fixed at 160 pixels whatever the polyline bounds are.
            Height = 160;
            // The polylines are shifted so that their left edge lands on Left. For a box at X 40
            // and Left 100, they move right by 60.
            offseting = (int)(Left - r.X);
            polylines.Offset(offseting, 0);
            toothBounds = polylines.CalcBounds();            
        }

        /// <summary>
        /// Sets the center location of the graphics.
        /// Considdering left-offsetting contained tooth graphics.
        /// </summary>
        /// <param name="x">horizontal center position</param>
        /// <param name="y">top</param>
        public void SetCenterLocation(int x, int y)
        {
            RectangleF r = polylines.CalcBounds();
            // Centring uses the width before the move. A 30 pixel wide tooth centred at 200 gets
            // Left 185.
            x = (int)(x - r.Width / 2);
            SetLocation(x, y);
        }

        /// <summary>
        /// Draws graphic
        /// </summary>
        /// <param name="g"></param>
        public override void Draw(System.Drawing.Graphics g)
        {            
            Drawtooth(g);
            // The deleted and implant marks are drawn after the outline so that they appear on top
            // of it.
            if (Tooth.IsDeleted)
            {
                DrawDeletedMark(g);
            }
            if (Tooth.IsImplant)
            {
                DrawImplantMark(g);
            }
        }
        
        /// <summary>
        /// Draws a rectangle around the tooth
        /// </summary>
        /// <param name="g"></param>
        protected void DrawToothBounds(System.Drawing.Graphics g)
        {
            Rectangle r = GetClientRect();
            r.Width -= 1;
            r.Height -= 1;
            Pen p = Parent.Parent.DrawingHelper.CreatePen(DrawingTypes.Black);
            g.DrawRectangle(Pens.Black, r);
            p.Dispose();
        }

        /// <summary>
        /// Draws an implant mark over the tooth
        /// </summary>
        /// <param name="g"></param>
        private void DrawImplantMark(System.Drawing.Graphics g)
        {            
            RectangleF r = GetClientRect();
            // The implant box spans only the tooth outline horizontally, but the full drawing
            // height minus 2 pixels so the bottom edge stays inside.
            r.X = toothBounds.X;
            r.Width = toothBounds.Width;
            r.Height -= 2;
            Pen p = Parent.Parent.DrawingHelper.CreatePen(DrawingTypes.ToothImplant);
            g.DrawRectangle(p, r.Left, r.Top, r.Width, r.Height);
            p.Dispose();
        }

        /// <summary>
        /// Draws an deleted mark over the tooth
        /// </summary>
        /// <param name="g"></param>
        private void DrawDeletedMark(System.Drawing.Graphics g)
        {
            RectangleF r = GetClientRect();
            Pen p = Parent.Parent.DrawingHelper.CreatePen(DrawingTypes.ToothDeleteMark);
            g.DrawLine(p, r.Left, r.Top, r.Right, r.Bottom);
            g.DrawLine(p, r.Left, r.Bottom, r.Right, r.Top);
            p.Dispose();
        }

        /// <summary>
        /// Draw the tooth using the polylines
        /// </summary>
        /// <param name="g"></param>
        private void Drawtooth(System.Drawing.Graphics g) 
        {   
            Pen p= Parent.Parent.DrawingHelper.CreatePen(DrawingTypes.Tooth);
            foreach (Polyline polyline in polylines.Values) 
            {
                polyline.Draw(g, p);
            }
            p.Dispose();
        }

        /// <summary>
        /// Fires when the tooth object values have changed.
        /// Then call Invalidate
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void _tooth_ValuesChanged(object sender, EventArgs e)
        {            
            Parent.Invalidate(GetClientRect());
        }

        
    }

}
