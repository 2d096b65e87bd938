/*
 * Draws the poche marks for every tooth of the current view. It keeps one PocheDrawing per tooth
 * name in a hashtable keyed by that name. The constructor creates each child, computes its three
 * root points from the view's default cement line and lays out its path. DataBind picks a data
 * set, either the active one or the one for the option's date, takes its poche MeasureObject for
 * the view and pushes the heights into every child. It also subscribes to that measure, so later
 * changes reload only the affected tooth and repaint the container. Visibility follows the
 * assigned PocheOption.
 */
using System;
using System.Collections;
using System.Drawing;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Options;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Drawing
{
    public class PocheLineDrawing : BasicDrawing
    {
        #region Member variables
        /// <summary>
        /// Maps a tooth name string to its PocheDrawing. Lookups by key in ApplyRootChange and
        /// mo_MeasurementChanged rely on these names.
        /// </summary>
        Hashtable poches;

        ILayerManager _layerManager;
        Pen _pen;
        PocheOption _optionObject;
        MeasureObject _meaurement;
        #endregion

        #region Constructor
        public PocheLineDrawing(ILayerManager lm, ILayer parent)
        {
            LayerManager = lm;
            Parent = parent;

            poches = new Hashtable();
            // The line stays hidden until a PocheOption whose IsVisibleInDiagram is true is
            // assigned.
            this.Visible = false;
            foreach (string key in PocheUtils.GetToothNames(this.LayerManager.CurrentView))
            {
                PocheDrawing pd;
                
                // Each child starts with the stock black pen; assigning Pen later replaces it on
                // every child.
                pd = new PocheDrawing(key, System.Drawing.Pens.Black);
                poches[key] = pd;
                pd.Parent = Parent;
                pd.LayerManager = LayerManager;

                pd.Visible = true;
                pd.Parent = Parent;

                // The roots are set before any measure is bound, so the heights are still 0 and
                // the first path contains a mark only if the layer manager accepts 0.
                OnRootChange(key);
            }
        }
        #endregion

        #region Dispose
        /// <summary>
        /// The pen assigned through Pen is disposed here together with the children, so this
        /// drawing owns it once it has been set.
        /// </summary>
        public override void Dispose()
        {
            base.Dispose();
            foreach (PocheDrawing pd in poches.Values)
            {
                pd.Dispose();
            }
            _pen.Dispose();            
            poches.Clear();
        }
        #endregion

        #region Methods
        /// <summary>
        /// Root coordinates changed.
        /// </summary>
        /// <param name="toothName"></param>
        private void OnRootChange(string toothName)
        {
            // The default cement line table is indexed by tooth name and must hold at least three
            // points for that tooth. The first three are mapped from tooth coordinates to layer
            // coordinates.
            Point[] ps = (Point[])DefaultValues.GetDefaultCementLine(this.LayerManager.CurrentView)[toothName];
           
            Point p1 =this.LayerManager.MapToothPointToLayer(ps[0], toothName);
            Point p2 =this.LayerManager.MapToothPointToLayer(ps[1], toothName);
            Point p3 =this.LayerManager.MapToothPointToLayer(ps[2], toothName);

            ApplyRootChange(toothName, p1, p2, p3);
        }

        /// <summary>
        /// Applies the root parameters
        /// </summary>
        /// <param name="toothName"></param>
        /// <param name="p1"></param>
        /// <param name="p2"></param>
        /// <param name="p3"></param>
        public void ApplyRootChange(string toothName, Point p1, Point p2, Point p3)
        {
            PocheDrawing pd;
            // The name must be one created in the constructor; an unknown name yields null from
            // the hashtable, and the cast and the assignments that follow then fail.
            pd = (PocheDrawing)poches[toothName];
            pd.Root1 = p1;
            pd.Root2 = p2;
            pd.Root3 = p3;
            pd.Refresh();
        }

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
        /// The Pen to use when drawing
        /// </summary>
        public Pen Pen
        {
            get { return _pen; }
            set
            {
                _pen = value;
                // The new pen is passed to existing children. If there are no children yet, it is
                // only stored.
                if (poches != null && poches.Count > 0)
                {
                    foreach (DictionaryEntry entry in poches)
                    {
                        ((PocheDrawing)entry.Value).Pen = _pen;
                    }
                }
            }
        }

        /// <summary>
        /// Draws the lines.
        /// </summary>
        /// <param name="g"></param>
        public override void Draw(System.Drawing.Graphics g)
        {
            try
            {
                if (Visible)
                {
                    foreach (DictionaryEntry entry in poches)
                    {
                        ((PocheDrawing)entry.Value).Draw(g);
                    }
                }
            }
            catch (System.Exception ex)
            {
                System.Console.Write(ex);
            }
        }

        /// <summary>
        /// Fills the Poche marks with values
        /// </summary>
        public void DataBind()
        {
            // Each missing prerequisite ends the call quietly, and the children keep their
            // previous heights.
            if (poches == null)
            {
                return;
            }

            if (this.PocheOptionObject == null)
            {
                return;
            }
            
            if (this.LayerManager.PocheDataManager == null)
            {
                return;
            }
            PatientPocheDataObject currentDataSet = null;            
            // With no date set, the active data set is used; with a date, GetDataSet looks up the
            // set for that date's value.
            if (this.PocheOptionObject.date == null)
            {
                currentDataSet = this.LayerManager.PocheDataManager.ActiveDataSet;
            }
            else
            {
                currentDataSet = this.LayerManager.PocheDataManager.GetDataSet(this.PocheOptionObject.date.Value);
            }

            if (currentDataSet != null)
            {
                MeasureObject mo = currentDataSet.GetMeasureObject(PocheObjectTypes.Poche, this.LayerManager.CurrentView);
                DataBind(mo);
            }
            else
            {
                // When no data set is found, only a console message is written, and the children
                // keep their old values.
                System.Console.WriteLine("Databind error on PocheLine {0}", PocheOptionObject.option.ToString());
            }
        }

        public PocheOption PocheOptionObject
        {
            get
            {
                return _optionObject;
            }
            set
            {
                _optionObject = value;
                if ( _optionObject != null )
                {
                    // Visibility and data follow the option as soon as it is assigned. Assigning
                    // null changes neither.
                    Visible = _optionObject.IsVisibleInDiagram;
                    DataBind();
                }
            }
        }

        public MeasureObject Meaurement
        {
            get
            {
                return _meaurement;
            }
            set
            {
                _meaurement = value;
            }
        }

        /// <summary>
        /// Unsubscribes from the previous measure first, so its later changes stop reaching this
        /// drawing. Removing with a new delegate works because delegates for the same method and
        /// target compare equal. mo is subscribed without a null check, so it must not be null.
        /// </summary>
        public void DataBind(MeasureObject mo)
        {
            if (this.Meaurement != null)
            {
                this.Meaurement.MeasurementChanged -= new MeasurementChangedEventHandler(mo_MeasurementChanged);
            }
            this.Meaurement = mo;            
            mo.MeasurementChanged +=new MeasurementChangedEventHandler(mo_MeasurementChanged);

            foreach (PocheDrawing pd in poches.Values)
            {
                pd.AssignValues(this.Meaurement);
                pd.Refresh();
            }
        }

        private void mo_MeasurementChanged(object sender, MeasurementChangedEventArgs e)
        {
            try
            {
                // The first two characters of the changed key name the tooth, so a key like 16.2
                // gives 16, and all three heights of that tooth are reloaded. A key shorter than
                // two characters throws, and the exception is caught below.
                string toothName = e.key.Substring(0, 2);

                if (this.Meaurement != null)
                {
                    PocheDrawing pd = poches[toothName] as PocheDrawing;
                    if (pd != null)
                    {
                        pd.AssignValues(this.Meaurement);
                        pd.Refresh();
                    }
                }
                // The whole container is repainted, not just the affected tooth, and this happens
                // even when no measure is bound.
                this.LayerManager.Container.Invalidate();
            }
            catch (System.Exception ex)
            {
                System.Console.Write(ex);
            }
        }

        /// <summary>
        /// Reloads the heights from the current measure for every tooth and rebuilds each path.
        /// With no measure bound, AssignValues skips the heights and only the paths are rebuilt.
        /// </summary>
        public void Refresh()
        {       
            foreach (PocheDrawing pd in poches.Values)
            {
                pd.AssignValues(this.Meaurement);
                pd.Refresh();
            }
        }
        #endregion
    }
}
