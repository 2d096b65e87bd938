/*
 * Builds and draws up to three T-shaped poche marks for one tooth. Each mark starts at a root
 * point, runs vertically by a height in pixels and ends in a crossbar 8 pixels wide. AssignValues
 * reads the heights from a MeasureObject using keys made from the tooth name plus 1, 2 and 3. The
 * roots are assigned from outside. Refresh, or the first Draw, turns the roots and heights into a
 * GraphicsPath, keeping only heights that the layer manager accepts as valid. Draw strokes the
 * path with the Pen only when at least one mark was added.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Drawing
{
    public class PocheDrawing : BasicDrawing 
    {
        #region Member Variables
        /// <summary>
        /// Half the crossbar width: the bar runs from x minus 4 to x plus 4, so 8 pixels in all.
        /// </summary>
        const int POCHE_T_WIDTH = 4;
        /// <summary>
        /// The pen is assigned from outside, and this class does not dispose it.
        /// </summary>
        public Pen Pen;
        int _pocheHeight1;
        int _pocheHeight2;
        int _pocheHeight3;
        string _toothName;        
        Point _root1;
        Point _root2;
        Point _root3;       

        /// <summary>
        /// The constructor and Refresh set this to false so that the path gets rebuilt. Changing
        /// heights or roots through their setters does not clear it, so Refresh is needed after
        /// such changes.
        /// </summary>
        bool _IsPathCalculated;
        #endregion

        #region Properties
        // PocheHeight1
        // The Pocheheight in pixels
        public int PocheHeight1
        {
            get { return _pocheHeight1; }
            set { _pocheHeight1 = value; }
        }

        // PocheHeight2
        // The Pocheheight in pixels
        public int PocheHeight2
        {
            get { return _pocheHeight2; }
            set { _pocheHeight2 = value; }
        }

        // PocheHeight3
        // The Pocheheight in pixels
        public int PocheHeight3
        {
            get { return _pocheHeight3; }
            set { _pocheHeight3 = value; }
        }

        // ToothName
        public string ToothName
        {
            get { return _toothName; }
            set { _toothName = value; }
        }

        // The Root1 Point in local coordinates
        // Change should be done on layer level
        public Point Root1
        {
            get { return _root1; }
            set { _root1 = value; }
        }

        // Root2
        // The Root2 Point in local coordinates
        // Change should be done on layer level
        public Point Root2
        {
            get { return _root2; }
            set { _root2 = value; }
        }

        // Root3
        // The Root3 Point in local coordinates
        // Change should be done on layer level
        public Point Root3
        {
            get { return _root3; }
            set { _root3 = value; }
        }

        // IsPathCalculated
        // recalculate path, due to coordinates are changed.
        public bool IsPathCalculated
        {
            get { return _IsPathCalculated; }
            set { _IsPathCalculated = value; }
        }
        #endregion

        #region Constructor
        public PocheDrawing(string tooth, System.Drawing.Pen pen)
        {
            ToothName = tooth;
            IsPathCalculated = false;
            Pen = pen;
        }
        #endregion

        #region Methods
        /// <summary>
        /// LayerManager
        /// </summary>
        private ILayerManager _layerManager;
        public ILayerManager LayerManager
        {
            get
            {
                return _layerManager;
            }
            set
            {
                _layerManager = value;
            }
        }

        /// <summary>
        /// Draws a poche mark at root.
        /// </summary>
        /// <param name="gp"></param>
        /// <param name="root"></param>
        /// <param name="pocheHeight"></param>
        private void addPochemark(GraphicsPath gp, Point root, int pocheHeight)
        {
            int x = root.X;
            int y = root.Y;

            // The stem and the crossbar are each closed as a separate figure, so marks never join
            // one another. Example: root (50, 30) and height 12 give a stem from (50, 30) to (50,
            // 42) and a bar from (46, 42) to (54, 42).
            gp.AddLine(x, y, x, y + pocheHeight);
            gp.CloseFigure();

            gp.AddLine(x - POCHE_T_WIDTH, y + pocheHeight, x + POCHE_T_WIDTH, y + pocheHeight);
            gp.CloseFigure();
        }

        private bool _hasPocheMarks;
        /// <summary>
        /// Creates a Graphic path from points.
        /// </summary>
        private void calculatePath()
        {
            // A fresh path is started so that a mark whose height has become invalid disappears.
            // LayerManager must be set before this runs.
            GraphicsPath = new GraphicsPath();
            _hasPocheMarks = false;
            
            if (LayerManager.IsValidPocheMark(this.PocheHeight1))
            {
                addPochemark(GraphicsPath, this.Root1, this.PocheHeight1);
                _hasPocheMarks = true;
            }

            if (LayerManager.IsValidPocheMark(this.PocheHeight2))
            {
                addPochemark(GraphicsPath, this.Root2, this.PocheHeight2);
                _hasPocheMarks = true;
            }

            if (LayerManager.IsValidPocheMark(this.PocheHeight3))
            {
                addPochemark(GraphicsPath, this.Root3, this.PocheHeight3);
                _hasPocheMarks = true;
            }

            // The flag is set even when no mark was valid, so Draw does not rebuild the path again
            // until Refresh clears it.
            IsPathCalculated = true;
        }

        public void AssignValues(MeasureObject mo)
        {
            if (mo != null)
            {
                // Keys are the tooth name, a dot, then 1, 2 or 3; for a tooth named 16 that gives
                // 16.1, 16.2 and 16.3. A null measure leaves the previous heights unchanged.
                this.PocheHeight1 = mo.GetPixelValue(ToothName + "." + 1);
                this.PocheHeight2 = mo.GetPixelValue(ToothName + "." + 2);
                this.PocheHeight3 = mo.GetPixelValue(ToothName + "." + 3);
            }

        }

        public void Refresh()
        {
            IsPathCalculated = false;
            calculatePath();
        }

        public override void Draw(System.Drawing.Graphics g)
        {
            // Any exception during drawing is written to the console and swallowed, so when
            // PocheLineDrawing loops over the teeth, one failing tooth does not stop the others
            // from painting.
            try
            {
                if (Visible)
                {
                    if (!IsPathCalculated)
                    {
                        calculatePath();
                    }

                    if (HasPocheMarks)       
                    {
                        g.DrawPath(Pen, GetGraphicsPath());
                    }
                }
            }
            catch (System.Exception ex)
            {
                System.Console.Write(ex);
            }
        }

        public bool HasPocheMarks
        {
            get
            {
                return _hasPocheMarks;
            }
        }
        #endregion

        public RectangleF GetRegion()
        {
            // The width runs from Root1 to Root3 plus 10 pixels, and the height is fixed at 100,
            // starting at Root1. Example: Root1 (50, 30) and Root3 (80, 35) give a 40 by 100
            // rectangle at (50, 30).
            Size s = new Size(this.Root3.X - this.Root1.X + 10, 100);

            RectangleF r = new RectangleF(this.Root1, s);

            return r;
        }
    }
}
