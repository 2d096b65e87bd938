/*
 * Draws a small triangle for a papilla and keeps it tied to a PapilObject. The constructor binds
 * the data object first. It then points the triangle down for an upper-mouth papilla and up
 * otherwise, and places a 16 by 16 box. Setting Direction or the location rebuilds the polygon
 * stored as GraphicsPath. Draw fills the triangle green when it is marked and then outlines it
 * with the placeholder pen when it is active, so the outline sits on top of the fill. Changes to
 * the data object repaint through the parent layer, while changes to IsActive and IsMarked go out
 * through the Invalidated event.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Drawing
{
    /// <summary>
    /// Summary description for PapilDrawing.
    /// </summary>
    public class PapilDrawing : BasicDrawing
    {
        #region Member Variables
        bool _isActive;
        bool _isMouseOver;
        PapilDirection _Direction;
        PapilObject _papil;
        #endregion

        /// <summary>
        /// Raised with the client rectangle when Invalidate runs and at least one handler is
        /// attached.
        /// </summary>
        public event InvalidateEventHandler Invalidated;  

        /// <summary>
        /// Width and Height come before Direction because setting Direction builds the path from
        /// the box edges. SetLocation runs last to rebuild the path at the given point, since the
        /// earlier path used the old Left and Top.
        /// </summary>
        public void InitDrawing(Point location, PapilDirection direction)
        {            
            Width = 16;
            Height = 16;            
            Visible = true;
            Direction = direction;
            SetLocation(location.X, location.Y);
        }
        
        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="p"></param>
        /// <param name="location"></param>
        public PapilDrawing(Point location, PapilObject p)            
        {
            // The data object is bound before InitDrawing, so the ValuesChanged subscription is in
            // place before any layout happens.
            this.Papil = p;
            if (p.IsUpperMouth())
            {
                // Upper-mouth papillae point down and lower ones point up, the opposite of the
                // choice DiastemaDrawing makes.
                InitDrawing(location, PapilDirection.ArrowDown);                
            }
            else
            {
                InitDrawing(location, PapilDirection.ArrowUp);                
            }           
        }
        

        /// <summary>
        /// Create Graphic Path s and Rules
        /// </summary>
        private void CreateGraphics()
        {
            GraphicsPath = getPath();
        }

        /// <summary>
        /// changes location
        /// </summary>
        /// <param name="x"></param>
        /// <param name="y"></param>
        public void SetLocation(int x, int y)
        {
            Left = x;
            Top = y;            
            CreateGraphics();
        }

        /// <summary>
        /// IsActive
        /// </summary>
        [DefaultValue(false)]
        public bool IsActive
        {
            get { return _isActive; }
            set
            {
                // The old value is kept so that a repaint is requested only when the flag actually
                // changes.
                bool tmp = _isActive;
                _isActive = value;
                if ( tmp != _isActive )
                {
                    Invalidate();
                }
            }
        }

        /// <summary>
        /// IsMouseOver
        /// </summary>
        [DefaultValue(false)]
        public bool IsMouseOver
        {
            get { return _isMouseOver; }
            set
            {
                bool tmp = _isMouseOver;
                _isMouseOver = value;
                // The cursor switches only on a transition: a hand on entry and the arrow on exit.
                // Parent must already be set.
                if (tmp != _isMouseOver)
                {
                    if (_isMouseOver)
                    {
                        Parent.SetCursor(Cursors.Hand);
                    }
                    else
                    {
                        Parent.SetCursor(Cursors.Arrow);
                    }
                }
            }
        }

        /// <summary>
        /// IsMarkd
        /// </summary>
        public bool IsMarked
        {
            get
            {
                return Papil.IsMarked;
            }
            set
            {
                // The mark is stored on the data object, and this drawing reads it back through
                // Papil. Invalidate then asks for a repaint of the box.
                Papil.IsMarked = value;
                Invalidate();
            }
        }

        /// <summary>
        /// Direction
        /// </summary>
        public PapilDirection Direction
        {
            get { return _Direction; }
            set
            {              
                _Direction = value;
                CreateGraphics();
            }
        }
  
        /// <summary>
        /// Draws object 
        /// </summary>
        /// <param name="g"></param>
        public override void Draw(System.Drawing.Graphics g)
        {
            // When the papilla is hidden, nothing is drawn. Otherwise the fill comes before the
            // active border, so the border stays visible over the green.
            if (Visible)
            {
                GraphicsPath gp = GetGraphicsPath();
                if (IsMarked)
                {
                    g.FillPath(Brushes.Green, gp);
                }
                if (IsActive)
                {
                    DrawActiveBorder(g);
                }
            }
        }

        /// <summary>
        /// Draws an active borded if this it set to IsActive
        /// </summary>
        /// <param name="g"></param>
        private void DrawActiveBorder(System.Drawing.Graphics g)
        {
            GraphicsPath gp = GetGraphicsPath();
            // Each call creates the pen from the grandparent's drawing helper and disposes it
            // before returning.
            Pen activePen = Parent.Parent.DrawingHelper.CreatePen(DrawingTypes.PapilPlaceHolder);
            g.DrawPath(activePen, gp);
            activePen.Dispose();
        }
       
        /// <summary>
        /// Generates the Papilpath
        /// </summary>
        /// <returns></returns>
        private GraphicsPath getPath()
        {
            GraphicsPath gp = new GraphicsPath();            
            gp.AddPolygon(getPoints());
            return gp;
        }

        /// <summary>
        /// Generates points to make the Triangle
        /// </summary>
        /// <returns></returns>
        private Point[] getPoints()
        {
            // The base corners come first and the apex last, inset 2 pixels from the top and
            // bottom edges. With Left 100, Top 40 and Width 16, ArrowUp puts the apex at (108, 42)
            // and the base on Bottom minus 2, while ArrowDown puts the base on row 42 and the apex
            // on Bottom minus 2.
            Point[] results = new Point[3];
            if (Direction == PapilDirection.ArrowUp)
            {
                results[0] = new Point(Left, Bottom - 2);
                results[1] = new Point(Right, Bottom - 2);
                results[2] = new Point(Left + Width / 2, Top + 2);
            }
            else
            {
                results[0] = new Point(Left, Top + 2);
                results[1] = new Point(Right, Top + 2);
                results[2] = new Point(Left + Width / 2, Bottom - 2);
            }
            return results;
        }

        public override void Dispose()
        {
            base.Dispose();
        }

        /// <summary>
        /// Invalidates the any objects that are displayed the this object
        /// </summary>
        public void Invalidate()
        {
            // Without subscribers nothing is reported, and no repaint comes from this call.
            if (Invalidated != null)
            {
                InvalidateEventArgs ev = new InvalidateEventArgs(GetClientRect());
                Invalidated(this, ev);                
            }
        }

        #region Properties
        // Papil
        /// <summary>
        /// Papil represented by this diagram
        /// </summary>
		public PapilObject Papil
        {
            get { return _papil; }
            set { 
                // Each assignment subscribes to the new object's ValuesChanged event; no handler
                // is removed here.
                _papil = value;
                _papil.ValuesChanged += new EventHandler(_papil_ValuesChanged);
            }
        }

        /// <summary>
        /// Fires when the Papil have been changed.
        /// The call Invalidate
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void _papil_ValuesChanged(object sender, EventArgs e)
        {
            // Repaints through the parent layer rather than the Invalidated event, so Parent must
            // be set before the data object changes.
            Parent.Invalidate(GetClientRect());
        }
        #endregion
    }
}
