using System;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Drawing;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers
{
    /// <summary>
    /// A layer for drawing diastemas on
    /// </summary>
    public class DiastemaLayer : BasicLayer
    {
        #region Non Public Members (4) 

        /// <summary>
        /// A collection of DiastemaDrawings
        /// </summary>
        protected ArrayList diastemas;

        /// <summary>
        /// Wire up the activedatasetchanged event, so we can refresh
        /// our diastemas when the dataset changes.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void PocheDataManager_ActiveDataSetChanged(object sender, EventArgs e)
        {
            // Rebuilds every drawing from scratch, so any marked or mouse-over state on the old
            // drawings is lost when the dataset switches.
            Init();
        }

        /// <summary>
        /// Create the DiastemaDrawing objects, which are associated with each
        /// of the diastemas in the active dataset
        /// </summary>
        private void Init()
        {
            // A fresh list replaces the old one; drawings in the previous list are not disposed
            // here, only dropped.
            diastemas = new ArrayList();

            // Declared outside the loop, so if CalcDiastemaPoint throws, this drawing reuses the
            // previous gap's point, or (1, 1) for the first one.
            Point pt = new Point(1, 1);
            foreach (string key in PocheUtils.GetBetweenTeethNames(this.Parent.CurrentView))
            {
                //retrieve the diastema object that has the appropriate tooth
                DiastemaObject diastemaObject = (DiastemaObject)Parent.PocheDataManager.ActiveDataSet.DiastemaObjects[key];

                // A failed position calculation is swallowed so that one bad gap still gets a
                // drawing and does not stop the rest of the layer from loading.
                try
                {
                    //refer to PocheUtils for the CalcDiastemaPoint function
                    pt = PocheUtils.CalcDiastemaPoint(diastemaObject, this);
                }
                catch (Exception)
                {
                }

                //add a diastema object to our layer and 
                //also create and add a diastema drawing
                AddDiastema(pt, diastemaObject);
            }
        }

        /// <summary>
        /// Creates a new PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Drawing.DiastemaDrawing object, wires up the events it fires, and adds
        /// the fully initialized object to the layer
        /// </summary>
        /// <param name="pt">A point that is the upper left hand corner of our DiastemaDrawing object</param>
        /// <param name="p">The DiastemaObject we are associating with our DiastemaDrawing object</param>
        private void AddDiastema(Point pt, DiastemaObject p)
        {
            // The drawing gets its Parent before it joins the list, so it already belongs to this
            // layer when Invalidated is wired and when it first draws.
            DiastemaDrawing diastema = new DiastemaDrawing(pt, p);
            diastema.Parent = this;
            diastema.Invalidated += new InvalidateEventHandler(Diastema_Invalidated);
            diastemas.Add(diastema);
        }

        /// <summary>
        /// Wire up the invalidated event, so we know when to invalidate our layer
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void Diastema_Invalidated(object sender, InvalidateEventArgs e)
        {
            // Only the area the drawing reports is repainted, not the whole layer.
            Invalidate(e.InvalidRect);
        }

        /// <summary>
        /// Perform a hit test on a DiastemaDrawing object, and return the object if there
        /// was a hit.
        /// </summary>
        /// <param name="pt"></param>
        /// <returns></returns>
        private DiastemaDrawing HitTest(Point pt)
        {
            // Returns the first drawing in list order that contains the point, so where drawings
            // overlap the earlier one wins.
            foreach (DiastemaDrawing d in diastemas)
            {
                if (d.ContainsPoint(pt))
                {
                    return d;
                }
            }
            return null;
        }

        #endregion Non Public Members 

        #region Constructors (1) 

        /// <summary>
        /// Create a DiastemaLayer
        /// </summary>
        /// <param name="parent">The ILayerManager parent of this layer object</param>
        public DiastemaLayer(ILayerManager parent)
            : base(parent)
        {
            // Drawings must exist before any dataset change can arrive, because the handler
            // rebuilds the same list.
            Init();
            parent.PocheDataManager.ActiveDataSetChanged += new EventHandler(PocheDataManager_ActiveDataSetChanged);
        }

        #endregion Constructors 

    
        #region Public Methods (8) 

        /// <summary>
        /// Dispose of our DiastemaDrawing objects and then clear our array list
        /// of objects.
        /// </summary>
        public override void Dispose()
        {
            // The base layer is disposed first, then each drawing, and the list is emptied so
            // later Draw or hit-test calls loop over nothing.
            base.Dispose();
            foreach (object o in diastemas)
            {
                DiastemaDrawing d = (DiastemaDrawing)o;
                d.Dispose();
            }
            diastemas.Clear();
        }

        /// <summary>
        /// Does nothing for this layer
        /// </summary>
        public override void InitializeLayer()
        {

        }

        /// <summary>
        /// Recalculate the positions of our Diastema objects, and then update the 
        /// DiastemaDrawing objects accordingly and invalidate the layer.
        /// </summary>
        public override void NotifyToothPisitionChange()
        {
            foreach (DiastemaDrawing d in diastemas)
            {
                // Unlike Init, there is no try/catch here, so an exception from CalcDiastemaPoint
                // stops the loop and leaves the remaining drawings unmoved.
                Point pt = PocheUtils.CalcDiastemaPoint(d.Diastema, this);
                d.SetLocation(pt.X, pt.Y);
                d.Invalidate();
            }
        }

        #endregion Public Methods 

        #region Public Methods 

        public override void NotifyMouseUp(MouseEventArgs e)
        {
            // A click toggles the mark on release, not on press. It applies even when the layer is
            // inactive, because IsActive is not checked here.
            DiastemaDrawing d = HitTest(new Point(e.X, e.Y));
            if (d != null)
            {
                d.IsMarked = !d.IsMarked;
            }
        }

        public override void NotifyMouseDown(MouseEventArgs e)
        {
            base.NotifyMouseDown(e);
        }

        public override void NotifyMouseMove(MouseEventArgs e)
        {
            // Hover highlighting only updates while the layer is active; otherwise the last
            // IsMouseOver values stay as they were.
            if (IsActive)
            {
                Point pt = new Point(e.X, e.Y);
                foreach (DiastemaDrawing d in diastemas)
                {
                    d.IsMouseOver = d.ContainsPoint(pt);
                }
            }
        }

        public override void NotifyMouseWheel(MouseEventArgs e)
        {
            base.NotifyMouseWheel(e);
        }

        public override void NotifyDataChange(DataChangedEventArgs e)
        {
            base.NotifyDataChange(e);
        }

        public override void NotifyAction(ActionEventArgs e)
        {
                
            base.NotifyAction(e);
        }

        #endregion Public Methods 

        

        #region Public Methods (4) 

        /// <summary>
        /// Passes the resize notification on to the base layer
        /// </summary>
        /// <param name="e"></param>
        public override void NotifyResize(EventArgs e)
        {
            base.NotifyResize(e);
        }

        /// <summary>
        /// Return the LayerType of this layer
        /// </summary>
        /// <returns></returns>
        public override LayerType GetLayerType()
        {
            return LayerType.Diastema;
        }

        /// <summary>
        /// Activate our layer by setting all our DiastemaDrawing objects
        /// active.
        /// </summary>
        public override void Activate()
        {
            // New drawings created by Init after a dataset change start with their own default
            // IsActive, not this layer's state.
            base.Activate();
            foreach (object o in diastemas)
            {
                ((DiastemaDrawing)o).IsActive = true;
            }
        }

        /// <summary>
        /// DeActivate our layer by setting all our DiastemaDrawing objects
        /// inactive.
        /// </summary>
        public override void DeActivate()
        {
            base.DeActivate();
            foreach (object o in diastemas)
            {
                ((DiastemaDrawing)o).IsActive = false;
            }
        }

        /// <summary>
        /// Loops through our array of DiastemaDrawing objects and has
        /// them draw themselves.
        /// </summary>
        /// <param name="g"></param>
        public override void Draw(System.Drawing.Graphics g)
        {
            foreach (object o in diastemas)
            {
                ((DiastemaDrawing)o).Draw(g);
            }
        }

        #endregion Public Methods 
    }
}
