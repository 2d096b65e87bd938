/*
 * Wraps one EditableGrid that shows measurement rows across the teeth of the current view.
 * BuildGrid lays out a header row of tooth names and the measurement rows, each starting with
 * header, date and colour cells. Setting PocheDataManager subscribes to three events. Before the
 * active data set changes, rows lose their bindings. On DataBind, rows bind to objects from the
 * active set or, for history rows, from the set dated by the matching display option. On an
 * options change, rows are shown or hidden and the control is resized. Tooth properties of the
 * active set colour the cells again whenever the set reports a change. CurrentView must be set
 * before BuildGrid, because the tooth names and the Muco row depend on it.
 */
using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using System.Windows.Forms;
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Runtime;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Options;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Grid
{
    public class PocheGrid : System.Windows.Forms.UserControl
    {
        private EditableGrid editableGrid1;
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;
        private ViewType _currentView;
        /// <summary>
        /// Height limit for DoResize; a taller grid gets scrolling instead.
        /// </summary>
        private int _maxHeight = 20;
        private PocheDataManager _pocheDataManager = null;

        public PocheGrid()
        {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            if( disposing )
            {
                if (components != null) 
                {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
        }

        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.editableGrid1 = new EditableGrid();
            this.SuspendLayout();
            // 
            // editableGrid1
            // 
            this.editableGrid1.Location = new Point(0, 0);
            this.editableGrid1.Name = "editableGrid1";
            this.editableGrid1.Size = new Size(424, 88);
            this.editableGrid1.TabIndex = 0;
            this.Controls.Add(this.editableGrid1);
            // 
            // PocheGrid
            // 
            this.Name = "PocheGrid";
            this.Size = new Size(608, 136);
            this.ResumeLayout(false);
        }
        #endregion

        public int MaxHeight
        {
            get { return _maxHeight; }
            set { _maxHeight = value; }
        }

        public ViewType CurrentView
        {
            get { return _currentView; }
            set { _currentView = value; }
        }

        public PocheDataManager PocheDataManager
        {
            get { return _pocheDataManager; }
            set
            {
                // Subscribes immediately, so a null value throws NullReferenceException. Each
                // assignment adds subscriptions without dropping those on an earlier manager.
                _pocheDataManager = value;
                _pocheDataManager.ActiveDataSetChanging += _pocheDataManager_ActiveDataSetChanging;
                _pocheDataManager.DataBind += _pocheDataManager_DataBind;
                _pocheDataManager.OptionsChanged += _pocheDataManager_OptionsChanged;
            }
        }

        public void DoResize()
        {
            // Width is the grid width plus 20, and height is capped at MaxHeight. With the default
            // 20, a 400x150 grid gives a 420x20 scrolling control, and a 400x15 grid gives 420x15
            // without scrolling.
            SuspendLayout();
            editableGrid1.DoResize();
            if (editableGrid1.Size.Height > MaxHeight)
            {
                AutoScroll = true;
                Size = new Size(editableGrid1.Size.Width + 20, MaxHeight);
            }
            else
            {
                AutoScroll = false;
                Size = new Size(editableGrid1.Size.Width + 20, editableGrid1.Size.Height);
            }
            editableGrid1.Location = new Point(0, 0);
            ResumeLayout();
        }

        public Bitmap GetPrintableBitmap()
        {
            // The caller owns the returned bitmap. It is sized to the grid's client area and
            // filled by the grid's own DrawGrid.
            Rectangle bmRect1 = editableGrid1.ClientRectangle;
            Bitmap bmScrapCopy = new Bitmap(bmRect1.Width, bmRect1.Height);

            using (System.Drawing.Graphics gGridCopy = System.Drawing.Graphics.FromImage(bmScrapCopy))
            {
                gGridCopy.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality;
                editableGrid1.DrawGrid(gGridCopy);
            }
            return bmScrapCopy;
        }

        public void ApplyToothProperties(Hashtable teeth)
        {
            // Every cell whose key contains the tooth's location gets the alternating background
            // by CalcToothIndex parity, with odd giving LightCyan. Deleted teeth override that
            // with LightPink. Cells of teeth not in the table keep their colour.
            foreach (DictionaryEntry de in teeth)
            {
                ToothObject to = (ToothObject)de.Value;
                foreach (GridRow gr in editableGrid1.Rows)
                {
                    foreach (GridCell gc in gr.Cells)
                    {
                        if (gc.Key.IndexOf(to.Location) > -1)
                        {
                            // Farver på rækker skal være skiftevis hvid/lyseblå:
                            gc.BackColor = (PocheUtils.CalcToothIndex(to.Location) % 2 == 1) ? Color.LightCyan : Color.White;
                            gc.BackColor = to.IsDeleted ? Color.LightPink : gc.BackColor;
                        }
                    }
                }
            }
            Invalidate(true);
        }

        private void _pocheDataManager_ActiveDataSetChanging(object sender, EventArgs e)
        {
            // Runs before the active data set is replaced, so bindings and the tooth-change
            // subscription are dropped from the outgoing set. The -= with a new delegate still
            // removes the handler, because delegates compare by target and method.
            foreach (GridRow gr in editableGrid1.Rows)
            {
                gr.RemoveBindings();
            }

            PocheDataManager.ActiveDataSet.ToothPropertyChanged -= new EventHandler(ActiveDataSet_ToothPropertyChanged);
        }

        private void _pocheDataManager_DataBind(object sender, EventArgs e)
        {
            // Any edit in progress is cancelled before rows are rebound.
            editableGrid1.CancelEdit();

            foreach (GridRow gr in editableGrid1.Rows)
            {
                // A failure on one row is written to the console, and the loop goes on with the
                // next row.
                try
                {
                    // Index 0 rows take the active set's object. Other indexes show other data
                    // sets, and they bind only when a display option for the same type and index
                    // exists and is visible in the table.
                    if (gr.ObjectTypeIndex == 0)
                        gr.DataBind(this.PocheDataManager.ActiveDataSet.GetMeasureObject(gr.ObjectType, CurrentView));
                    else
                    {
                        PocheOption po = PocheDataManager.ActiveDisplaySettings[PocheOption.GetKey(gr.ObjectType, gr.ObjectTypeIndex)] as PocheOption;
                        if (po != null)
                        {
                            if (po.IsVisibleInTable)
                                gr.DataBind(this.PocheDataManager.GetDataSet(po.date).GetMeasureObject(gr.ObjectType, CurrentView));
                        }
                    }
                }
                catch (Exception ex) { System.Console.Write(ex); }
            }

            // Removing before adding keeps exactly one subscription however often DataBind fires.
            PocheDataManager.ActiveDataSet.ToothPropertyChanged -= new EventHandler(ActiveDataSet_ToothPropertyChanged);
            PocheDataManager.ActiveDataSet.ToothPropertyChanged += new EventHandler(ActiveDataSet_ToothPropertyChanged);
            ApplyToothProperties(PocheDataManager.ActiveDataSet.ToothObjects);
            Invalidate(true);
        }

        private void _pocheDataManager_OptionsChanged(object sender, OptionsChangedEventArgs e)
        {
            // Each option sets the visibility of the row with the same type and index, and options
            // with no such row are skipped. The grid is resized afterwards, because the visible
            // rows decide its height.
            foreach (DictionaryEntry de in e.NewDisplaySettings)
            {
                PocheOption po = (PocheOption)de.Value;
                GridRow gr = GetRowForOption(po);
                if (gr != null)
                {
                    gr.Visible = po.IsVisibleInTable;
                }
            }
            DoResize();
            editableGrid1.Invalidate(true);
        }

        public GridRow[] GetRowsOfType(PocheObjectTypes t)
        {
            System.Collections.ArrayList rows = new System.Collections.ArrayList();
            // The header row has type Invalid, so it is only returned when Invalid is asked for.
            foreach (GridRow gr in editableGrid1.Rows)
            {
                if (gr.ObjectType == t)
                    rows.Add(gr);
            }
            return (GridRow[])rows.ToArray(typeof(GridRow));
        }

        private GridRow GetRowForOption(PocheOption pocheOption)
        {
            // Returns the first row with that type and index, or null.
            foreach (GridRow gr in editableGrid1.Rows)
            {
                if (gr.ObjectType == pocheOption.option && gr.ObjectTypeIndex == pocheOption.index)
                    return gr;
            }
            return null;
        }

        // pre-condition: the row has to be added to list of rows to be given
        // new dynamics when building the grid
        protected void AddRow(PocheObjectTypes ot, int measuresPerTooth, bool visible, int objectTypeIndex)
        {
            // Rows with objectTypeIndex above 0 are read-only, and their cell layout depends on
            // measuresPerTooth.
            GridRow newRow = new GridRow();
            newRow.ObjectType = ot;
            newRow.ObjectTypeIndex = objectTypeIndex;

            AddRowHeader(newRow, ot);

            // One cell per tooth, keyed by the tooth name and three detail columns wide.
            if (measuresPerTooth == 1)
            {
                int xWidth = GridConstants.detColWidth * 3;
                string[] aVarik = PocheUtils.GetToothNames(CurrentView);
                foreach (string s in aVarik)
                {
                    GridCell gridCell = new GridCell();
                    gridCell.Key = s;
                    gridCell.Row = newRow;
                    gridCell.Width = xWidth;
                    gridCell.ReadOnly = (objectTypeIndex > 0);
                    // Farver på rækker skal være skiftevis hvid/lyseblå:
                    gridCell.BackColor = (PocheUtils.CalcToothIndex(s) % 2 == 1) ? Color.LightCyan : Color.White;

                    newRow.Cells.Add(gridCell);
                }
            }
            else if (measuresPerTooth == 2)
            {
                // Two cells per tooth, keyed with suffixes .2 and .3 and each 1.5 columns wide, so
                // the tooth still spans three columns. The cast truncates the width.
                int xWidth = (int)((double)GridConstants.detColWidth * (1.5));
                string[] aVarik = PocheUtils.GetToothNames(CurrentView);
                foreach (string s in aVarik)
                {
                    for (int sliders = 2; sliders < 4; sliders++)
                    {
                        GridCell gridCell = new GridCell();
                        gridCell.Key = s + "." + sliders.ToString();
                        gridCell.Row = newRow;
                        gridCell.Width = xWidth;
                        gridCell.ReadOnly = (objectTypeIndex > 0);
                        // Farver på rækker skal være skiftevis hvid/lyseblå:
                        gridCell.BackColor = (PocheUtils.CalcToothIndex(s) % 2 == 1) ? Color.LightCyan : Color.White;
                        newRow.Cells.Add(gridCell);

                    }
                }
            }
            else if (measuresPerTooth > 2)
            {
                // Cells keyed .1 to .n keep the default width: for 3, tooth s gives "s.1", "s.2"
                // and "s.3". A measuresPerTooth below 1 leaves only the three header cells.
                string[] aVarik = PocheUtils.GetToothNames(CurrentView);
                foreach (string s in aVarik)
                {
                    for (int sliders = 1; sliders < measuresPerTooth + 1; sliders++)
                    {
                        GridCell gridCell = new GridCell();
                        gridCell.Key = s + "." + sliders.ToString();
                        gridCell.Row = newRow;
                        gridCell.ReadOnly = (objectTypeIndex > 0);
                        // Farver på rækker skal være skiftevis hvid/lyseblå:
                        gridCell.BackColor = (PocheUtils.CalcToothIndex(s) % 2 == 1) ? Color.LightCyan : Color.White;
                        newRow.Cells.Add(gridCell);
                    }
                }
            }
            newRow.Visible = visible;
            editableGrid1.Rows.Add(newRow);
        }

        private void AddRowHeader(GridRow gr, PocheObjectTypes ot)
        {
            // Every row starts with these three cells. The date cell is the only one not marked
            // read-only here.
            GridCell gridCell = new GridCell();
            gridCell.Key = "header";
            gridCell.Row = gr;
            gridCell.Text = GetRowHeaderLabel(ot);
            gridCell.Width = GridConstants.rowHeaderColWidth;
            gridCell.ReadOnly = true;
            gr.Cells.Add(gridCell);

            GridCell gridCell2 = new GridCell();
            gridCell2.Key = "date";
            gridCell2.Row = gr;
            gridCell2.Text = "";
            gridCell2.Width = GridConstants.dateColWidth;
            gr.Cells.Add(gridCell2);

            GridCell gridCell3 = new GridCell();
            gridCell3.Key = "color";
            gridCell3.Row = gr;
            gridCell3.Text = "";
            gridCell3.Width = GridConstants.detColWidth;
            gridCell3.ReadOnly = true;
            gr.Cells.Add(gridCell3);
        }

        private string GetRowHeaderLabel(PocheObjectTypes ot)
        {
            // Types with no case, such as Invalid for the header row, get an empty label.
            string label1 = "";

            switch (ot)
            {
                case PocheObjectTypes.Margo: label1 = "Margo"; break;
                case PocheObjectTypes.Muco: label1 = "Muco"; break;
                case PocheObjectTypes.Poche: label1 = "Poche"; break;
                case PocheObjectTypes.Losning: label1 = "Løsn"; break;
                case PocheObjectTypes.Fastetab: label1 = "Fæstetab"; break;
                case PocheObjectTypes.Blodning: label1 = "Blødn."; break;
                case PocheObjectTypes.Plak: label1 = "Plak"; break;
                case PocheObjectTypes.Pus: label1 = "Pus"; break;
            }

            return label1;
        }

        public void BuildGrid()
        {
            // The call order fixes the row order from top to bottom. For Plak, Blodning, Pus and
            // Poche, the index 2 and 1 rows come first and start hidden, and the visible index 0
            // row comes last. Muco is left out for UpperJaw_RearView.
            AddHeaderRow();
            AddRow(PocheObjectTypes.Margo, 3, true, 0);
            if (CurrentView != ViewType.UpperJaw_RearView)
                AddRow(PocheObjectTypes.Muco, 2, true, 0);

            // Add the tree levels of Plak
            AddRow(PocheObjectTypes.Plak, 3, false, 2);
            AddRow(PocheObjectTypes.Plak, 3, false, 1);
            AddRow(PocheObjectTypes.Plak, 3, true, 0);

            // Add the tree lvels of Blodning
            AddRow(PocheObjectTypes.Blodning, 3, false, 2);
            AddRow(PocheObjectTypes.Blodning, 3, false, 1);
            AddRow(PocheObjectTypes.Blodning, 3, true, 0);

            // Add the three levels of Pus
            AddRow(PocheObjectTypes.Pus, 3, false, 2);
            AddRow(PocheObjectTypes.Pus, 3, false, 1);
            AddRow(PocheObjectTypes.Pus, 3, true, 0);

            AddRow(PocheObjectTypes.Fastetab, 3, true, 0);

            // Add the three levels of Poche
            AddRow(PocheObjectTypes.Poche, 3, false, 2);
            AddRow(PocheObjectTypes.Poche, 3, false, 1);
            AddRow(PocheObjectTypes.Poche, 3, true, 0);
        }

        private void AddHeaderRow()
        {
            GridRow gridRow = new GridRow();
            // Type Invalid with index 0 keeps this row out of GetRowForOption matches for
            // measurement options.
            gridRow.ObjectType = PocheObjectTypes.Invalid;
            gridRow.ObjectTypeIndex = 0;
            AddRowHeader(gridRow, PocheObjectTypes.Invalid);
            string[] aVarik = PocheUtils.GetToothNames(CurrentView);

            foreach (string s in aVarik)
            {
                GridCell gridCell = new GridCell();
                // Three times a new cell's default width.
                gridCell.Width = gridCell.Width * 3;
                gridCell.Key = s;
                gridCell.Text = s;
                gridCell.Row = gridRow;
                gridCell.ReadOnly = true;
                gridCell.Enabled = false;
                gridCell.FontBold = true;
                gridCell.TextAlign = HorizontalAlignment.Center;
                gridCell.BackColor = (PocheUtils.CalcToothIndex(s) % 2 == 1) ? Color.LightCyan : Color.White;
                gridRow.Cells.Add(gridCell);
            }
            gridRow.Visible = true;
            editableGrid1.Rows.Add(gridRow);
        }

        private void ActiveDataSet_ToothPropertyChanged(object sender, EventArgs e)
        {
            // Colours the cells again whenever the active set reports a tooth property change.
            ApplyToothProperties(PocheDataManager.ActiveDataSet.ToothObjects);
        }
    }
}
