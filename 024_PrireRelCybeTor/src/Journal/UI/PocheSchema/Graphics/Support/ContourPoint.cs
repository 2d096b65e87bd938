/*
 * Holds one contour's draggable points, keyed by point location in a Hashtable, and turns them
 * into a drawable curve. Points are created through SetMovableObject, which also hooks each
 * point's Moved and Invalidated events. A drag is then re-raised as ContourChanged carrying the
 * moved point, and repaint requests are forwarded through Invalidated. Ordered queries (first,
 * last, points, hit testing, drawing) go through GetMovableObjects, which sorts the points with
 * MovableObject's own comparison. Grid syncing, ToString and MoveHotSlider walk the table in its
 * unordered enumeration order instead.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Drawing;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support
{
    public class ContourPoint : IComparable, IDisposable
    {
        private ILayerManager _lm;
        private int _zeroPoint;
        private ViewType _currentView;
        private string _Location;
        /// <summary>
        /// Keyed by point location; every loop and cast here expects the values to be
        /// MovableObject.
        /// </summary>
        public Hashtable P;

        public event DataChangedEventHandler ContourChanged;
        public event InvalidateEventHandler Invalidated;

        public ContourPoint()
        {
            Location = "";
            P = new Hashtable();
        }

        /// <summary>
        /// Sets ZeroPoint from the view through SetView; the CurrentView setter on its own does not
        /// touch ZeroPoint.
        /// </summary>
        public ContourPoint(string location, ViewType view, ILayerManager lm)
            : this()
        {
            Location = location;
            SetView(view);
            LayerManager = lm;
        }

        public ILayerManager LayerManager
        {
            get { return _lm; }
            set { _lm = value; }
        }

        /// <summary>
        /// Subscribes this contour to every point already in P, for points placed in the table
        /// directly rather than through SetMovableObject, which subscribes on its own. Each call
        /// adds another subscription, so calling it again, or on points created by
        /// SetMovableObject, makes one move raise ContourChanged more than once.
        /// </summary>
        public void Init()
        {
            InvalidateEventHandler invalidateEvent = new InvalidateEventHandler(MovableObject_Invalidated);
            EventHandler movedEvent = new EventHandler(MovableObject_Moved);
            foreach (MovableObject mo in P.Values)
            {
                mo.Invalidated += invalidateEvent;
                mo.Moved += movedEvent;
            }
        }

        public int ZeroPoint
        {
            get { return _zeroPoint; }
            set { _zeroPoint = value; }
        }

        /// <summary>
        /// Creates the point on first use only, and zero and CurrentView are applied just then. A
        /// later call for an existing key updates X and Y and ignores zero.
        /// </summary>
        public void SetMovableObject(string pointLocation, int x, int y, int zero)
        {
            MovableObject mo = P[pointLocation] as MovableObject;
            if (mo == null)
            {
                mo = new MovableObject(pointLocation);
                mo.Invalidated += new InvalidateEventHandler(MovableObject_Invalidated);
                mo.Moved += new EventHandler(MovableObject_Moved);
                mo.ZeroPoint = zero;
                mo.CurrentView = CurrentView;
                P[pointLocation] = mo;
            }
            mo.X = x;
            mo.Y = y;
        }

        public void SetMovableObject(string pointLocation, Point p)
        {
            // The zero is the Y of the point DefaultValues maps for this location.
            int zero = DefaultValues.GetMappedCementLinePoint(pointLocation, LayerManager).Y;
            SetMovableObject(pointLocation, p.X, p.Y, zero);
        }

        public MovableObject GetMovableObject(string pointLocation)
        {
            return P[pointLocation] as MovableObject;
        }

        /// <summary>
        /// With add set, y is a delta: Y 10 with y 3 gives 13; otherwise Y becomes 3. Unknown keys
        /// are ignored.
        /// </summary>
        public void UpdateMovableObject(string pointLocation, int y, bool add)
        {
            MovableObject mo = GetMovableObject(pointLocation);
            if (mo != null)
            {
                if (add)
                {
                    mo.Y += y;
                }
                else
                {
                    mo.Y = y;
                }
            }
        }

        /// <summary>
        /// The key must exist; a missing one gives null from GetMovableObject and a
        /// NullReferenceException here.
        /// </summary>
        public Point GetPoint(string pointLocation)
        {
            return GetMovableObject(pointLocation).Point;
        }

        /// <summary>
        /// Follows the sorted order; an empty contour throws IndexOutOfRangeException here and in
        /// GetLast.
        /// </summary>
        public Point GetFirst()
        {
            return GetMovableObjects()[0].Point;
        }

        public Point GetLast()
        {
            MovableObject[] list = GetMovableObjects();
            return list[list.Length - 1].Point;
        }

        public void DataBind(string pointLocation, TextBox tb)
        {
            // Keys without a point are skipped silently.
            if (P.ContainsKey(pointLocation))
                ((MovableObject)P[pointLocation]).DataBind(tb);
        }

        public void LoadFromGrid()
        {
            foreach (MovableObject mo in P.Values)
            {
                mo.LoadFromGrid();
            }
        }

        public void UpdateToGrid()
        {
            foreach (MovableObject mo in P.Values)
            {
                mo.UpdateToGrid();
            }
        }

        private void SetView(ViewType view)
        {
            ZeroPoint = PocheUtils.GetZeroPoint(view);
            _currentView = view;
        }

        public ViewType CurrentView
        {
            get { return _currentView; }
            set { _currentView = value; }
        }

        private void MovableObject_Moved(object sender, EventArgs e)
        {
            if (ContourChanged != null)
            {
                DataChangedEventArgs d = new DataChangedEventArgs();
                d.NewData = (MovableObject)sender;
                ContourChanged(this, d);
            }
        }

        public string Location
        {
            get { return _Location; }
            set { _Location = value; }
        }

        /// <summary>
        /// Classifies by Location length alone: 2 characters for IsTooth, 4 for IsPapil, and any
        /// other length is neither.
        /// </summary>
        public bool IsTooth()
        {
            return Location.Length == 2;
        }

        public bool IsPapil()
        {
            return Location.Length == 4;
        }

        public Point[] GetPoints()
        {
            // Throws on an empty table; the result follows the sorted order of GetMovableObjects.
            if (P.Count == 0) throw new Exception("No points added");
            Point[] pts = new Point[P.Count];
            int i = 0;
            foreach (MovableObject moTemp in GetMovableObjects())
            {
                pts[i++] = moTemp.Point;
            }
            return pts;
        }

        public MovableObject[] GetMovableObjects()
        {
            ArrayList l = new ArrayList(P.Values);
            l.Sort();
            return (MovableObject[])l.ToArray(typeof(MovableObject));
        }

        public void DrawCurve(System.Drawing.Graphics g, Pen pen, bool bDrawSliders, bool bEditable)
        {
            try
            {
                // A curve needs at least two points, and sliders are drawn only when both flags
                // are set. Any exception, including the empty-contour one from GetPoints, is
                // written to the console, so nothing is drawn then.
                if (GetPoints().Length > 1)
                    g.DrawCurve(pen, GetPoints());

                if (bDrawSliders & bEditable)
                {
                    foreach (MovableObject mo in GetMovableObjects())
                    {
                        mo.Draw(g);
                    }
                }
            }
            catch (Exception ex) { System.Console.Write(ex); }
        }

        public bool IsHot(int x, int y)
        {
            return GetHotObject(x, y) != null;
        }

        /// <summary>
        /// Returns the first point, in sorted order, whose Rect contains (x, y), or null.
        /// </summary>
        public MovableObject GetHotObject(int x, int y)
        {
            foreach (MovableObject mo in GetMovableObjects())
            {
                if (IsHot(mo, x, y) != null)
                    return mo;
            }
            return null;
        }

        private MovableObject IsHot(MovableObject movableObject, int x, int y)
        {
            if (PocheUtils.ContainsPoint(movableObject.Rect, x, y))
                return movableObject;
            return null;
        }

        /// <summary>
        /// Walks the unsorted table and shifts only the first hit slider's Y by delta. When
        /// rectangles overlap, the table's enumeration order decides which one moves.
        /// </summary>
        public void MoveHotSlider(int x, int y, int delta)
        {
            foreach (MovableObject mo in P.Values)
            {
                if (IsHot(mo, x, y) != null)
                {
                    mo.Y += delta;
                    return;
                }
            }
        }

        /// <summary>
        /// Orders contours by the X of their first sorted point. obj must be a ContourPoint with at
        /// least one point, or the cast or GetFirst throws.
        /// </summary>
        public int CompareTo(object obj)
        {
            ContourPoint cp2 = (ContourPoint)obj;
            Point p1 = GetFirst();
            int x1 = p1.X;
            Point p2 = cp2.GetFirst();
            return x1.CompareTo(p2.X);
        }

        /// <summary>
        /// Copies X and Y only for keys both contours share. Keys found only in o are not added,
        /// and keys found only here are left untouched.
        /// </summary>
        public void Assign(ContourPoint o)
        {
            foreach (DictionaryEntry de in o.P)
            {
                MovableObject mo = P[de.Key] as MovableObject;
                if (mo != null)
                {
                    mo.X = ((MovableObject)de.Value).X;
                    mo.Y = ((MovableObject)de.Value).Y;
                }
            }
        }

        public void Invalidate(System.Drawing.Rectangle rect)
        {
            if (Invalidated != null)
            {
                InvalidateEventArgs e = new InvalidateEventArgs(rect);
                Invalidated(this, e);
            }
        }

        private void MovableObject_Invalidated(object sender, InvalidateEventArgs e)
        {
            Invalidate(e.InvalidRect);
        }

        public PocheObjectTypes GetPocheType()
        {
            return PocheObjectTypes.ContourPoint;
        }

        public object GetDataValue()
        {
            return this;
        }

        /// <summary>
        /// Location "L" with one point under key "k" gives "L,(k,M)", where M is that point's
        /// GetMeasurement.
        /// </summary>
        public override string ToString()
        {
            string s = Location;

            foreach (DictionaryEntry de in P)
            {
                MovableObject mo = (MovableObject)de.Value;
                s += string.Format(",({0},{1})", de.Key, mo.GetMeasurement());
            }
            return s;
        }

        #region IDisposable Members

        /// <summary>
        /// Only empties the table.
        /// </summary>
        public void Dispose()
        {
            P.Clear();
        }

        #endregion
    }
}
