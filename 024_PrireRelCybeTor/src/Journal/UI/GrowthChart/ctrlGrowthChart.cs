/*
 * Shows a patient's growth measurements both as a list and as a chart. InitGraph builds the chart
 * generators for a given cpr and binds them to the chart-type combo box. When the selection
 * changes, or redrawChart is called, the graph is cleared, the generator's reference lines are
 * added, the points list is passed to the generator and its data line is added, and then the
 * titles are set. The points ArrayList and the list view rows hold the same GrowthChartDataObject
 * instances, kept in step by AddDataObject and DeleteGrowthChartDataObject. The control changes no
 * data itself: the button and the context menu raise NewClicked, EditClicked and DeleteClicked
 * with the selected object, and the host acts on them.
 */
#region Using

using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Controls.Interfaces;
using PrireRel.CybeTor.Controls.Graph;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.UI.GrowthChart.ChartGenerators;
using ZedGraph;

#endregion

namespace PrireRel.CybeTor.Journal.UI.GrowthChart
{
    /// <summary>
    /// Summary description for ctrlGrowthChart.
    /// </summary>
    public class ctrlGrowthChart : UserControl
    {
        #region Private member variables

        private PrireRel.Controls.Panel panel1;
        internal TMGraphControl graph;
        private System.ComponentModel.Container components;

        /// <summary>
        /// Backing fields for the title properties; each setter also pushes its text onto the graph
        /// pane.
        /// </summary>
        private string _strChartTitle;
        private string _strXAxisTitle;
        private string _strYAxisTitle;
        internal PrireRel.Controls.ComboBox comboBoxChartType;

        private ContextMenu contextMenuListView;
        internal MenuItem mnuEdit;
        internal MenuItem mnuDelete;
        internal MenuItem mnuNew;
        private PrireRel.Controls.Panel panel2;
        internal PrireRel.Controls.ListView LV;
        private ColumnHeader columnHeader1;
        private ColumnHeader columnHeader2;

        internal PrireRel.Controls.Button buttonNewEntry;


        #endregion

        /// <summary>
        /// Measurements in the order they were added; passed to the selected generator's setData on
        /// every redraw.
        /// </summary>
        internal ArrayList points;

        public ctrlGrowthChart() : base()
        {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();

            points = new ArrayList();

            // The date column is typed DateTime and the height column int, matching the order
            // refreshListViewItem fills them: item text first, then one subitem.
            LV.SetColumnType(columnHeader1, typeof(DateTime));
            LV.SetColumnType(columnHeader2, typeof(int));

            //let the new button generate the new event
            buttonNewEntry.Click += new EventHandler(FireNewEvent);
        }

        /// <summary>
        /// Needs at least one generator, because generators[0] is selected. Any redraw set off by
        /// this selection uses whatever points holds at that moment, so measurements added later
        /// show on the chart only after another redrawChart.
        /// </summary>
        public void InitGraph(string cpr)
        {
            ChartGenerator generator = new ChartGenerator(cpr);
            ChartGenerators.AbstractGrowthChartGenerator[] generators = generator.GetAllChartGenerators();

            comboBoxChartType.DataSource = generators;
            comboBoxChartType.ValueMember = "name";
            comboBoxChartType.DisplayMember = "name";

            comboBoxChartType.SelectedItem = generators[0];



        }

        #region Implement Dispose

        /// <summary>
        /// Disposes the designer-held components only on an explicit Dispose, then lets the base
        /// class release the child controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #endregion

        #region Windows Form Designer generated code

        /// <summary>
        /// Designer layout: the graph fills the space between the top panel, which holds the
        /// chart-type combo, and the bottom panel, which holds the list and the new-entry button.
        /// The context menu items are wired to the Fire*Event handlers here.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlGrowthChart));
            this.panel1 = new PrireRel.Controls.Panel();
            this.comboBoxChartType = new PrireRel.Controls.ComboBox();
            this.graph = new PrireRel.CybeTor.Controls.Graph.TMGraphControl();
            this.contextMenuListView = new System.Windows.Forms.ContextMenu();
            this.mnuEdit = new System.Windows.Forms.MenuItem();
            this.mnuDelete = new System.Windows.Forms.MenuItem();
            this.mnuNew = new System.Windows.Forms.MenuItem();
            this.panel2 = new PrireRel.Controls.Panel();
            this.buttonNewEntry = new PrireRel.Controls.Button();
            this.LV = new PrireRel.Controls.ListView();
            this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
            this.panel1.SuspendLayout();
            this.panel2.SuspendLayout();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.comboBoxChartType);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(896, 44);
            this.panel1.TabIndex = 0;
            // 
            // comboBoxChartType
            // 
            this.comboBoxChartType.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.comboBoxChartType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxChartType.Font = new System.Drawing.Font("Verdana", 8F);
            this.comboBoxChartType.Location = new System.Drawing.Point(656, 12);
            this.comboBoxChartType.Name = "comboBoxChartType";
            this.comboBoxChartType.Size = new System.Drawing.Size(228, 21);
            this.comboBoxChartType.TabIndex = 0;
            this.comboBoxChartType.SelectedIndexChanged += new System.EventHandler(this.comboBoxChartType_SelectedIndexChanged);
            // 
            // graph
            // 
            this.graph.Dock = System.Windows.Forms.DockStyle.Fill;
            this.graph.Location = new System.Drawing.Point(0, 44);
            this.graph.Name = "graph";
            this.graph.ScrollMaxX = 0;
            this.graph.ScrollMaxY = 0;
            this.graph.ScrollMaxY2 = 0;
            this.graph.ScrollMinX = 0;
            this.graph.ScrollMinY = 0;
            this.graph.ScrollMinY2 = 0;
            this.graph.Size = new System.Drawing.Size(896, 416);
            this.graph.TabIndex = 1;
            this.graph.Title = "[Title]";
            this.graph.XAxisLabel = "x";
            this.graph.YAxisLabel = "y";
            // 
            // contextMenuListView
            // 
            this.contextMenuListView.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.mnuEdit,
            this.mnuDelete,
            this.mnuNew});
            this.contextMenuListView.Popup += new System.EventHandler(this.contextMenuListView_Popup);
            // 
            // mnuEdit
            // 
            this.mnuEdit.Index = 0;
            this.mnuEdit.Text = "Ret";
            this.mnuEdit.Click += new System.EventHandler(this.FireEditEvent);
            // 
            // mnuDelete
            // 
            this.mnuDelete.Index = 1;
            this.mnuDelete.Text = "Slet";
            this.mnuDelete.Click += new System.EventHandler(this.FireDeleteEvent);
            // 
            // mnuNew
            // 
            this.mnuNew.Index = 2;
            this.mnuNew.Text = "Ny";
            this.mnuNew.Click += new System.EventHandler(this.FireNewEvent);
            // 
            // panel2
            // 
            this.panel2.Controls.Add(this.buttonNewEntry);
            this.panel2.Controls.Add(this.LV);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel2.Location = new System.Drawing.Point(0, 460);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(896, 144);
            this.panel2.TabIndex = 3;
            // 
            // buttonNewEntry
            // 
            this.buttonNewEntry.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
            this.buttonNewEntry.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonNewEntry.Location = new System.Drawing.Point(8, 112);
            this.buttonNewEntry.Name = "buttonNewEntry";
            this.buttonNewEntry.Size = new System.Drawing.Size(80, 20);
            this.buttonNewEntry.TabIndex = 4;
            this.buttonNewEntry.Text = "Ny måling";
            this.buttonNewEntry.UseVisualStyleBackColor = false;
            // 
            // LV
            // 
            this.LV.AllowColumnToggling = false;
            this.LV.AltColor1 = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
            this.LV.AltColor2 = System.Drawing.Color.FromArgb(((System.Byte)(240)), ((System.Byte)(240)), ((System.Byte)(255)));
            this.LV.CheckChangeOnDoubleClick = true;
            this.LV.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("LV.CheckedDataObjects")));
            this.LV.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeader1,
            this.columnHeader2});
            this.LV.ConfigName = "M4016";
            this.LV.ContextMenu = this.contextMenuListView;
            this.LV.DataList = null;
            this.LV.DefaultSortedColumnIndex = 0;
            this.LV.Dock = System.Windows.Forms.DockStyle.Top;
            this.LV.EnableSearch = false;
            this.LV.Font = new System.Drawing.Font("Verdana", 8F);
            this.LV.FullRowSelect = true;
            this.LV.GridLines = true;
            this.LV.ListViewFormat = null;
            this.LV.Location = new System.Drawing.Point(0, 0);
            this.LV.Name = "LV";
            this.LV.SelectedDataObject = null;
            this.LV.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("LV.SelectedDataObjects")));
            this.LV.Size = new System.Drawing.Size(896, 104);
            this.LV.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.LV.StatusMessageHandler = null;
            this.LV.TabIndex = 3;
            this.LV.UseColoredList = false;
            this.LV.UseCompatibleStateImageBehavior = false;
            this.LV.View = System.Windows.Forms.View.Details;
            // 
            // columnHeader1
            // 
            this.columnHeader1.Text = "Dato";
            this.columnHeader1.Width = 120;
            // 
            // columnHeader2
            // 
            this.columnHeader2.Text = "H" + '\u00F8' + "jde, cm";
            this.columnHeader2.Width = 80;
            // 
            // ctrlGrowthChart
            // 
            this.Controls.Add(this.graph);
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.panel1);
            this.Name = "ctrlGrowthChart";
            this.Size = new System.Drawing.Size(896, 604);
            this.panel1.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion

        #region Properties

        /// <summary>
        /// Title on the graph
        /// </summary>
        public string ChartTitle
        {
            get { return _strChartTitle; }
            set
            {
                _strChartTitle = value;
                graph.GraphPane.Title.Text = value;

                // AxisChange recalculates the scales and Invalidate queues a repaint, so the new
                // title shows at once.
                graph.AxisChange();
                graph.Invalidate();
            }
        }

        /// <summary>
        /// Title on the X-axis
        /// </summary>
        public string XAxisTitle
        {
            get
            {
                return _strXAxisTitle;
            }

            set
            {
                _strXAxisTitle = value;
                graph.GraphPane.XAxis.Title.Text = value;

                // Same recalculation and repaint as in ChartTitle.
                graph.AxisChange();
                graph.Invalidate();
            }
        }

        /// <summary>
        /// Title on the Y-axis
        /// </summary>
        public string YAxisTitle
        {
            get
            {
                return _strYAxisTitle;
            }

            set
            {
                _strYAxisTitle = value;
                graph.GraphPane.YAxis.Title.Text = value;

                // Same recalculation and repaint as in ChartTitle.
                graph.AxisChange();
                graph.Invalidate();
            }
        }

        #endregion

        #region Manage curves on the graph

        /// <summary>
        /// Add a (empty) curve to the graph
        /// </summary>
        public CurveItem addCurve(string label, Color color, SymbolType symbol, float lineWidth, bool smooth)
        {
            // Unlike the overloads that take points, this one calls neither AxisChange nor
            // Invalidate, so the new curve shows only on a later repaint.
            LineItem ret = new LineItem(label);
            ret.Color = color;
            ret.Line.Width = lineWidth;
            ret.Line.IsSmooth = smooth;
            graph.GraphPane.CurveList.Add(ret);
            return ret;
        }

        /// <summary>
        /// Add a curve with points
        /// </summary>
        public CurveItem addCurve(string legendText, TMGraphPointPairList pairs, Color color, SymbolType symbol, float lineWidth, bool smooth)
        {
            // The pane builds the curve from the points with the given symbol. The axes are
            // rescaled before smoothing is set, and the Refresh afterwards forces an immediate
            // repaint so the smoothing is drawn.
            TMGraphLineItem curve = graph.GraphPane.AddCurve(legendText, pairs, color, symbol);


            graph.AxisChange();
            graph.Invalidate();

            curve.Line.IsSmooth = smooth;
            this.graph.Refresh();
            return curve;
        }


        /// <summary>
        /// Adds a ready-made curve, such as a generator's reference or data line, with no rescale
        /// or repaint. In redrawChart the title setters that follow provide both.
        /// </summary>
        public TMGraphLineItem addCurve(TMGraphLineItem curve)
        {
            graph.GraphPane.AddCurve(curve);
            return curve;
        }


        public CurveItem addCurve(string legendText, TMGraphPointPairList pairs, Color color, SymbolType symbol)
        {
            // Default line width 2 and no smoothing.
            return addCurve(legendText, pairs, color, symbol, 2, false);
        }

        /// <summary>
        /// Remove the first curve which has a certain label
        /// </summary>
        public CurveItem removeCurve(string label)
        {
            // Looks the curve up by label, removes it without repainting, and returns it so a
            // caller can add it again.
            CurveItem ret = graph.GraphPane.CurveList[label];
            graph.GraphPane.CurveList.Remove(ret);
            return ret;
        }

        /// <summary>
        /// Remove all curvers in the graph
        /// </summary>
        public void clearCurveList()
        {
            // Removes every curve, reference lines included, without repainting; redrawChart
            // relies on this to start from an empty pane.
            graph.GraphPane.CurveList.Clear();
        }

        #endregion

        #region Add points to a curve

        /// <summary>
        /// Add a point to a curve
        /// </summary>
        public void addPointToCurve(CurveItem curve, TMGraphPointPair point)
        {
            // A null curve is ignored, so the label overloads do nothing when the lookup yields
            // null.
            if (curve != null)
            {
                curve.AddPoint(point);

                graph.AxisChange();
                graph.Invalidate();
            }
        }

        /// <summary>
        /// Add a point to a curve
        /// </summary>
        public void addPointToCurve(string label, TMGraphPointPair point)
        {
            addPointToCurve(graph.GraphPane.CurveList[label], point);
        }

        /// <summary>
        /// Add a point to a curve
        /// </summary>
        public void addPointToCurve(string label, double x, double y)
        {
            addPointToCurve(graph.GraphPane.CurveList[label], new TMGraphPointPair(x, y));
        }

        #endregion

        #region ListView / Data
        /// <summary>
        /// Empties only points; the list view rows and the drawn chart stay until they are removed
        /// or redrawn.
        /// </summary>
        public void ClearData()
        {
            this.points.Clear();
        }

        /// <summary>
        /// Null is ignored. Each object goes both into points, which feeds the chart, and into a
        /// new row whose Tag holds it, so a row selection later yields that same instance. The
        /// chart is not redrawn here.
        /// </summary>
        public void AddDataObject(GrowthChartDataObject o)
        {
            if (o == null)
            {
                return;
            }

            this.points.Add(o);

            ListViewItem lvi = new ListViewItem();
            lvi.Tag = o;

            refreshListViewItem(lvi);

            LV.Items.Add(lvi);
        }

        /// <summary>
        /// Re-renders each row's text from its tagged object, for use after objects were changed in
        /// place.
        /// </summary>
        public void refreshListView()
        {
            foreach (ListViewItem lvi in LV.Items)
            {
                refreshListViewItem(lvi);
            }
        }


        /// <summary>
        /// Builds one text per column. The column headed "Dato" (compared in lower case) gets the
        /// date as dd-MM-yyyy, and every other column gets the height. The first text becomes the
        /// item text and the rest become subitems. Example: with columns Dato and Højde and a
        /// height of 85, the row shows the date, then "85". Rows whose Tag is not a
        /// GrowthChartDataObject are left as they are.
        /// </summary>
        private void refreshListViewItem(ListViewItem lvi)
        {

            GrowthChartDataObject dataObj = lvi.Tag as GrowthChartDataObject;
            if (dataObj != null)
            {
                lvi.SubItems.Clear();
                ArrayList listOfSubitems = new ArrayList();

                foreach (ColumnHeader ch in LV.Columns)
                {
                    string name = ch.Text.ToLower();
                    switch (name)
                    {
                        case "dato":
                            listOfSubitems.Add(dataObj.MeasurementDate.ToString("dd-MM-yyyy"));
                            break;
                        default:
                            listOfSubitems.Add(dataObj.HeightInCm.ToString());
                            break;
                    }
                }

                lvi.Text = (string)listOfSubitems[0];
                listOfSubitems.RemoveAt(0);

                lvi.SubItems.AddRange((string[])listOfSubitems.ToArray(typeof(string)));
            }

        }

        #endregion


        /// <summary>
        /// Redraws with the selected generator; does nothing while no generator is selected, as
        /// before InitGraph.
        /// </summary>
        public void redrawChart()
        {
            if (comboBoxChartType.SelectedItem != null)
            {
                AbstractGrowthChartGenerator generator = (AbstractGrowthChartGenerator)comboBoxChartType.SelectedItem;
                this.redrawChart(generator);
            }


        }

        /// <summary>
        /// Order matters here. The pane is emptied, reference lines are added with null entries
        /// skipped, and the title is set. setData then receives points before getDataLine is asked
        /// for the line.
        /// </summary>
        public void redrawChart(AbstractGrowthChartGenerator generator)
        {
            try
            {

                clearCurveList();


                TMGraphLineItem[] referenceLines = generator.getReferenceLines();
                if (referenceLines != null)
                    foreach (TMGraphLineItem line in referenceLines)
                        if (line != null)
                            addCurve(line);


                // A null or empty title falls back to the generator's name.
                string charttitle = generator.getTitle();
                if (charttitle == "" || charttitle == null)
                    charttitle = generator.name;

                ChartTitle = charttitle;
                generator.setData(points);
                addCurve(generator.getDataLine());



                // Null axis titles become empty strings. These setters rescale and repaint, which
                // also covers the curves added above without doing so.
                XAxisTitle = (generator.getXAxisTitle() != null ? generator.getXAxisTitle() : "");
                YAxisTitle = (generator.getYAxisTitle() != null) ? generator.getYAxisTitle() : "";


            }
            catch (Exception)
            {
                throw;
            }


        }

        /// <summary>
        /// Runs whenever the selected chart type changes and redraws with the new generator.
        /// </summary>
        private void comboBoxChartType_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            if (comboBoxChartType.SelectedItem != null)
            {
                AbstractGrowthChartGenerator generator = (AbstractGrowthChartGenerator)comboBoxChartType.SelectedItem;
                this.redrawChart(generator);
            }
        }

        #region Events

        /// <summary>
        /// Event fired when the edit button has been clicked.
        /// Raiser: The current user control
        /// 
        /// Eventargs:
        /// growthChartDataObject = GrowthChartDataObject
        /// </summary>
        public event GrowthChartEventHandler EditClicked;

        /// <summary>
        /// Event fired when the delete button has been clicked.
        /// Raiser: The current user control
        /// 
        /// Eventargs:
        /// growthChartDataObject = GrowthChartDataObject
        /// </summary>
        public event GrowthChartEventHandler DeleteClicked;

        /// <summary>
        /// Event fired when the add new button has been clicked.
        /// Raiser: The current user control
        /// 
        /// No Eventsargs
        /// </summary>
        public event EventHandler NewClicked;

        /// <summary>
        /// Raised by the new-entry button and the Ny menu item; it carries no data, and the host
        /// decides how to create the entry.
        /// </summary>
        private void FireNewEvent(Object sender, System.EventArgs e)
        {
            if (NewClicked != null)
                NewClicked(this, e);
        }

        /// <summary>
        /// Uses only the first selected row; a row whose Tag is not a GrowthChartDataObject is
        /// reported as null. Nothing is removed here, so the host must call
        /// DeleteGrowthChartDataObject and redraw.
        /// </summary>
        private void FireDeleteEvent(Object sender, System.EventArgs e)
        {
            if (this.LV.SelectedItems.Count > 0)
            {
                GrowthChartDataObject gDataObj = this.LV.SelectedItems[0].Tag as GrowthChartDataObject;
                if (DeleteClicked != null)
                    DeleteClicked(this, gDataObj);
            }
        }

        /// <summary>
        /// The event passes the instance itself, so if the host changes it in place,
        /// refreshListView and redrawChart bring the list and chart up to date.
        /// </summary>
        private void FireEditEvent(Object sender, System.EventArgs e)
        {
            if (this.LV.SelectedItems.Count > 0)
            {
                GrowthChartDataObject gDataObj = this.LV.SelectedItems[0].Tag as GrowthChartDataObject;
                if (EditClicked != null)
                    EditClicked(this, gDataObj);
            }
        }

        /// <summary>
        /// Delete maps to the delete event and Insert to the new event; other keys are ignored.
        /// </summary>
        private void LV_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Delete)
            {
                FireDeleteEvent(this, e);
            }
            else if (e.KeyCode == Keys.Insert)
            {
                FireNewEvent(this, e);
            }
        }
        #endregion

        /// <summary>
        /// Recomputes the menu state each time the menu opens. New is always enabled. Edit and
        /// Delete are enabled only when exactly one row is selected and its object has no
        /// ResultItem or was documented by the current UserId. Any exception is written to the
        /// console, and the menu opens with whatever state was reached.
        /// </summary>
        private void contextMenuListView_Popup(object sender, System.EventArgs e)
        {
            try
            {
                mnuNew.Enabled = true;
                mnuDelete.Enabled = false;
                mnuEdit.Enabled = false;

                if (this.LV.SelectedItems.Count == 1)
                {
                    GrowthChartDataObject aDataObj = LV.SelectedItems[0].Tag as GrowthChartDataObject;
                    if (aDataObj != null)

                    {
                        // UserId is 0 until it is set, so until then only objects without a
                        // ResultItem qualify, unless the documenting user id is also 0.
                        if (aDataObj.ResultItem == null || aDataObj.ResultItem.Status.Documented.UserId == UserId)
                        {
                            mnuDelete.Enabled = true;
                            mnuEdit.Enabled = true;

                        }


                    }
                }

            }

            catch (Exception ex)
            {
                Console.Write(ex);
            }
        }

        /// <summary>
        /// The current user's id, compared in contextMenuListView_Popup; defaults to 0.
        /// </summary>
        private int _userId;
        public int UserId
        {
            get
            {
                return _userId;
            }
            set
            {
                _userId = value;
            }
        }

        /// <summary>
        /// points.Remove matches by Equals, while the row search compares references, and the last
        /// matching row is the one removed. The chart is not redrawn.
        /// </summary>
        public void DeleteGrowthChartDataObject(GrowthChartDataObject v)
        {

            points.Remove(v);

            ListViewItem lktemp = null;

            foreach (ListViewItem lvi in LV.Items)
            {
                if (lvi.Tag == v)
                {
                    lktemp = lvi;
                }
            }

            if (lktemp != null)
            {
                LV.Items.Remove(lktemp);
            }


        }

        /// <summary>
        /// Unhooking the Popup handler is what keeps the menu items disabled; with it still
        /// attached, the next popup would enable New again and, depending on the selection, Edit
        /// and Delete.
        /// </summary>
        public void SetAsViewOnly()
        {
            this.buttonNewEntry.Enabled = false;
            this.mnuDelete.Enabled = false;
            this.mnuEdit.Enabled = false;
            this.mnuNew.Enabled = false;
            this.contextMenuListView.Popup -= this.contextMenuListView_Popup;
        }


    }
}
