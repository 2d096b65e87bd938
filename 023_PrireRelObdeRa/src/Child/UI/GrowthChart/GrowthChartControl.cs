/*
 * A WinForms user control that shows a ZedGraph chart in the upper half of a horizontal split, a
 * list view of measurements in the lower half, a top bar for birth data (gestation weeks and days,
 * Apgar) with a save button, and a bottom row of list buttons. The graph methods and properties
 * wrap tmGraph.GraphPane: they add and remove curves, add points and set axis scales. fillGUI
 * copies a birth information object into the three text boxes, and fillDataObj parses them back,
 * so IsValid should be checked before fillDataObj. Edits in those boxes reach the owner through
 * guiWatcher1 and ContentChanged. The owner then calls ConfigureSchemaSaveOption to enable or
 * disable the save button, and a click on that button raises Save_Clicked.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using ZedGraph;
using PrireRel.Controls.Graph;
using PrireRel.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.BM.BirthInformation;
using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart
{
    /// <summary>
    ///  Displays a growth chart together with the list of growth measurements.
    ///
    /// </summary>
    public class GrowthChartControl : System.Windows.Forms.UserControl
    {
        #region attributes

        private System.Windows.Forms.Panel panelLowButtons;
        internal ObdeRa.Controls.Button buttonDelete;
        internal ObdeRa.Controls.Button buttonModify;
        internal ObdeRa.Controls.Button buttonAdd;
        /// <summary>
        /// Backing flag for IsXScaleAuto; it starts false and is only pushed to the X scale's
        /// MaxAuto and MinAuto when the property is set.
        /// </summary>
        bool _boolIsXScaleAuto = false;
        bool _boolIsYScaleAuto = false;
        internal ObdeRa.Controls.ListView listViewData;
        private ColumnHeader columnHeader1;
        private ColumnHeader columnHeader2;
        private ColumnHeader columnHeaderAge;
        private ColumnHeader columnHeader3;
        private ColumnHeader columnHeader4;
        private ColumnHeader columnHeader5;
        private ColumnHeader columnHeader6;
        private ColumnHeader columnHeaderNote;
        private PrireRel.Controls.PrireRelZedGraphControl tmGraph;
        /// <summary>
        /// One logger per declaring type; inside the static initializer
        /// GetCurrentMethod().DeclaringType resolves to GrowthChartControl.
        /// </summary>
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType);
        private const int BORDER_WIDTH = -10;
        /// <summary>
        /// Caches the value last passed to ChartTitle; the getter returns this cache and never
        /// reads the pane, so it stays null until the setter runs, even though the designer sets
        /// tmGraph.Title.
        /// </summary>
        string _strChartTitle;
        string _strXAxisTitle;
        string _strYAxisTitle;
        /// <summary>
        /// The three visibility flags hold the state mirrored by the shortcut menu check marks;
        /// they change only through their property setters.
        /// </summary>
        bool _boolIsTitleVisible = false;
        bool _boolIsAxisTitleVisible = false;
        bool _boolIsLegendVisible = false;
        /// <summary>
        /// Built in the constructor and attached to the chart half of the split container;
        /// ShortcutMenu returns it unchanged.
        /// </summary>
        ContextMenu _mnuShortcutMenu;
        MenuItem _miLegend;
        MenuItem _miTitle;
        MenuItem _miAxisTitle;
        private System.Windows.Forms.Panel panelTopBar;
        private ObdeRa.Controls.Label label5;
        internal ObdeRa.Controls.TextBox textBoxGestationAge;
        private ObdeRa.Controls.Label label2;
        internal ObdeRa.Controls.TextBox textBoxApgar;
        internal ObdeRa.Controls.ComboBox comboBoxChartType;
        private ObdeRa.Controls.Button buttonGrowthChartZedSave;
        /// <summary>
        /// Raised from the save button's click handler with the button as sender.
        /// </summary>
        internal event EventHandler Save_Clicked;
        /// <summary>
        /// Raises ContentChanged for the text boxes registered with SetNotifyOnChange in
        /// InitializeComponent: weeks, days and Apgar.
        /// </summary>
        private GUIWatcher guiWatcher1;
        private ColumnHeader columnHeader8;
        private ColumnHeader columnHeader9;
        /// <summary>
        /// Marks the same three boxes as numeric through SetIsNumber; SetFocusOnError is off, so an
        /// error does not move focus.
        /// </summary>
        internal PrireRel.Controls.GUIValidator guiValidator1;
        private ColumnHeader columnHeaderDocumentedBy;
        internal ObdeRa.Controls.Label labelAge;
        internal ObdeRa.Controls.Label labelAgeTitle;
        private PrireRel.Controls.SplitContainer splitContainer1;
        private ObdeRa.Controls.Label labelGestationsalderDage;
        private ObdeRa.Controls.Label labelGestationsalderUger;
        internal ObdeRa.Controls.TextBox textBoxGestationAgeDays;
        private ObdeRa.Controls.Label label1;
        internal ObdeRa.Controls.CheckBox checkBoxMother;
        internal ObdeRa.Controls.CheckBox checkBoxFather;
        private ColumnHeader columnHeaderType;
        private ColumnHeader columnHeaderCpr;
        internal System.Windows.Forms.ContextMenu contextMenuListView;
        internal System.Windows.Forms.MenuItem menuItemOpen;
        internal System.Windows.Forms.MenuItem menuItemCreate;
        internal System.Windows.Forms.MenuItem menuItemDelete;
        private System.Windows.Forms.MenuItem menuItem4;
        private System.Windows.Forms.MenuItem menuItemShow;
        internal System.Windows.Forms.MenuItem menuItemShowMother;
        internal System.Windows.Forms.MenuItem menuItemShowFather;
        private System.Windows.Forms.MenuItem menuItem1;
        internal System.Windows.Forms.MenuItem menuItemPrint;
        internal PrireRel.ObdeRa.Controls.Button buttonPrint;
        /// <summary>
        /// Container for designer components such as guiValidator1 and guiWatcher1; Dispose
        /// releases it.
        /// </summary>
        private System.ComponentModel.IContainer components;
        #endregion attributes
        #region properties

        /// <summary>
        /// Gives callers direct access to the chart for settings that no wrapper here covers;
        /// changes made through it bypass the cached title fields.
        /// </summary>
        public PrireRel.Controls.PrireRelZedGraphControl GraphControl { get { return this.tmGraph; } }
        #endregion

        #region public methods

        /// <summary>
        /// Creates the growth chart control and its shortcut menu.
        /// </summary>
        public GrowthChartControl()
        {
            // Must run first, because tmGraph, splitContainer1 and every other control used below
            // are created here.
            this.InitializeComponent();
            // Applies the shared application chart style before any menu or visibility state is
            // set.
            this.tmGraph.setPrireRelStyle(PrireRel.Controls.PrireRelZedGraphControl.graphStyle.ObdeRa);
            log.Debug("Attach the event handlers.");

            // Attach the context menu for showing the legend
            _mnuShortcutMenu = new System.Windows.Forms.ContextMenu();
            // The items appear in the order they are added: Legend, Chart Title, Axis Titles. Each
            // handler inverts its property.
            _miLegend = _mnuShortcutMenu.MenuItems.Add("Legend",
                                                       new EventHandler(showHideLegend));

            // The flags are still false here, so this leaves the item unchecked; the later setters
            // turn the check marks on.
            this._miLegend.Checked = this.IsLegendVisible;

            // Attach the context menu for showing the title
            _miTitle = _mnuShortcutMenu.MenuItems.Add("Chart Title",
                                                      new EventHandler(showHideChartTitle));

            this._miTitle.Checked = this.IsTitleVisible;

            // Attach the context menu for showing the axis titles
            _miAxisTitle = _mnuShortcutMenu.MenuItems.Add("Axis Titles",
                                                    new EventHandler(showAxisTitles));

            this._miAxisTitle.Checked = this.IsAxisTitlesVisible;

            // Attach the new shortcut menu to this panel
            this.splitContainer1.Panel1.ContextMenu = _mnuShortcutMenu;

            // Turn the legend on by default
            this.IsLegendVisible = true;
            // These setters write to _miTitle, _miAxisTitle and _miLegend. They must stay after
            // the Add calls above, because before that the fields are null and the setters would
            // throw.
            this.IsTitleVisible = true;
            this.IsAxisTitlesVisible = true;
        }
        #endregion public methods

        #region Component Designer generated code

        /// <summary>
        /// Disposes the designer container, and with it guiValidator1 and guiWatcher1; base.Dispose
        /// then disposes child controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the layout. splitContainer1 (Fill) is added before panelLowButtons (Bottom) and
        /// panelTopBar (Top), which lets both panels claim their strips before the split takes the
        /// rest. The split keeps the graph at 283 pixels. The save button starts disabled and has
        /// its click handler wired here, and guiWatcher1's ContentChanged goes to
        /// guiWatcher1_ContentChanged.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(GrowthChartControl));
            this.panelLowButtons = new System.Windows.Forms.Panel();
            this.checkBoxMother = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxFather = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.buttonDelete = new PrireRel.ObdeRa.Controls.Button();
            this.buttonModify = new PrireRel.ObdeRa.Controls.Button();
            this.buttonAdd = new PrireRel.ObdeRa.Controls.Button();
            this.columnHeader9 = new System.Windows.Forms.ColumnHeader();
            this.tmGraph = new PrireRel.Controls.PrireRelZedGraphControl();
            this.panelTopBar = new System.Windows.Forms.Panel();
            this.labelGestationsalderDage = new PrireRel.ObdeRa.Controls.Label();
            this.labelGestationsalderUger = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxGestationAgeDays = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelAge = new PrireRel.ObdeRa.Controls.Label();
            this.labelAgeTitle = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxApgar = new PrireRel.ObdeRa.Controls.TextBox();
            this.comboBoxChartType = new PrireRel.ObdeRa.Controls.ComboBox();
            this.textBoxGestationAge = new PrireRel.ObdeRa.Controls.TextBox();
            this.label5 = new PrireRel.ObdeRa.Controls.Label();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.buttonGrowthChartZedSave = new PrireRel.ObdeRa.Controls.Button();
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.splitContainer1 = new PrireRel.Controls.SplitContainer();
            this.listViewData = new PrireRel.ObdeRa.Controls.ListView();
            this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDocumentedBy = new System.Windows.Forms.ColumnHeader();
            this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderAge = new System.Windows.Forms.ColumnHeader();
            this.columnHeader3 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader4 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader5 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader6 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader8 = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderNote = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderType = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderCpr = new System.Windows.Forms.ColumnHeader();
            this.contextMenuListView = new System.Windows.Forms.ContextMenu();
            this.menuItemOpen = new System.Windows.Forms.MenuItem();
            this.menuItemCreate = new System.Windows.Forms.MenuItem();
            this.menuItemDelete = new System.Windows.Forms.MenuItem();
            this.menuItem4 = new System.Windows.Forms.MenuItem();
            this.menuItemShow = new System.Windows.Forms.MenuItem();
            this.menuItemShowMother = new System.Windows.Forms.MenuItem();
            this.menuItemShowFather = new System.Windows.Forms.MenuItem();
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.menuItemPrint = new System.Windows.Forms.MenuItem();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.buttonPrint = new PrireRel.ObdeRa.Controls.Button();
            this.panelLowButtons.SuspendLayout();
            this.panelTopBar.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).BeginInit();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.Panel2.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            this.SuspendLayout();
            //
            // panelLowButtons
            //
            this.panelLowButtons.Controls.Add(this.buttonPrint);
            this.panelLowButtons.Controls.Add(this.checkBoxMother);
            this.panelLowButtons.Controls.Add(this.checkBoxFather);
            this.panelLowButtons.Controls.Add(this.label1);
            this.panelLowButtons.Controls.Add(this.buttonDelete);
            this.panelLowButtons.Controls.Add(this.buttonModify);
            this.panelLowButtons.Controls.Add(this.buttonAdd);
            this.panelLowButtons.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelLowButtons.Location = new System.Drawing.Point(0, 419);
            this.panelLowButtons.Name = "panelLowButtons";
            this.panelLowButtons.Size = new System.Drawing.Size(928, 40);
            this.panelLowButtons.TabIndex = 2;
            //
            // checkBoxMother
            //
            this.checkBoxMother.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.checkBoxMother.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMother.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxMother.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMother.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMother.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxMother.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMother.Location = new System.Drawing.Point(827, 12);
            this.checkBoxMother.Name = "checkBoxMother";
            this.checkBoxMother.Size = new System.Drawing.Size(50, 16);
            this.checkBoxMother.TabIndex = 14;
            this.checkBoxMother.Text = "&Mor";
            this.checkBoxMother.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxMother.UseVisualStyleBackColor = false;
            this.checkBoxMother.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            //
            // checkBoxFather
            //
            this.checkBoxFather.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.checkBoxFather.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxFather.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxFather.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxFather.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxFather.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxFather.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxFather.Location = new System.Drawing.Point(880, 12);
            this.checkBoxFather.Name = "checkBoxFather";
            this.checkBoxFather.Size = new System.Drawing.Size(40, 16);
            this.checkBoxFather.TabIndex = 13;
            this.checkBoxFather.Text = "&Far";
            this.checkBoxFather.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxFather.UseVisualStyleBackColor = false;
            this.checkBoxFather.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            //
            // label1
            //
            this.label1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(801, 14);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(42, 16);
            this.label1.TabIndex = 4;
            this.label1.Text = "Vis";
            //
            // buttonDelete
            //
            this.buttonDelete.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.buttonDelete.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonDelete.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonDelete.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonDelete.Location = new System.Drawing.Point(168, 12);
            this.buttonDelete.Name = "buttonDelete";
            this.buttonDelete.Size = new System.Drawing.Size(72, 20);
            this.buttonDelete.TabIndex = 3;
            this.buttonDelete.Text = "&Slet";
            this.buttonDelete.UseVisualStyleBackColor = false;
            //
            // buttonModify
            //
            this.buttonModify.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.buttonModify.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonModify.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonModify.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonModify.Location = new System.Drawing.Point(88, 12);
            this.buttonModify.Name = "buttonModify";
            this.buttonModify.Size = new System.Drawing.Size(72, 20);
            this.buttonModify.TabIndex = 2;
            this.buttonModify.Text = "&Ret";
            this.buttonModify.UseVisualStyleBackColor = false;
            //
            // buttonAdd
            //
            this.buttonAdd.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.buttonAdd.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonAdd.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonAdd.Location = new System.Drawing.Point(8, 12);
            this.buttonAdd.Name = "buttonAdd";
            this.buttonAdd.Size = new System.Drawing.Size(72, 20);
            this.buttonAdd.TabIndex = 1;
            this.buttonAdd.Text = "&Opret";
            this.buttonAdd.UseVisualStyleBackColor = false;
            //
            // columnHeader9
            //
            this.columnHeader9.Text = "Kontinuation";
            this.columnHeader9.Width = 150;
            //
            // tmGraph
            //
            this.tmGraph.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tmGraph.IsShowPointValues = true;
            this.tmGraph.Location = new System.Drawing.Point(0, 0);
            this.tmGraph.Name = "tmGraph";
            this.tmGraph.ScrollMaxX = 0D;
            this.tmGraph.ScrollMaxY = 0D;
            this.tmGraph.ScrollMaxY2 = 0D;
            this.tmGraph.ScrollMinX = 0D;
            this.tmGraph.ScrollMinY = 0D;
            this.tmGraph.ScrollMinY2 = 0D;
            this.tmGraph.Size = new System.Drawing.Size(928, 283);
            this.tmGraph.TabIndex = 0;
            this.tmGraph.Title = "Title";
            this.tmGraph.XAxisLabel = "X axis";
            this.tmGraph.YAxisLabel = "Y axis";
            //
            // panelTopBar
            //
            this.panelTopBar.Controls.Add(this.labelGestationsalderDage);
            this.panelTopBar.Controls.Add(this.labelGestationsalderUger);
            this.panelTopBar.Controls.Add(this.textBoxGestationAgeDays);
            this.panelTopBar.Controls.Add(this.labelAge);
            this.panelTopBar.Controls.Add(this.labelAgeTitle);
            this.panelTopBar.Controls.Add(this.textBoxApgar);
            this.panelTopBar.Controls.Add(this.comboBoxChartType);
            this.panelTopBar.Controls.Add(this.textBoxGestationAge);
            this.panelTopBar.Controls.Add(this.label5);
            this.panelTopBar.Controls.Add(this.label2);
            this.panelTopBar.Controls.Add(this.buttonGrowthChartZedSave);
            this.panelTopBar.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTopBar.Location = new System.Drawing.Point(0, 0);
            this.panelTopBar.Name = "panelTopBar";
            this.panelTopBar.Size = new System.Drawing.Size(928, 32);
            this.panelTopBar.TabIndex = 0;
            //
            // labelGestationsalderDage
            //
            this.labelGestationsalderDage.BackColor = System.Drawing.Color.Transparent;
            this.labelGestationsalderDage.Location = new System.Drawing.Point(316, 7);
            this.labelGestationsalderDage.Name = "labelGestationsalderDage";
            this.labelGestationsalderDage.Size = new System.Drawing.Size(33, 15);
            this.labelGestationsalderDage.TabIndex = 29;
            this.labelGestationsalderDage.Text = "dage";
            //
            // labelGestationsalderUger
            //
            this.labelGestationsalderUger.BackColor = System.Drawing.Color.Transparent;
            this.labelGestationsalderUger.Location = new System.Drawing.Point(256, 7);
            this.labelGestationsalderUger.Name = "labelGestationsalderUger";
            this.labelGestationsalderUger.Size = new System.Drawing.Size(31, 15);
            this.labelGestationsalderUger.TabIndex = 28;
            this.labelGestationsalderUger.Text = "uger";
            //
            // textBoxGestationAgeDays
            //
            this.textBoxGestationAgeDays.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxGestationAgeDays.ForeColor = System.Drawing.SystemColors.WindowText;
            this.textBoxGestationAgeDays.Location = new System.Drawing.Point(293, 5);
            this.guiValidator1.SetIsNumber(this.textBoxGestationAgeDays, true);
            this.textBoxGestationAgeDays.MaxLength = 1;
            this.textBoxGestationAgeDays.Name = "textBoxGestationAgeDays";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxGestationAgeDays, true);
            this.textBoxGestationAgeDays.Size = new System.Drawing.Size(17, 19);
            this.textBoxGestationAgeDays.TabIndex = 2;
            //
            // labelAge
            //
            this.labelAge.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelAge.BackColor = System.Drawing.Color.Transparent;
            this.labelAge.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAge.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelAge.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAge.Location = new System.Drawing.Point(642, 8);
            this.labelAge.Name = "labelAge";
            this.labelAge.Size = new System.Drawing.Size(92, 16);
            this.labelAge.TabIndex = 26;
            this.labelAge.Text = "8 år og 8 mdr";
            //
            // labelAgeTitle
            //
            this.labelAgeTitle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelAgeTitle.BackColor = System.Drawing.Color.Transparent;
            this.labelAgeTitle.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAgeTitle.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelAgeTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAgeTitle.Location = new System.Drawing.Point(600, 8);
            this.labelAgeTitle.Name = "labelAgeTitle";
            this.labelAgeTitle.Size = new System.Drawing.Size(36, 16);
            this.labelAgeTitle.TabIndex = 25;
            this.labelAgeTitle.Text = "Alder";
            //
            // textBoxApgar
            //
            this.textBoxApgar.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxApgar.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.guiValidator1.SetIsNumber(this.textBoxApgar, true);
            this.textBoxApgar.Location = new System.Drawing.Point(420, 5);
            this.textBoxApgar.MaxLength = 2;
            this.textBoxApgar.Name = "textBoxApgar";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxApgar, true);
            this.textBoxApgar.Size = new System.Drawing.Size(48, 19);
            this.textBoxApgar.TabIndex = 3;
            //
            // comboBoxChartType
            //
            this.comboBoxChartType.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.comboBoxChartType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxChartType.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxChartType.ItemHeight = 12;
            this.comboBoxChartType.Location = new System.Drawing.Point(740, 5);
            this.comboBoxChartType.MaxDropDownItems = 20;
            this.comboBoxChartType.Name = "comboBoxChartType";
            this.comboBoxChartType.Size = new System.Drawing.Size(180, 20);
            this.comboBoxChartType.TabIndex = 5;
            //
            // textBoxGestationAge
            //
            this.textBoxGestationAge.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxGestationAge.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.guiValidator1.SetIsNumber(this.textBoxGestationAge, true);
            this.textBoxGestationAge.Location = new System.Drawing.Point(228, 5);
            this.textBoxGestationAge.MaxLength = 2;
            this.textBoxGestationAge.Name = "textBoxGestationAge";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxGestationAge, true);
            this.textBoxGestationAge.Size = new System.Drawing.Size(22, 19);
            this.textBoxGestationAge.TabIndex = 1;
            //
            // label5
            //
            this.label5.BackColor = System.Drawing.Color.Transparent;
            this.label5.Font = new System.Drawing.Font("Verdana", 7F);
            this.label5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label5.Location = new System.Drawing.Point(8, 8);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(214, 15);
            this.label5.TabIndex = 0;
            this.label5.Text = "Fødselsoplysninger: Gestationsalder";
            //
            // label2
            //
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 7F);
            this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label2.Location = new System.Drawing.Point(381, 8);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(42, 16);
            this.label2.TabIndex = 2;
            this.label2.Text = "Apgar";
            //
            // buttonGrowthChartZedSave
            //
            this.buttonGrowthChartZedSave.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonGrowthChartZedSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonGrowthChartZedSave.Enabled = false;
            this.buttonGrowthChartZedSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonGrowthChartZedSave.Location = new System.Drawing.Point(474, 3);
            this.buttonGrowthChartZedSave.Name = "buttonGrowthChartZedSave";
            this.buttonGrowthChartZedSave.Size = new System.Drawing.Size(56, 20);
            this.buttonGrowthChartZedSave.TabIndex = 4;
            this.buttonGrowthChartZedSave.Text = "&Gem";
            this.buttonGrowthChartZedSave.UseVisualStyleBackColor = false;
            this.buttonGrowthChartZedSave.Click += new System.EventHandler(this.buttonGrowthChartZedSave_Click);
            //
            // guiValidator1
            //
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.SetFocusOnError = false;
            //
            // splitContainer1
            //
            this.splitContainer1.ConfigName = null;
            this.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainer1.Location = new System.Drawing.Point(0, 32);
            this.splitContainer1.Name = "splitContainer1";
            this.splitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal;
            //
            // splitContainer1.Panel1
            //
            this.splitContainer1.Panel1.Controls.Add(this.tmGraph);
            //
            // splitContainer1.Panel2
            //
            this.splitContainer1.Panel2.Controls.Add(this.listViewData);
            this.splitContainer1.Size = new System.Drawing.Size(928, 387);
            this.splitContainer1.SplitterDistance = 283;
            this.splitContainer1.TabIndex = 3;
            //
            // listViewData
            //
            this.listViewData.AllowColumnReorder = true;
            this.listViewData.AllowColumnSort = true;
            this.listViewData.AllowColumnToggling = false;
            this.listViewData.AltColor1 = System.Drawing.Color.FromArgb(255, 255, 255);
            this.listViewData.AltColor2 = System.Drawing.Color.FromArgb(223, 242, 219);
            this.listViewData.CheckChangeOnDoubleClick = true;
            this.listViewData.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewData.CheckedDataObjects")));
            this.listViewData.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeader1,
            this.columnHeaderDocumentedBy,
            this.columnHeader2,
            this.columnHeaderAge,
            this.columnHeader3,
            this.columnHeader4,
            this.columnHeader5,
            this.columnHeader6,
            this.columnHeader8,
            this.columnHeaderNote,
            this.columnHeaderType,
            this.columnHeaderCpr});
            this.listViewData.ConfigName = "growthchartresults";
            this.listViewData.ContextMenu = this.contextMenuListView;
            this.listViewData.DataList = null;
            this.listViewData.DefaultSortedColumnIndex = 0;
            this.listViewData.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listViewData.EnableSearch = false;
            this.listViewData.FitToPage = false;
            this.listViewData.Font = new System.Drawing.Font("Verdana", 7F);
            this.listViewData.ForeColor = System.Drawing.Color.Black;
            this.listViewData.FullRowSelect = true;
            this.listViewData.GridLines = true;
            this.listViewData.ListViewFormat = null;
            this.listViewData.Location = new System.Drawing.Point(0, 0);
            this.listViewData.MultiSelect = false;
            this.listViewData.Name = "listViewData";
            this.listViewData.SelectedDataObject = null;
            this.listViewData.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewData.SelectedDataObjects")));
            this.listViewData.Size = new System.Drawing.Size(928, 100);
            this.listViewData.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listViewData.StatusMessageHandler = null;
            this.listViewData.TabIndex = 1;
            this.listViewData.Title = "";
            this.listViewData.UseColoredList = false;
            this.listViewData.UseCompatibleStateImageBehavior = false;
            this.listViewData.View = System.Windows.Forms.View.Details;
            //
            // columnHeader1
            //
            this.columnHeader1.Text = "Opretdato";
            this.columnHeader1.Width = 101;
            //
            // columnHeaderDocumentedBy
            //
            this.columnHeaderDocumentedBy.Text = "Oprettet af";
            //
            // columnHeader2
            //
            this.columnHeader2.Text = "Vækstdato";
            this.columnHeader2.Width = 80;
            //
            // columnHeaderAge
            //
            this.columnHeaderAge.Text = "Barnets Alder";
            this.columnHeaderAge.Width = 80;
            //
            // columnHeader3
            //
            this.columnHeader3.Text = "Vægt i kg";
            //
            // columnHeader4
            //
            this.columnHeader4.Text = "Højde i cm";
            //
            // columnHeader5
            //
            this.columnHeader5.Text = "Hovedomfang i cm";
            this.columnHeader5.Width = 96;
            //
            // columnHeader6
            //
            this.columnHeader6.Text = "BMI";
            //
            // columnHeader8
            //
            this.columnHeader8.Text = "Henvist";
            this.columnHeader8.Width = 45;
            //
            // columnHeaderNote
            //
            this.columnHeaderNote.Text = "Notat";
            this.columnHeaderNote.Width = 260;
            //
            // columnHeaderType
            //
            this.columnHeaderType.Text = "Type";
            //
            // columnHeaderCpr
            //
            this.columnHeaderCpr.Text = "CPR-nr.";
            //
            // contextMenuListView
            //
            this.contextMenuListView.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemOpen,
            this.menuItemCreate,
            this.menuItemDelete,
            this.menuItem4,
            this.menuItemShow,
            this.menuItem1,
            this.menuItemPrint});
            //
            // menuItemOpen
            //
            this.menuItemOpen.DefaultItem = true;
            this.menuItemOpen.Index = 0;
            this.menuItemOpen.Text = "&Ret";
            //
            // menuItemCreate
            //
            this.menuItemCreate.Index = 1;
            this.menuItemCreate.Text = "&Opret";
            //
            // menuItemDelete
            //
            this.menuItemDelete.Index = 2;
            this.menuItemDelete.Text = "&Slet";
            //
            // menuItem4
            //
            this.menuItem4.Index = 3;
            this.menuItem4.Text = "-";
            //
            // menuItemShow
            //
            this.menuItemShow.Index = 4;
            this.menuItemShow.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemShowMother,
            this.menuItemShowFather});
            this.menuItemShow.Text = "&Vis";
            //
            // menuItemShowMother
            //
            this.menuItemShowMother.Index = 0;
            this.menuItemShowMother.Text = "&Mor";
            //
            // menuItemShowFather
            //
            this.menuItemShowFather.Index = 1;
            this.menuItemShowFather.Text = "&Far";
            //
            // menuItem1
            //
            this.menuItem1.Index = 5;
            this.menuItem1.Text = "-";
            //
            // menuItemPrint
            //
            this.menuItemPrint.Index = 6;
            this.menuItemPrint.Text = "&Udskriv";
            //
            // guiWatcher1
            //
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            //
            // buttonPrint
            //
            this.buttonPrint.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.buttonPrint.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonPrint.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonPrint.Location = new System.Drawing.Point(246, 12);
            this.buttonPrint.Name = "buttonPrint";
            this.buttonPrint.Size = new System.Drawing.Size(72, 20);
            this.buttonPrint.TabIndex = 15;
            this.buttonPrint.Text = "&Udskriv";
            this.buttonPrint.UseVisualStyleBackColor = false;
            //
            // GrowthChartControl
            //
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.splitContainer1);
            this.Controls.Add(this.panelLowButtons);
            this.Controls.Add(this.panelTopBar);
            this.Name = "GrowthChartControl";
            this.Size = new System.Drawing.Size(928, 459);
            this.panelLowButtons.ResumeLayout(false);
            this.panelTopBar.ResumeLayout(false);
            this.panelTopBar.PerformLayout();
            this.splitContainer1.Panel1.ResumeLayout(false);
            this.splitContainer1.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).EndInit();
            this.splitContainer1.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        #endregion

        #region Graph control methods
        /// <summary>
        /// Add a new curve to the chart.  This method just adds the
        /// bones of the curve object, and you must then add the points
        /// to the returned curve object, or use another AddCurve() method
        /// that takes a PointPairList instead.
        /// </summary>
        /// <param name="label">
        /// The text label for this curve (used for the legend)
        /// </param>
        /// <param name="color">
        /// The color for this curve
        /// </param>
        /// <param name="symbol">
        /// The <see cref = "ZedGraph.SymbolType">plot symbol</see> for the
        /// points on this curve
        /// </param>
        /// <param name="lineWidth">The line width for drawing the curve</param>
        public CurveItem addCurve(string label, Color color,
                                        SymbolType symbol, float lineWidth, bool smooth)
        {
            // Builds an empty LineItem with the given color, width and smoothing, appends it to
            // the pane and returns it for addPointToCurve. It does not call AxisChange or
            // Invalidate, so nothing redraws until a later call does.
            LineItem curve = new LineItem(label);
            curve.Color = color;
            curve.Line.Width = lineWidth;
            curve.Line.IsSmooth = smooth;
            this.tmGraph.GraphPane.CurveList.Add(curve);
            return curve;
        }

        /// <summary>
        /// Add a new curve to the chart from a list of points.  The
        /// values are saved in a <see cref="PrireRelPointPairList"/>.
        /// </summary>
        /// <param name="legendText">The text label for the point pairs (for the legend)</param>
        /// <param name="pairs">A <see cref="PrireRelPointPairList"/> of double precision
        /// values that define the coordinate values for the curve.</param>
        /// <param name="color">The color for the points and the line</param>
        /// <param name="symbol">The <see cref="SymbolType"/> to use to plot the curve data points</param>
        /// <returns>A reference to the newly created <see cref="CurveItem"/></returns>
        public CurveItem addCurve(string legendText, PrireRelPointPairList pairs, System.Drawing.Color color, SymbolType symbol, float lineWidth, bool smooth)
        {
            // The pane creates the curve from the points. AxisChange recomputes auto-ranged
            // scales, Invalidate queues a repaint, and Refresh repaints at once. Smoothing is set
            // before Refresh, so that repaint already draws the curve smoothed.
            PrireRelLineItem tmLine = this.tmGraph.GraphPane.AddCurve(legendText, pairs, color, symbol);
            this.tmGraph.AxisChange();
            this.tmGraph.Invalidate();
            tmLine.Line.IsSmooth = smooth;
            this.tmGraph.Refresh();
            return tmLine;
        }

        /// <summary>
        /// Appends a curve the caller has already built and returns the same instance. No rescale
        /// or redraw follows, so the caller must trigger one.
        /// </summary>
        public PrireRelLineItem addCurve(PrireRelLineItem curve)
        {
            this.tmGraph.GraphPane.AddCurve(curve);
            return curve;
        }

        /// <summary>
        /// Add a new curve to the chart from a list of points.  The
        /// values are saved in a <see cref="PrireRelPointPairList"/>.
        /// </summary>
        /// <param name="legendText">The text label for the point pairs (for the legend)</param>
        /// <param name="pairs">A <see cref="PrireRelPointPairList"/> of double precision
        /// values that define the coordinate values for the curve.</param>
        /// <param name="color">The color for the points and the line</param>
        /// <param name="symbol">The <see cref="SymbolType"/> to use to plot the curve data points</param>
        /// <returns>A reference to the newly created <see cref="CurveItem"/></returns>
        public CurveItem addCurve(string legendText, PrireRelPointPairList pairs,
                                        Color color, SymbolType symbol)
        {
            // Shorthand for a 2-pixel, unsmoothed line. It goes through the full overload, so the
            // chart is rescaled and repainted.
            return addCurve(legendText, pairs, color, symbol, 2f, false);
        }

        /// <summary>
        /// Remove the specified curve from the collection.
        /// </summary>
        /// <param name="label">
        /// The title of the curve to be removed
        /// </param>
        /// <returns>
        /// A reference to the <see cref="CurveItem"/> that was removed from the
        /// collection
        /// </returns>
        public CurveItem removeCurve(string label)
        {
            // Finds the curve by its label text, the legend string. The removed curve is returned
            // so the caller can add it again, and no repaint is requested.
            CurveItem curve = this.tmGraph.GraphPane.CurveList[label];

            this.tmGraph.GraphPane.CurveList.Remove(curve);
            return curve;
        }

        /// <summary>
        /// Clears all <see cref="CurveItem"/> objects from the <see cref="CurveList"/>
        /// collection, leaving an empty list.
        /// </summary>
        public void clearCurveList()
        {
            this.tmGraph.GraphPane.CurveList.Clear();
        }

        /// <summary>
        /// Add a point at the end of an existing curve.  This point must be appropriate
        /// for the nature of the existing curve. For example, the curve may or may not be
        /// an ordinal primary axis (X scale) type, or it may or may not be a time axis type.
        /// </summary>
        /// <param name="curve">
        /// A pointer to the <see cref="CurveItem"/> to which the point
        /// is to be added.
        /// </param>
        /// <param name="point">A <see cref="PrireRelPointPair"/> object
        /// containing the new point to be added.</param>
        public void addPointToCurve(CurveItem curve, PrireRelPointPair point)
        {
            // A null curve, for example from a label lookup that found no match, is silently
            // ignored and nothing changes.
            if (curve != null)
            {
                // After the point is appended, AxisChange lets auto-scaled axes widen to include
                // it, and Invalidate schedules a repaint rather than drawing at once.
                curve.AddPoint(point);
                this.tmGraph.AxisChange();
                this.tmGraph.Invalidate();
            }
        }
        private void buttonGrowthChartZedSave_Click(object sender, EventArgs e)
        {
            // Forwards the button's sender and arguments unchanged to Save_Clicked subscribers.
            Save_Clicked(sender, e);
        }

        /// <summary>
        /// Add a point to the end of a curve with the specified label.
        /// </summary>
        /// <param name="label">
        /// The text label of the <see cref="CurveItem"/> to
        /// which the point is to be added.  Note that the label is the text that
        /// appears in the legend, so it must match this text exactly.
        /// </param>
        /// <param name="point">
        /// A <see cref="PrireRelPointPair"/> object
        /// containing the new point to be added.
        /// </param>
        public void addPointToCurve(string label, PrireRelPointPair point)
        {
            // Resolves the label through the curve list indexer, which yields null for an unknown
            // label; the curve overload then does nothing.
            this.addPointToCurve(this.tmGraph.GraphPane.CurveList[label],
                                 point);
        }

        /// <summary>
        /// Add a point to the end of a curve with the specified label.
        /// </summary>
        /// <param name="label">
        /// The text label of the <see cref="CurveItem"/> to
        /// which the point is to be added.  Note that the label is the text that
        /// appears in the legend, so it must match this text exactly.
        /// </param>
        /// <param name="x">The X value of the new point.</param>
        /// <param name="y">The Y value of the new point.</param>
        public void addPointToCurve(string label, double x, double y)
        {
            // Wraps x and y in a new PrireRelPointPair, then follows the same lookup as the
            // overload above. For example, ("Weight", 12, 9.4) appends the point (12, 9.4) to the
            // curve labelled "Weight".
            this.addPointToCurve(this.tmGraph.GraphPane.CurveList[label],
                                 new PrireRelPointPair(x, y));
        }
        #endregion Graph control methods

        #region properties
        /// <summary>
        /// The setter writes both the cache and the pane title, then calls AxisChange because the
        /// title's size changes how much room the plot area gets.
        /// </summary>
        public string ChartTitle
        {
            get
            {
                return this._strChartTitle;
            }
            set
            {
                _strChartTitle = value;
                this.tmGraph.GraphPane.Title.Text = value;
                this.tmGraph.AxisChange();
                this.tmGraph.Invalidate();
            }
        }

        /// <summary>
        /// Same pattern as ChartTitle, applied to the X axis title text.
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
                this.tmGraph.GraphPane.XAxis.Title.Text = value;
                this.tmGraph.AxisChange();
                this.tmGraph.Invalidate();
            }
        }

        /// <summary>
        /// Same pattern as ChartTitle, applied to the Y axis title text.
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
                this.tmGraph.GraphPane.YAxis.Title.Text = value;
                this.tmGraph.AxisChange();
                this.tmGraph.Invalidate();
            }
        }

        /// <summary>
        /// This and the other scale properties below pass straight through to ZedGraph's Scale.
        /// They call neither AxisChange nor Invalidate, so the caller must repaint the chart.
        /// </summary>
        public double YAxisMax
        {
            get
            {
                return this.tmGraph.GraphPane.YAxis.Scale.Max;
            }

            set
            {
                this.tmGraph.GraphPane.YAxis.Scale.Max = value;
            }
        }

        public double YAxisMin
        {
            get
            {
                return this.tmGraph.GraphPane.YAxis.Scale.Min;
            }

            set
            {
                this.tmGraph.GraphPane.YAxis.Scale.Min = value;
            }
        }

        public double XAxisMax
        {
            get
            {
                return this.tmGraph.GraphPane.XAxis.Scale.Max;
            }

            set
            {
                this.tmGraph.GraphPane.XAxis.Scale.Max = value;
            }
        }

        public double XAxisMin
        {
            get
            {
                return this.tmGraph.GraphPane.XAxis.Scale.Min;
            }

            set
            {
                this.tmGraph.GraphPane.XAxis.Scale.Min = value;
            }
        }

        public double XMajorStep
        {
            get
            {
                return this.tmGraph.GraphPane.XAxis.Scale.MajorStep;
            }

            set
            {
                this.tmGraph.GraphPane.XAxis.Scale.MajorStep = value;
            }
        }

        public double XMinorStep
        {
            get
            {
                return this.tmGraph.GraphPane.XAxis.Scale.MinorStep;
            }

            set
            {
                this.tmGraph.GraphPane.XAxis.Scale.MinorStep = value;
            }
        }

        public double YMajorStep
        {
            get
            {
                return this.tmGraph.GraphPane.YAxis.Scale.MajorStep;
            }

            set
            {
                this.tmGraph.GraphPane.YAxis.Scale.MajorStep = value;
            }
        }

        public double YMinorStep
        {
            get
            {
                return this.tmGraph.GraphPane.YAxis.Scale.MinorStep;
            }

            set
            {
                this.tmGraph.GraphPane.YAxis.Scale.MinorStep = value;
            }
        }

        /// <summary>
        /// The setter applies one value to both MaxAuto and MinAuto. With true, the next AxisChange
        /// recomputes the X range from the data and replaces values set through XAxisMin and
        /// XAxisMax.
        /// </summary>
        public bool IsXScaleAuto
        {
            get
            {
                return this._boolIsXScaleAuto;
            }

            set
            {
                this._boolIsXScaleAuto = value;
                this.tmGraph.GraphPane.XAxis.Scale.MaxAuto = this._boolIsXScaleAuto;
                this.tmGraph.GraphPane.XAxis.Scale.MinAuto = this._boolIsXScaleAuto;
            }
        }

        /// <summary>
        /// Same as IsXScaleAuto, but for the Y scale's MaxAuto and MinAuto.
        /// </summary>
        public bool IsYScaleAuto
        {
            get
            {
                return this._boolIsYScaleAuto;
            }

            set
            {
                this._boolIsYScaleAuto = value;
                this.tmGraph.GraphPane.YAxis.Scale.MaxAuto = this._boolIsYScaleAuto;
                this.tmGraph.GraphPane.YAxis.Scale.MinAuto = this._boolIsYScaleAuto;
            }
        }

        /// <summary>
        /// The setter only stores the flag and moves the menu check mark; it sets no property on
        /// tmGraph.
        /// </summary>
        public bool IsTitleVisible
        {
            get
            {
                return _boolIsTitleVisible;
            }
            set
            {
                _boolIsTitleVisible = value;
                this._miTitle.Checked = value;
            }
        }

        /// <summary>
        /// Like IsTitleVisible, the setter only stores the flag and updates the Axis Titles check
        /// mark.
        /// </summary>
        public bool IsAxisTitlesVisible
        {
            get
            {
                return _boolIsAxisTitleVisible;
            }
            set
            {
                _boolIsAxisTitleVisible = value;
                this._miAxisTitle.Checked = value;
            }
        }

        /// <summary>
        /// Obtains or sets a value that is said to control showing of
        /// the legend in the chart.
        /// </summary>
        public bool IsLegendVisible
        {
            get
            {
                return _boolIsLegendVisible;
            }

            set
            {
                _boolIsLegendVisible = value;
                this._miLegend.Checked = value;
            }
        }

        /// <summary>
        /// Read-only, so callers can add items to the existing menu but cannot replace it.
        /// </summary>
        public System.Windows.Forms.ContextMenu ShortcutMenu
        {
            get
            {
                return _mnuShortcutMenu;
            }
        }
        #endregion properties FORM
        #region event handlers

        /// <summary>
        /// Goes through the property rather than the field, so the check mark stays in step with
        /// the flag.
        /// </summary>
        private void showHideLegend(object sender, EventArgs e)
        {
            this.IsLegendVisible = !this.IsLegendVisible;
        }

        private void showHideChartTitle(object sender, EventArgs e)
        {
            this.IsTitleVisible = !this.IsTitleVisible;
        }

        private void showAxisTitles(object sender, EventArgs e)
        {
            this.IsAxisTitlesVisible = !this.IsAxisTitlesVisible;
        }

        /// <summary>
        /// Relays the event with guiWatcher1's sender; the null check lets edits happen safely when
        /// nothing has subscribed.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            if (ContentChanged != null)
            {
                ContentChanged(sender, e);
            }
        }

        #endregion event handlers

        #region events
        /// <summary>
        /// Raised on each change that guiWatcher1 reports for the weeks, days or Apgar box.
        /// </summary>
        internal event EventHandler ContentChanged;
        #endregion events

        #region private methods

        /// <summary>
        /// Both branches come down to Enabled = hasContentChanged, so obj does not affect the
        /// result. For example, (null, true) and (someObj, true) both enable the save button, and
        /// any call with false disables it.
        /// </summary>
        internal void ConfigureSchemaSaveOption(JournalSchemaBirthInformationDataObject obj, bool hasContentChanged)
        {
            if (obj != null)
            {
                if (hasContentChanged == false)
                {
                    this.buttonGrowthChartZedSave.Enabled = false;
                }
                else
                {
                    this.buttonGrowthChartZedSave.Enabled = true;
                }
            }
            else
            {
                this.buttonGrowthChartZedSave.Enabled = hasContentChanged;
            }
        }
        /// <summary>
        /// obj must not be null. When Apgar is null, the Apgar box is cleared.
        /// </summary>
        internal void fillGUI(JournalSchemaBirthInformationDataObject obj)
        {
            this.textBoxGestationAge.Text = obj.GestationAge.ToString();
            // An empty nullable days value shows as an empty box instead of a digit.
            this.textBoxGestationAgeDays.Text = obj.GestationAgeDays.HasValue == true ? obj.GestationAgeDays.ToString() : "";
            if (obj.Apgar != null)
            {
                this.textBoxApgar.Text = obj.Apgar.ToString();
            }
            else
            {
                this.textBoxApgar.Text = "";
            }
        }

        /// <summary>
        /// Updates and returns the same instance it was given.
        /// </summary>
        internal JournalSchemaBirthInformationDataObject fillDataObj(JournalSchemaBirthInformationDataObject obj)
        {
            // Int32.Parse throws FormatException on an empty weeks box, so IsValid must return
            // true first; for example, "38" becomes 38.
            obj.GestationAge = Int32.Parse(this.textBoxGestationAge.Text);
            // An empty days box becomes null, and "3" becomes 3. With MaxLength 1, typed input is
            // limited to a single character.
            obj.GestationAgeDays = String.IsNullOrEmpty(this.textBoxGestationAgeDays.Text) ? (int?)null : Int32.Parse(this.textBoxGestationAgeDays.Text);
            // Same rule for Apgar: an empty box becomes null, and MaxLength 2 allows up to two
            // typed characters.
            obj.Apgar = String.IsNullOrEmpty(this.textBoxApgar.Text) ? (int?)null : Int32.Parse(this.textBoxApgar.Text);
            return obj;
        }

        /// <summary>
        /// This is the guard for fillDataObj's unconditional parse of the weeks box; callers should
        /// check it before saving.
        /// </summary>
        internal bool IsValid()
        {
            // This returns false whenever the weeks box is empty. The days box and the Apgar box
            // are not considered.
            if (this.textBoxGestationAge.Text.Length == 0)
            {
                return false;
            }
            else
            {
                return true;
            }
        }
        #endregion private methods

    }
}
