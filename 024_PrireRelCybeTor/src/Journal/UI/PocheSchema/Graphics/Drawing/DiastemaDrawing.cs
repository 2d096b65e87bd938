/*
 * Draws a small triangular marker for a diastema and keeps it in step with its DiastemaObject. The
 * constructor binds the data object first. It then points the triangle up for an upper-mouth
 * diastema and down otherwise, and sizes and places a 16 by 16 box. Setting Direction or the
 * location rebuilds the polygon stored as GraphicsPath. Draw adds a placeholder outline when the
 * marker is active and a thick open polyline when it is marked. Changes to the data object repaint
 * through the parent layer, while changes to IsActive and IsMarked go out through the Invalidated
 * event.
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
    /// Summary description for DiastemaDrawing.
    /// </summary>
    public class DiastemaDrawing : BasicDrawing
    {
        #region Member Variables 
        bool _isActive;
        bool _isMouseOver;
        PapilDirection _Direction;
        DiastemaObject _diastema;
        #endregion

        /// <summary>
        /// Raised with this drawing's client rectangle when Invalidate runs and at least one
        /// handler is attached.
        /// </summary>
        public event InvalidateEventHandler Invalidated;
 

        /// <summary>
        /// Width and Height are set before Direction, because setting Direction builds the path
        /// from the box edges. That path still uses the old Left and Top, so SetLocation runs last
        /// and rebuilds it at the given point.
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
        public DiastemaDrawing(Point location, DiastemaObject p)            
        {
            // The data object is bound before InitDrawing, so the ValuesChanged subscription
            // exists from the start. Upper-mouth diastemas get ArrowUp, the opposite of the choice
            // PapilDrawing makes.
            this.Diastema = p;
            if (p.IsUpperMouth())
            {
                InitDrawing(location, PapilDirection.ArrowUp);                
            }
            else
            {
                InitDrawing(location, PapilDirection.ArrowDown);                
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
        /// IsActive
        /// </summary>
        [DefaultValue(false)]
        public bool IsActive
        {
            get { return _isActive; }
            set
            {
                // The old value is kept so that Invalidate fires only on an actual change;
                // assigning the same value again causes no repaint.
                bool tmp = _isActive;
                _isActive = value;
                if (tmp != _isActive)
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
                // The cursor changes only on a transition: entering shows a hand and leaving
                // restores the arrow. Parent must be set before this runs.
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
                return Diastema.IsMarked;
            }
            set
            {
                // The mark is stored on the data object rather than in this drawing, and
                // Invalidate then reports the box for a repaint.
                Diastema.IsMarked = value;                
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
            // An inactive, unmarked diastema draws nothing. When both flags are set, the active
            // outline goes down first and the marked lines are drawn over it.
            if (Visible)
            {
                if (IsActive)
                {
                    DrawActiveBorder(g);
                }
                if (IsMarked)
                {
                    DrawMarked(g);
                }
            }
        }

        private void DrawMarked(System.Drawing.Graphics g)
        {
            // Each call creates a pen from the grandparent's drawing helper, widens it to 2 and
            // disposes it before returning.
            Pen pen = Parent.Parent.DrawingHelper.CreatePen(DrawingTypes.Diastema);
            pen.Width = 2.0f;
            Point[] points = getPoints();
            // Only the segments between consecutive points are drawn, and the base from the last
            // point back to the first is not. For ArrowUp this gives a caret running from the left
            // foot to the apex to the right foot.
            for (int i = 0; i < points.Length - 1; i++)
            {
                g.DrawLine(pen, points[i], points[i + 1]);
            }
            pen.Dispose();
        }    

        /// <summary>
        /// Draws an active borded if this it set to IsActive
        /// </summary>
        /// <param name="g"></param>
        private void DrawActiveBorder(System.Drawing.Graphics g)
        {
            Pen activePen = Parent.Parent.DrawingHelper.CreatePen(DrawingTypes.DiastemaPlaceHolder);
            // The outline strokes the closed polygon from GraphicsPath, base included, unlike the
            // open caret drawn for the mark.
            GraphicsPath gp = GetGraphicsPath();
            g.DrawPath(activePen, gp);
            activePen.Dispose();
        }

        /// <summary>
        /// Generates the Diastema path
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
            // The triangle spans the full width and is inset 2 pixels from the top and bottom
            // edges. With Left 100, Top 40 and Width 16, ArrowUp puts the base corners at Left and
            // Right on Bottom minus 2 and the apex at (108, 42). ArrowDown moves the apex to the
            // bottom edge.
            Point[] results = new Point[3];
            if (Direction == PapilDirection.ArrowUp)
            {
                results[0] = new Point(Left, Bottom - 2);
                results[1] = new Point(Left + Width / 2, Top + 2);
                results[2] = new Point(Right, Bottom - 2);

            }
            else
            {
                results[0] = new Point(Left, Top + 2);
                results[1] = new Point(Left + Width / 2, Bottom - 2);
                results[2] = new Point(Right, Top + 2);
            }
            return results;
        }

        /// <summary>
        /// Invalidates the any objects that are displayed the this object
        /// </summary>
        public void Invalidate()
        {
            // Without subscribers nothing is reported, and the caller gets no repaint from this
            // method.
            if (Invalidated != null)
            {
                InvalidateEventArgs ev = new InvalidateEventArgs(GetClientRect());
                Invalidated(this, ev);
            }
        }

        /// <summary>
        /// changes location
        /// </summary>
        /// <param name="x"></param>
        /// <param name="y"></param>
        public void SetLocation(int x, int y)
        {
            // The polygon is stored in absolute coordinates taken from Left and Top, so it must be
            // rebuilt after every move.
            Left = x;
            Top = y;            
            CreateGraphics();
        }     


        #region Properties
        /// <summary>
        /// Diastema represented by this diagram
        /// </summary>
        public DiastemaObject Diastema
        {
            get { return _diastema; }
            set { 
                // Each assignment subscribes to the new object's ValuesChanged event; no handler
                // is removed here.
                _diastema = value;
                _diastema.ValuesChanged += new EventHandler(_diastema_ValuesChanged);
            }
        }

        /// <summary>
        /// Fires when the Diastema have been changed.
        /// The call Invalidate
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void _diastema_ValuesChanged(object sender, EventArgs e)
        {
            // Repaints through the parent layer instead of the Invalidated event, so it works
            // without subscribers but needs Parent to be set.
            Parent.Invalidate(GetClientRect());
        }
        #endregion
    }
}
