using System;
using System.Drawing;
using System.Collections;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers
{
    /// <summary>
    /// Base layer for contours made of ContourPoint objects, which can be edited by dragging.
    /// </summary>
    public abstract class EditableContourLayer : BasicLayer
    {
        /// <summary>
        /// ContourPoint objects keyed by tooth name
        /// </summary>
        public Hashtable htcp;

        /// <summary>
        /// ContourPoint objects in sorted order
        /// </summary>
        public ArrayList alcp;

        /// <summary>
        /// The pen used for drawing the curve
        /// </summary>
        protected Pen _pen = Pens.Black;

        public EditableContourLayer(ILayerManager parent)
            : base(parent)
        {
            // Contour points are not built here but in InitializeLayer, so htcp and alcp stay null
            // until InitializeLayer or a dataset change runs. Draw and Dispose depend on that
            // having happened.
            parent.PocheDataManager.ActiveDataSetChanged += new EventHandler(PocheDataManager_ActiveDataSetChanged);
        }

        /// <summary>
        /// Wires up the ActiveDataSetChanged, so that when the dataset changes
        /// our ContourPoints will re-bind.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void PocheDataManager_ActiveDataSetChanged(object sender, EventArgs e)
        {
            InitContour();
        }

        /// <summary>
        /// Returns LayerType.CementLine
        /// </summary>
        /// <returns></returns>
        public override LayerType GetLayerType()
        {
            return LayerType.CementLine;
        }

        /// <summary>
        /// Initialized our ContourPoint objects, and sets our visible
        /// flag to true.
        /// </summary>
        public override void InitializeLayer()
        {
            InitContour();
            this.Visible = true;
        }

        /// <summary>
        /// Constructs our ContourPoint objects, and sets their values to default
        /// positions.
        /// </summary>
        private void InitContour()
        {
            // htcp is rebuilt, and alcp is rebuilt from it at the end, so both always hold the
            // same ContourPoint objects.
            htcp = new Hashtable();

            //return a string array of Tooth names for the current view.
            //see PocheUtils.GetToothNames(...)
            foreach (string s in PocheUtils.GetToothNames(this.Parent.CurrentView))
            {
                ContourPoint cp = new ContourPoint(s, this.Parent.CurrentView, Parent);

                cp.Invalidated += new InvalidateEventHandler(ContourPoint_Invalidated);
                cp.ContourChanged += new DataChangedEventHandler(ContourPoint_ContourChanged);
                // Default positions are set first, then BindData may overwrite them with stored
                // measurements.
                InitContourPoint(cp);
                BindData(cp);

                // A tooth name that appears twice keeps only the last point, and the event
                // handlers of the replaced point stay wired.
                htcp[s] = cp;
            }
            alcp = new ArrayList(htcp.Values);
            // Sorting relies on ContourPoint's own comparison; Draw joins neighbours in this
            // order, so it decides which teeth get connected.
            alcp.Sort();
        }

        /// <summary>
        /// Binds a ContourPoint to data; does nothing by default.
        /// </summary>
        /// <param name="cp"></param>
        protected virtual void BindData(ContourPoint cp)
        {
        }

        /// <summary>
        /// Returns the pen to use for drawing the curve
        /// </summary>
        public virtual Pen Pen
        {
            get
            {
                return _pen;
            }
        }

        /// <summary>
        /// Initialize a ContourPoint
        /// </summary>
        /// <param name="cp">The ContourPoint object to initialize</param>
        protected virtual void InitContourPoint(ContourPoint cp)
        {
            try
            {
                //retrieve the hashtable of default cementline values
                Hashtable table = DefaultValues.GetMappedDefaultCementLine(Parent);

                //if the given ContourPoint represents a tooth, get the default values and
                //add 3 movable objects to it based on the retrived default values
                if (table.ContainsKey(cp.Location) && cp.IsTooth())
                {
                    // The default table must give at least three points per tooth; a shorter array
                    // throws, the exception is logged, and the point keeps no movable objects.
                    Point[] pts = (Point[])table[cp.Location];
                    //just add 3 movable objects to the ContourPoint
                    cp.SetMovableObject(cp.Location + ".1", pts[0]);
                    cp.SetMovableObject(cp.Location + ".2", pts[1]);
                    cp.SetMovableObject(cp.Location + ".3", pts[2]);
                }
            }
            catch (Exception e)
            {
                // Any failure only writes to the console, so the tooth is left without default
                // points rather than stopping the layer.
                Console.Write(e);
            }
        }

        /// <summary>
        /// Return the ContourPoint with the appropriate tooth
        /// </summary>
        /// <param name="cp_location"></param>
        /// <returns></returns>
        private ContourPoint GetContourPoint(string cp_location)
        {
            return htcp[cp_location] as ContourPoint;
        }

        /// <summary>
        /// Determines wheter the contour of this layer should be editable.
        /// </summary>
        /// <returns></returns>
        protected virtual bool IsEditable()
        {
            return true;
        }        

        #region Draw	

        /// <summary>
        /// Have our ContourPoint objects draw themselves by calling DrawCurve.
        /// </summary>
        /// <param name="g"></param>
        public override void Draw(System.Drawing.Graphics g)
        {
            for (int i = 0; i < alcp.Count; i++)
            {
                ContourPoint tp = (ContourPoint)(alcp[i]);

                // Each point draws its own curve. The pen, the active state and editability decide
                // how it looks.
                tp.DrawCurve(g, this.Pen, this.IsActive, IsEditable());

                // The last point has no successor, so n points give n-1 connecting segments.
                if (i < alcp.Count - 1)
                {
                    ContourPoint cpnext = (ContourPoint)alcp[i + 1];	//extract the next panel and use this panel's last point
                    g.DrawLine(this.Pen, tp.GetLast(), cpnext.GetFirst());
                }
            }
        }

        /// <summary>
        /// Always returns true
        /// </summary>
        public bool DrawToEndOfTeeth
        {
            get
            {
                return true;
            }
        }
        #endregion

        #region Get/Set Selected MovableObject

        /// <summary>
        /// Accessor for the currently selected MovableObject (such as an arch point)
        /// which is object that is currently being dragged by the user.
        /// </summary>
        public MovableObject SelectedMovableObject
        {
            get
            {
                return _selectedMovableObject;
            }
            set
            {
                // Selecting a new object does not clear IsSelected on the previous one; only
                // setting null does that. The mouse handlers set null on release.
                if (value != null)
                {
                    value.IsSelected = true;
                }
                else
                {
                    if (_selectedMovableObject != null)
                    {
                        _selectedMovableObject.IsSelected = false;
                        Invalidate(_selectedMovableObject.Rect);
                    }
                }
                _selectedMovableObject = value;
            }
        }

        #endregion Get/Set Selected MovableObject 

        #region Non Public Members (1) 

        /// <summary>
        /// Perform a hit test on all our ContourPoint objects, and return any hit ContourPoint objects
        /// </summary>
        /// <param name="x"></param>
        /// <param name="y"></param>
        /// <returns></returns>
        private ContourPoint HitTest(int x, int y)
        {
            foreach (ContourPoint cp in alcp)
            {
                if (cp.IsHot(x, y))
                {
                    return cp;
                }
            }
            return null;
        }

        #endregion Non Public Members 


        #region Mouse Events

        /// <summary>
        /// Notfy that the mouse button was clicked
        /// </summary>
        /// <param name="e"></param>
        public override void NotifyMouseDown(MouseEventArgs e)
        {
            // Non-editable layers ignore presses, so FixedContourLayer never selects or drags a
            // point.
            if (!IsEditable())
            {
                return;
            }
            ContourPoint cp = this.HitTest(e.X, e.Y);
            if (cp != null)
            {
                SetCursor(Cursors.SizeNS);
                SelectedMovableObject = cp.GetHotObject(e.X, e.Y);
            }
            else
            {
                SelectedMovableObject = null;
                SetCursor(Cursors.Arrow);
            }
        }

        /// <summary>
        /// Notify that the mouse button has been released
        /// </summary>
        /// <param name="e"></param>
        public override void NotifyMouseUp(MouseEventArgs e)
        {
            if (!IsEditable())
            {
                return;
            }
            SelectedMovableObject = null;
            SetCursor(Cursors.Arrow);
        }

        /// <summary>
        /// Static, so every contour layer shares the last mouse Y. Moving the mouse over one layer
        /// changes the starting point of a drag on another.
        /// </summary>
        private static int move_dir;
        /// <summary>
        /// Notify that the mouse is moving
        /// </summary>
        /// <param name="e"></param>
        public override void NotifyMouseMove(MouseEventArgs e)
        {
            if (!IsEditable())
            {
                return;
            }
            if (SelectedMovableObject != null)
            {
                if (e.Button == MouseButtons.Left)
                {
                    // The step is the vertical change since the last move event; for example,
                    // moving from Y=120 to Y=125 moves the object by 5.
                    int dir = e.Y - move_dir;
                    SelectedMovableObject.Move(dir);

                    // The new value is pushed to the bound MeasureObject during the drag, not only
                    // on release.
                    if (DataBoundMeasureObject != null)
                    {
                        DataBoundMeasureObject.SetMeasurement(SelectedMovableObject.Location, SelectedMovableObject.GetMeasurement());
                    }
                    Invalidate();
                }
            }
            else
            {
                if (this.HitTest(e.X, e.Y) != null)
                {
                    SetCursor(Cursors.Hand);
                }
                else
                {
                    SetCursor(Cursors.Arrow);
                }
            }
            // Stored at the end of every move, including hover, so the first drag step is measured
            // from the last hover position.
            move_dir = e.Y;
        }

        #endregion

        #region WinForms Watcher

        public virtual void BindToGrid(Hashtable htCells)
        {
            foreach (string s in PocheUtils.GetToothNames(this.Parent.CurrentView))
            {
                ContourPoint cp = GetContourPoint(s);
                if (cp != null)
                {
                    // Cells are looked up as name plus ".1" to ".3". A missing cell yields a null
                    // TextBox, and what DataBind does with null depends on ContourPoint.
                    TextBox tb = htCells[s + ".1"] as TextBox;
                    cp.DataBind(s + ".1", tb);
                    tb = htCells[s + ".2"] as TextBox;
                    cp.DataBind(s + ".2", tb);
                    tb = htCells[s + ".3"] as TextBox;
                    cp.DataBind(s + ".3", tb);				
                }
            }
        }
        #endregion

        #region Invalidation Events and responces
        private void ContourPoint_Invalidated(object sender, InvalidateEventArgs e)
        {
            Invalidate(GetBounds());
        }

        private void ContourPoint_ContourChanged(object sender, DataChangedEventArgs e)
        {
            // Guards against feedback: changes that come in from the MeasureObject must not be
            // reported back as user edits.
            if (measureObjectChanged)
            {
                return;
            }
            IsDirty = true;
            DataChangedEventArgs ne = new DataChangedEventArgs();
            ne.NewData = (ContourPoint)sender;
            ne.Layer = this;
            Parent.NotifyDataChange(ne);
        }

        public void LoadFromGrid()
        {
            foreach (ContourPoint cp in alcp)
            {
                cp.LoadFromGrid();
            }
        }
        public void UpdateToGrid()
        {
            foreach (ContourPoint cp in alcp)
            {
                cp.UpdateToGrid();
            }
        }

        public override void Dispose()
        {
            base.Dispose();
            foreach (ContourPoint cp in alcp)
            {
                cp.Dispose();
            }
            alcp.Clear();
            htcp.Clear();
        }
        #endregion

        #region Data Binding Utility Funcs

        public void BindToMeasureObject(MeasureObject mo)
        {
            if (mo == null)
            {
                return;
            }
            this.DataBoundMeasureObject = mo;
        }

        /// <summary>
        /// Accessor for the data bound MeasureObject
        /// A MeasureObject is essentially a collection of measurements which are based on
        /// user data.
        /// </summary>
        public MeasureObject DataBoundMeasureObject
        {
            get
            {
                return _dataBoundMeasureObject;
            }
            set
            {
                if (_dataBoundMeasureObject != null)
                {
                    _dataBoundMeasureObject.MeasurementChanged -= new MeasurementChangedEventHandler(_dataBoundMeasureObject_MeasurementChanged);
                }
                _dataBoundMeasureObject = value;                             
                // A null value throws NullReferenceException here; BindToMeasureObject filters out
                // null before calling this setter.
                _dataBoundMeasureObject.MeasurementChanged += new MeasurementChangedEventHandler(_dataBoundMeasureObject_MeasurementChanged);
            }
        }

        /// <summary>
        /// Wire up the MeasurementChanged event, so when the underlying dataset changes
        /// we can respond.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void _dataBoundMeasureObject_MeasurementChanged(object sender, MeasurementChangedEventArgs e)
        {
            measureObjectChanged = true;
            try
            {
                string key = e.key;
                // Keys like "11.2" are cut to their first two characters to find the tooth, for
                // example "11". This assumes every tooth name is exactly two characters long.
                if (key.Length > 2)
                {
                    key = key.Substring(0, 2);
                }
                ContourPoint cp = htcp[key] as ContourPoint;
                if (cp != null)
                {
                    // The full key, including the suffix, selects the movable object. An unknown key
                    // gives null and the change is skipped.
                    MovableObject mo = cp.P[e.key] as MovableObject;
                    string val = e.value as string;
                    if (mo != null && val != null)
                    {
                        // The leading "0" makes an empty string parse as 0, for example "" → 0 and "5"
                        // → 5; a negative value such as "-3" is parsed as it is. Non-digit text still throws.
                        mo.SetMeasurement(val.StartsWith("-") ? Int32.Parse(val) : Int32.Parse("0" + val));
                    }
                    else if (mo != null && e.value is Int32)
                    {
                        mo.SetMeasurement((int)e.value);
                    }
                }
            }
            finally
            {
                // The flag is reset even if parsing throws, so later ContourChanged events are reported.
                measureObjectChanged = false;
            }
            Invalidate();
        }

        private PrireRel.CybeTor.Journal.UI.PocheSchema.Data.MeasureObject _dataBoundMeasureObject;
        private bool measureObjectChanged = false;
        #endregion

        #region Non Public Members (2) 

        /// <summary>
        /// Which MovableObject is current, such as a draggable arch point.
        /// </summary>
        private PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support.MovableObject _selectedMovableObject;

        #endregion Non Public Members 
    }
}
