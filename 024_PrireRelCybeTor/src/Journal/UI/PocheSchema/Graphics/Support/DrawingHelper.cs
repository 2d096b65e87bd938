/*
 * Maps between control and drawing coordinates and picks drawing colours. Setting Zoom rebuilds
 * two scale matrices: PageMatrix scales by the zoom and WorldMatrix by its inverse. UnitMatrix
 * stays a fixed identity. MapMouseEvent uses WorldMatrix to turn control coordinates into drawing
 * coordinates. MapRectangle and MapLength use whichever matrix the Transformation selects, through
 * FindTransformedBounds. The helper owns its three matrices and frees them in Dispose.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support
{
    public class DrawingHelper : IDisposable
    {
        private Matrix _worldMatrix;
        private Matrix _pageMatrix;
        private Matrix _unitMatrix;
        private float _zoom;

        public DrawingHelper()
        {
            // Setting Zoom first makes sure WorldMatrix and PageMatrix exist before any mapping
            // call; at 1.0 both are identity.
            Zoom = 1.0f;
            UnitMatrix = new Matrix(1.0f, 0f, 0f, 1.0f, 0f, 0f);
        }

        public Color GetColor(DrawingTypes drawingType)
        {
            // Drawing types with no case below keep this default black.
            Color color = Color.Black;

            switch (drawingType)
            {
                case DrawingTypes.Tooth:
                    color = Color.Gray;
                    break;

                case DrawingTypes.HorizontalLines:
                    color = Color.LightGray;
                    break;

                case DrawingTypes.ToothMouseOver:
                    color = Color.Blue;
                    break;

                case DrawingTypes.Bridge:
                    color = Color.Black;
                    break;

                case DrawingTypes.BridgeIncomplete:
                    color = Color.Red;
                    break;

                case DrawingTypes.BridgePlaceHolder:
                    color = Color.Blue;
                    break;

                case DrawingTypes.Hole:
                    color = Color.Black;
                    break;

                case DrawingTypes.ToothDeleteMark:
                    color = Color.Black;
                    break;

                case DrawingTypes.ToothImplant:
                    color = Color.Black;
                    break;

                case DrawingTypes.Papil:
                    color = Color.Black;
                    break;

                case DrawingTypes.PapilPlaceHolder:
                    color = Color.Aqua;
                    break;

                case DrawingTypes.Diastema:
                    color = Color.Black;
                    break;

                case DrawingTypes.DiastemaPlaceHolder:
                    color = Color.Aqua;
                    break;

                case DrawingTypes.HighLight:
                    color = Color.Blue;
                    break;

                case DrawingTypes.Black:
                    color = Color.Black;
                    break;

                case DrawingTypes.Margo:
                    color = Color.Red;
                    break;

                case DrawingTypes.Muco:
                    color = Color.Blue;
                    break;
            }
            return color;
        }

        public Pen CreatePen(DrawingTypes drawingType)
        {
            // Returns a new Pen on each call; the caller must dispose it.
            return new Pen(GetColor(drawingType), -1.0f);
        }

        public void Dispose()
        {
            if (_worldMatrix != null)
            {
                _worldMatrix.Dispose();
            }
            if (_pageMatrix != null)
            {
                _pageMatrix.Dispose();
            }
            if (_unitMatrix != null)
            {
                _unitMatrix.Dispose();
            }
        }

        /// <summary>
        /// Any value other than Page or World falls back to the identity UnitMatrix.
        /// </summary>
        private Matrix GetMatrix(Transformation transformType)
        {
            if (transformType == Transformation.Page)
            {
                return PageMatrix;
            }
            else if (transformType == Transformation.World)
            {
                return WorldMatrix;
            }
            else
            {
                return UnitMatrix;
            }
        }


        /// <summary>
        /// At zoom 2 a click at (100, 50) comes back at (50, 25). Button, clicks and wheel delta
        /// are copied unchanged.
        /// </summary>
        public MouseEventArgs MapMouseEvent(MouseEventArgs e)
        {
            Point[] points = new Point[] { new Point(e.X, e.Y) };
            WorldMatrix.TransformPoints(points);
            return new MouseEventArgs(e.Button, e.Clicks, points[0].X, points[0].Y, e.Delta);
        }

        public Rectangle MapRectangle(Transformation t, Rectangle rc)
        {
            return FindTransformedBounds(t, rc);
        }

        /// <summary>
        /// All four corners are transformed and their min and max taken, so the result stays an
        /// axis-aligned bound even if the matrix flips or rotates. With PageMatrix at zoom 2, (10,
        /// 10, 20, 30) becomes (20, 20, 40, 60). The rectangle is a struct parameter, so the
        /// caller's value is not changed.
        /// </summary>
        public Rectangle FindTransformedBounds(Transformation t, Rectangle rectangle)
        {
            Matrix matrix = GetMatrix(t);

            Point[] points = new Point[4];
            points[0].X = rectangle.Left;
            points[0].Y = rectangle.Top;

            points[1].X = rectangle.Right;
            points[1].Y = rectangle.Bottom;

            points[2].X = rectangle.Right;
            points[2].Y = rectangle.Top;

            points[3].X = rectangle.Left;
            points[3].Y = rectangle.Bottom;

            matrix.TransformPoints(points);

            int left = points[0].X;
            int right = points[0].X;
            int top = points[0].Y;
            int bottom = points[0].Y;


            foreach (Point p in points)
            {
                left = Math.Min(left, p.X);
                right = Math.Max(right, p.X);
                top = Math.Min(top, p.Y);
                bottom = Math.Max(bottom, p.Y);
            }

            rectangle.X = left;
            rectangle.Width = right - left;
            rectangle.Y = top;
            rectangle.Height = bottom - top;

            return rectangle;
        }

        /// <summary>
        /// Maps a horizontal length through a zero-height rectangle. At zoom 2, 10 becomes 20 under
        /// Page and 5 under World.
        /// </summary>
        public int MapLength(Transformation t, int len)
        {
            Rectangle rc = new Rectangle(0, 0, len, 0);
            rc = FindTransformedBounds(t, rc);
            return rc.Width;
        }

        public Matrix WorldMatrix
        {
            get { return _worldMatrix; }
            set { _worldMatrix = value; }
        }

        public Matrix PageMatrix
        {
            get { return _pageMatrix; }
            set { _pageMatrix = value; }
        }

        public Matrix UnitMatrix
        {
            get { return _unitMatrix; }
            set { _unitMatrix = value; }
        }

        public float Zoom
        {
            get { return _zoom; }
            // Disposes the old matrices before replacing them, so any matrix obtained earlier from
            // WorldMatrix or PageMatrix must not be used after a zoom change. A zoom of 0 makes 1f
            // / _zoom infinite in WorldMatrix.
            set
            {
                _zoom = value;

                if (_worldMatrix != null)
                {
                    _worldMatrix.Dispose();
                }
                _worldMatrix = new Matrix(1f / _zoom, 0f, 0f, 1f / _zoom, 0f, 0f);
                if (_pageMatrix != null)
                {
                    _pageMatrix.Dispose();
                }
                _pageMatrix = new Matrix(_zoom, 0f, 0f, _zoom, 0f, 0f);
            }
        }
    }
}
