/*
 * Represents one grid row: it owns its cells, lays them out left to right at a given visible row
 * position, draws them, and binds them to a MeasureObject. DataBind fills the cells from the
 * measure object's measurements and LastUpdated, and subscribes to its MeasurementChanged event,
 * whose updates are pushed into matching cells and repainted. Cell invalidations surface through
 * the Invalidated event, which EditableGrid subscribes to when the row is added.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Grid
{
    [DesignTimeVisible(false)]
    public class GridRow : Component
    {
        /// <summary>
        /// The bound measure object, into which EditableGrid writes edited values and dates
        /// directly; null until DataBind is called and after RemoveBindings.
        /// </summary>
        protected internal MeasureObject _measureObject;

        private GridCellCollection _cells = null;
        private bool _visible;
        private int _rowIndex = 0;

        private PocheObjectTypes _objectType;
        private int _objectTypeIndex = 0;
        private int _width;
        private int _height;

        public GridRow()
        {
            this.Visible = true;
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public GridCellCollection Cells
        {
            get
            {
                if (_cells == null)
                {
                    _cells = new GridCellCollection();
                }
                return _cells;
            }
        }

        [DefaultValue(true)]
        public bool Visible
        {
            get
            {
                return _visible;
            }
            set
            {
                _visible = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public int RowIndex
        {
            get
            {
                return _rowIndex;
            }
            set
            {
                _rowIndex = value;
            }
        }

        public PocheObjectTypes ObjectType
        {
            get
            {
                return _objectType;
            }
            set
            {
                _objectType = value;
            }
        }

        public int ObjectTypeIndex
        {
            get
            {
                return _objectTypeIndex;
            }
            set
            {
                _objectTypeIndex = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public int Width
        {
            get
            {
                return this._width;
            }
            set
            {
                this._width = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public int Height
        {
            get
            {
                return this._height;
            }
            set
            {
                this._height = value;
            }
        }

        /// <summary>
        /// Places cells side by side from x=0 and sets each cell's Y to the visible row index times
        /// that cell's own height, so rows of equal height stack without gaps. Cells 47, 18 and 18
        /// wide and 20 high at visible index 2 land at x 0, 47 and 65 with y 40, giving a row 83
        /// wide and 20 high.
        /// </summary>
        public void performLayout(int visibleRowIndex)
        {
            int left = 0;
            int maxheight = 0;

            for (int col = 0; col < this.Cells.Count; col++)
            {
                GridCell gc = this.Cells[col];
                gc.X = left;
                gc.Y = visibleRowIndex * gc.Height;
                maxheight = Math.Max(maxheight, gc.Height);
                left += gc.Width;
            }

            this.Width = left;
            this.Height = maxheight;
        }

        public void Draw(System.Drawing.Graphics g, int visibleRowIndex)
        {
            if (this.Visible == false)
                return;

            // Layout is redone on every paint, so positions follow the current visibility of the
            // rows above.
            this.performLayout(visibleRowIndex);
            for (int i = 0; i < this.Cells.Count; i++)
            {
                this.Cells[i].Draw(g);
            }
        }

        public event InvalidateEventHandler Invalidated;

        /// <summary>
        /// Raises Invalidated only when there is a subscriber; the rectangle uses the grid's
        /// coordinates, like the cell positions.
        /// </summary>
        public void Invalidate(Rectangle rc)
        {
            if (Invalidated != null)
            {
                InvalidateEventArgs ea = new InvalidateEventArgs(rc);
                Invalidated(this, ea);
            }
        }

        protected override void Dispose(bool disposing)
        {
            // The row owns its cells and disposes them along with itself.
            if (_cells != null)
            {
                foreach (GridCell gc in Cells)
                    gc.Dispose();
            }
            base.Dispose(disposing);
        }

        public void DataBind(MeasureObject mo)
        {
            // A null object leaves the current binding in place. Otherwise the old object is
            // unsubscribed first, so only one measure object at a time can push changes into this
            // row.
            if (mo == null)
                return;

            // ensure old measure object is disconnected
            RemoveBindings();
            _measureObject = mo;
            mo.MeasurementChanged += new MeasurementChangedEventHandler(MeasureObject_MeasurementChanged);
            LoadValuesFromMeasureObject(mo);
        }

        public void RemoveBindings()
        {
            if (_measureObject != null)
            {
                _measureObject.MeasurementChanged -= new MeasurementChangedEventHandler(MeasureObject_MeasurementChanged);
            }
            _measureObject = null;
        }

        /// <summary>
        /// Clears every cell's dirty flag, then fills each cell by key: a key found in the
        /// measurements takes its value, with "0" shown as blank; "date" shows LastUpdated, or
        /// blank when it is DateTime.MinValue; "color" cells take a colour based on the row's
        /// ObjectType.
        /// </summary>
        private void LoadValuesFromMeasureObject(MeasureObject mo)
        {
            if (mo == null)
                return;
            foreach (GridCell gc in _cells)
            {
                gc.IsDirty = false;
                if (gc.Key != null)
                {
                    if (mo.Measurements.ContainsKey(gc.Key))
                    {
                        gc.Text = mo.GetMeasurement(gc.Key);
                        if (gc.Text == "0")
                        {
                            gc.Text = "";
                        }
                    }
                    else if (gc.Key == "date")
                    {
                        if (mo.LastUpdated != DateTime.MinValue)
							gc.Text = mo.LastUpdated.ToString(GridConstants.GRID_DATE_FORMAT);
                        else
                            gc.Text = "";
                    }
                    else
                    {
                        if (gc.Key == "color" && this.ObjectType == PocheObjectTypes.Poche)
                        {
                            // Poche rows are coloured by ObjectTypeIndex 0 to 2; any other index
                            // keeps the cell's current colour.
                            switch (this.ObjectTypeIndex)
                            {
                                case 0:
                                    gc.BackColor = GridConstants.poche1Color;
                                    break;
                                case 1:
                                    gc.BackColor = GridConstants.poche2Color;
                                    break;
                                case 2:
                                    gc.BackColor = GridConstants.poche3Color;
                                    break;
                            }
                        }
                        else if (gc.Key == "color" && this.ObjectType == PocheObjectTypes.Margo)
                        {
                            gc.BackColor = GridConstants.margoColor;
                        }
                        else if (gc.Key == "color" && this.ObjectType == PocheObjectTypes.Muco)
                        {
                            gc.BackColor = GridConstants.mucoColor;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Applies one changed measurement: the cell with that key gets the value's text, and every
        /// other date cell is refreshed from LastUpdated. Each cell touched is marked dirty and
        /// repainted. Nothing happens while the row is unbound.
        /// </summary>
        private void UpdateCellValue(string key, object value)
        {
            if (_measureObject == null)
                return;
            foreach (GridCell gc in _cells)
            {
                if (gc.Key == key)
                {
                    gc.Text = value.ToString();
                    gc.IsDirty = true;
                    gc.Invalidate();
                }
                else if (gc.Key == "date")
                {
                    if (_measureObject.LastUpdated != DateTime.MinValue)
                        gc.Text = _measureObject.LastUpdated.ToString(GridConstants.GRID_DATE_FORMAT);
                    else
                        gc.Text = "";
                    gc.IsDirty = true;
                    gc.Invalidate();
                }
            }
        }

        private void MeasureObject_MeasurementChanged(object sender, MeasurementChangedEventArgs e)
        {
            UpdateCellValue(e.key, e.value);
        }
    }
}
