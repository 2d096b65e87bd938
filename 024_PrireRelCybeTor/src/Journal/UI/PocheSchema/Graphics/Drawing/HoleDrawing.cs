/*
 * Draws a hole marker as a 16-pixel circle centered on a point of a tooth and cycles its state
 * with Toggle. The constructor maps the hole's tooth-relative point into layer coordinates through
 * the grandparent and builds an ellipse path from the box as the shape. The marked and filled
 * states are stored on the HoleObject; only the active and mouse-over states are kept in this
 * drawing. Draw adds a highlight ring when the hole is active, then a black circle, filled or
 * outlined, inset by 3 pixels when it is marked.
 */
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
	/// Summary description for HoleDrawing.
	/// </summary>
	public class HoleDrawing: BasicDrawing
    {
        #region Member Variables
        const int HOLE_SIZE = 16;
        HoleObject _hole;        
        bool _isActive;
        bool _isMouseOver;
        #endregion

        /// <summary>
        /// Raised with the client rectangle when Invalidate runs and a handler is attached.
        /// </summary>
        public event InvalidateEventHandler Invalidated;


        public HoleObject Hole
        {
            get { return _hole; }
            set{_hole = value;}
        }

        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="hole"></param>
        public HoleDrawing(ILayer parent, HoleObject hole)
        {
            // Parent must be assigned before the mapping call, which goes through Parent.Parent.
            // Example: a mapped point of (200, 80) gives Left 192 and Top 72, so the 16 by 16 box
            // is centered on that point.
            Hole = hole;                                  
            Parent = parent;
            Point p = Parent.Parent.MapToothPointToLayer(Hole.HolePoint, Hole.Tooth);
            Left = p.X - HOLE_SIZE/2;
            Top = p.Y - HOLE_SIZE/2;
            Width = HOLE_SIZE;
            Height = HOLE_SIZE;            

            // The ellipse is computed once from the box here. The constructor is the only place in
            // this class that sets Left and Top, and the path is not rebuilt anywhere else.
            GraphicsPath = new GraphicsPath();
            GraphicsPath.AddEllipse(GetClientRect());
        }

        /// <summary>
        /// IsFilledCircle
        /// </summary>
        public bool IsFilledCircle
        {
            get
            {
                return Hole.IsFilledCircle;
            }
            set
            {
                Hole.IsFilledCircle = value;                
                Invalidate();
            }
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
                // This setter does not call Invalidate, so a change shows only at the next repaint
                // that something else triggers.
                _isActive = value;               
            }
        }
       

        public bool IsMarked
        {
            get
            {
                return Hole.IsMarked;
            }
            set
            {
                // This setter does not invalidate either. Toggle calls Invalidate itself after
                // changing this value.
                Hole.IsMarked = value;               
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
        /// toggled and object
        /// Black -> Circle -> Deselect
        /// </summary>
        public void Toggle()
        {
            // Cycles through three states. An unmarked hole becomes a marked outline, an outline
            // becomes filled, and a filled hole returns to unmarked with the fill cleared.
            // Example: starting unmarked, three calls give outline, filled, then unmarked.
            if( IsMarked )
            {
                if( IsFilledCircle )
                {
                    IsFilledCircle = false;
                    IsMarked = false;
                }                 
                else
                {
                    IsFilledCircle = true;
                }
            }
            else
            {                
                IsMarked = true;
                IsFilledCircle = false;
            }
            // Ensures a repaint even on steps where only IsMarked changed, because that setter
            // does not invalidate.
            Invalidate();            
        }


        /// <summary>
        /// Invalidates the any objects that are displayed the this object
        /// </summary>
        public void Invalidate()
        {
            if (Invalidated != null)
            {
                InvalidateEventArgs ev = new InvalidateEventArgs(GetClientRect());
                Invalidated(this, ev);
            }
        }


       

        /// <summary>
        /// Draws object 
        /// </summary>
        /// <param name="g"></param>
        public override void Draw(System.Drawing.Graphics g)
        {
            
            Rectangle r = GetClientRect();
          

            // The highlight ring is drawn on the full 16-pixel box, outside the inset mark circle.
            if (this.IsActive)
            {
                Pen activePen = Parent.Parent.DrawingHelper.CreatePen(DrawingTypes.HighLight);
                g.DrawEllipse(activePen, r);
                activePen.Dispose();
            }

            RectangleF fr = (RectangleF)GetClientRect();
            float inflateValue = 3.0f;
            // Inflating by minus 3 shrinks each side by 3 pixels, so a 16-pixel box gives a
            // 10-pixel circle inside the highlight ring.
            fr.Inflate(-1.0f * inflateValue, -1.0f * inflateValue);

            if (this.IsMarked)
            {
                if (this.IsFilledCircle)
                {
                    g.FillEllipse(Brushes.Black, fr);
                }
                else
                {
                    g.DrawEllipse(Pens.Black, fr);
                }
            }
        }       
    }
}
