/*
 * Shows a list of phrase objects with a button bar and a context menu, and turns each user action
 * into an event; it loads and changes no data itself. Buttons, menu items and list activation
 * gather the selected PhraseObject items and raise Cancel, Create, Delete, Open, Select or
 * FilterChanged through the virtual On methods, which a host subscribes to. Two check boxes drive
 * the filter and are kept in step with the matching items in the View submenu. The host calls
 * SetupButtons to choose callback or browse mode, and calls RefreshButtons once data is bound.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using PrireRel.General;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Phrases.UI.ViewPhrases {
    /// <summary>
    /// Control that allows display, deletion, opening, filtering of
    /// Phrase objects.
    /// </summary>
    public class ViewPhrasesControl : System.Windows.Forms.UserControl {
        #region VS components
        /// <summary>
        /// Stays null unless something assigns it, which is why Dispose checks it before disposing.
        /// </summary>
        private System.ComponentModel.Container components;
        internal ColumnHeader ColumnHeaderSort;
        internal ColumnHeader ColumnHeaderText;
        internal ColumnHeader ColumnHeaderType;
        /// <summary>
        /// Internal so the owning UIP can bind data to it and read or clear its DataList directly.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.ListView listViewMain;
        private PrireRel.ObdeRa.Controls.Panel panel1;
        private PrireRel.ObdeRa.Controls.Button buttonCancel;
        private PrireRel.ObdeRa.Controls.Button buttonSelect;
        private PrireRel.ObdeRa.Controls.Button buttonDelete;
        private ContextMenu contextMenu1;
        private MenuItem menuItemOpen;
        private MenuItem menuItemDelete;
        private PrireRel.ObdeRa.Controls.Button buttonCreate;
        private MenuItem menuItemCreate;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxShowPersonal;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxShowShared;
        private MenuItem menuItem4;
        private MenuItem menuItem1;
        private MenuItem menuItemShowPersonal;
        private System.Windows.Forms.Label label10;
        internal System.Windows.Forms.Panel panel3;
        private MenuItem menuItemSelect;
        private MenuItem menuItemShowShared;
        #endregion

        #region Public events
        // Call back events
        public event EventHandler Cancel;
        public event EventHandler Create;
        public event EventHandler<DeleteEventArgs> Delete;
        public event EventHandler<OpenEventArgs> Open;
        public event EventHandler<SelectEventArgs> Select;

        /// <summary>
        /// Always carries the state of both check boxes, not just the one that changed.
        /// </summary>
        public event EventHandler<FilterChangedEventArgs> FilterChanged;
        #endregion
        
        #region Constructor / destructor
        public ViewPhrasesControl() {
            // Required for Windows.Forms Class Composition Designer support
            InitializeComponent();
        }
        #endregion

        #region Event handlers
        private void buttonCancel_Click(object sender, EventArgs e) {
            OnCancel();
        }

        /// <summary>
        /// Each On method uses a null-conditional invoke, so raising an event with no subscriber
        /// does nothing.
        /// </summary>
        public virtual void OnCancel() {
            Cancel?.Invoke(this, EventArgs.Empty);
        }

        public virtual void OnDelete(DeleteEventArgs e) {
            Delete?.Invoke(this, e);
        }

        private void buttonDelete_Click(object sender, EventArgs e) {
            // Sends every selected PhraseObject. listViewMain_SelectedIndexChanged disables this
            // button while nothing is selected.
            OnDelete(new DeleteEventArgs(listViewMain.SelectedObjectsOfType<PrireRel.General.PhraseObject>()));
        }

        private void listViewMain_ItemActivate(object sender, EventArgs e) {
            // Double-click or Enter on a row does whichever of Open or Select is the default menu
            // item, and SetupButtons decides that.
            if (menuItemOpen.DefaultItem) {
                OnOpen(new OpenEventArgs(listViewMain.SelectedObjectsOfType<PrireRel.General.PhraseObject>()));
            } else {
                OnSelect(new SelectEventArgs(listViewMain.SelectedObjectsOfType<PrireRel.General.PhraseObject>()));
            }
        }

        internal void RefreshButtons() {
            // Reuses the selection handler with null arguments, since it reads only the list, so
            // button state matches the current selection without waiting for a selection change.
            listViewMain_SelectedIndexChanged(null, null);
        }


        public virtual void OnOpen(OpenEventArgs e) {
            Open?.Invoke(this, e);
        }

        public virtual void OnSelect(SelectEventArgs e) {
            Select?.Invoke(this, e);
        }

        private void menuItemOpen_Click(object sender, EventArgs e) {
            OnOpen(new OpenEventArgs(listViewMain.SelectedObjectsOfType<PrireRel.General.PhraseObject>()));
        }

        private void contextMenu1_Popup(object sender, EventArgs e) {
            // Enablement is worked out each time the menu pops up, so it reflects the selection at
            // that moment.
            menuItemOpen.Enabled = listViewMain.SelectedItems.Count > 0;
            menuItemSelect.Enabled = listViewMain.SelectedItems.Count > 0;
            menuItemDelete.Enabled = listViewMain.SelectedItems.Count > 0;
        }

        private void menuItemDelete_Click(object sender, EventArgs e) {
            OnDelete(new DeleteEventArgs(listViewMain.SelectedObjectsOfType<PrireRel.General.PhraseObject>()));
        }


        private void buttonSelect_Click(object sender, EventArgs e) {
            OnSelect(new SelectEventArgs(listViewMain.SelectedObjectsOfType<PrireRel.General.PhraseObject>()));
        }

        internal bool IsShowPersonalSelected() {
            return checkBoxShowPersonal.Checked;
        }

        internal bool IsShowSharedSelected() {
            return checkBoxShowShared.Checked;
        }

        public virtual void OnFilterChanged(FilterChangedEventArgs e) {
            FilterChanged?.Invoke(this, e);
        }

        private void checkBoxShowShared_CheckedChanged(object sender, EventArgs e) {
            // Both states are read fresh here, so the handler needs no memory of the earlier
            // filter.
            OnFilterChanged(new FilterChangedEventArgs(checkBoxShowShared.Checked, checkBoxShowPersonal.Checked));
            // Setting MenuItem.Checked does not raise Click, so mirroring the state here cannot
            // loop back into menuItemShowShared_Click.
            menuItemShowShared.Checked = checkBoxShowShared.Checked;
        }

        private void checkBoxShowPersonal_CheckedChanged(object sender, EventArgs e) {
            OnFilterChanged(new FilterChangedEventArgs(checkBoxShowShared.Checked, checkBoxShowPersonal.Checked));
            menuItemShowPersonal.Checked = checkBoxShowPersonal.Checked;
        }

        /// <summary>
        /// With callback true, Select becomes the default action and the Cancel and Select buttons
        /// are shown so a caller can get phrases back. With false, Open is the default action, and
        /// the Select button and menu item are hidden.
        /// </summary>
        internal void SetupButtons(bool callback) {
            if (callback) {
                menuItemOpen.Visible = true;
                menuItemOpen.DefaultItem = false;
                
                menuItemSelect.DefaultItem = true;
                
                buttonCancel.Visible = true;
                buttonSelect.Visible = true;
            } else {
                buttonCancel.Visible = false;
                buttonSelect.Visible = false;

                menuItemOpen.DefaultItem = true;
                
                menuItemSelect.DefaultItem = false;
                menuItemSelect.Visible = false;
            }
        }

        private void buttonCreate_Click(object sender, EventArgs e) {
            OnCreate();
        }

        public virtual void OnCreate() {
            Create?.Invoke(this, EventArgs.Empty);
        }

        private void menuItemSelect_Click(object sender, EventArgs e) {
            OnSelect(new SelectEventArgs(listViewMain.SelectedObjectsOfType<PrireRel.General.PhraseObject>()));
        }

        private void menuItemShowShared_Click(object sender, EventArgs e) {
            // Only flips the box. Its CheckedChanged handler then raises FilterChanged and updates
            // the menu check mark.
            checkBoxShowShared.Checked = !checkBoxShowShared.Checked;
        }

        private void menuItemShowPersonal_Click(object sender, EventArgs e) {
            checkBoxShowPersonal.Checked = !checkBoxShowPersonal.Checked;
        } 

        private void listViewMain_SelectedIndexChanged(object sender, EventArgs e) {
            // Both buttons act on the selection, so they are enabled only while at least one row
            // is selected.
            buttonDelete.Enabled = listViewMain.SelectedItems.Count > 0;
            buttonSelect.Enabled = listViewMain.SelectedItems.Count > 0;
        }
        #endregion

        #region Clean up
        protected override void Dispose(bool disposing) {
            if (disposing) {
                if (components != null) {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }
        #endregion

        #region VS Generated code
        /// <summary>
        /// menuItemCreate is wired to buttonCreate_Click, so the menu item and the button raise the
        /// same Create event. menuItemSelect and menuItemOpen both start as default items until
        /// SetupButtons settles which one is. The list is added first and docked Fill, so it takes
        /// the space left by the bottom panel, the spacer panel and the title label.
        /// </summary>
        private void InitializeComponent() {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ViewPhrasesControl));
            this.contextMenu1 = new System.Windows.Forms.ContextMenu();
            this.menuItemSelect = new System.Windows.Forms.MenuItem();
            this.menuItemOpen = new System.Windows.Forms.MenuItem();
            this.menuItemCreate = new System.Windows.Forms.MenuItem();
            this.menuItemDelete = new System.Windows.Forms.MenuItem();
            this.menuItem4 = new System.Windows.Forms.MenuItem();
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.menuItemShowShared = new System.Windows.Forms.MenuItem();
            this.menuItemShowPersonal = new System.Windows.Forms.MenuItem();
            this.listViewMain = new Controls.ListView();
            this.ColumnHeaderSort = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeaderType = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeaderText = new System.Windows.Forms.ColumnHeader();
            this.panel1 = new Controls.Panel();
            this.checkBoxShowPersonal = new Controls.CheckBox();
            this.checkBoxShowShared = new Controls.CheckBox();
            this.buttonCreate = new Controls.Button();
            this.buttonDelete = new Controls.Button();
            this.buttonCancel = new Controls.Button();
            this.buttonSelect = new Controls.Button();
            this.label10 = new System.Windows.Forms.Label();
            this.panel3 = new System.Windows.Forms.Panel();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // contextMenu1
            // 
            this.contextMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemSelect,
            this.menuItemOpen,
            this.menuItemCreate,
            this.menuItemDelete,
            this.menuItem4,
            this.menuItem1});
            this.contextMenu1.Popup += new System.EventHandler(this.contextMenu1_Popup);
            // 
            // menuItemSelect
            // 
            this.menuItemSelect.DefaultItem = true;
            this.menuItemSelect.Index = 0;
            this.menuItemSelect.Text = "&Vælg";
            this.menuItemSelect.Click += new System.EventHandler(this.menuItemSelect_Click);
            // 
            // menuItemOpen
            // 
            this.menuItemOpen.DefaultItem = true;
            this.menuItemOpen.Index = 1;
            this.menuItemOpen.Text = "&Åbn";
            this.menuItemOpen.Click += new System.EventHandler(this.menuItemOpen_Click);
            // 
            // menuItemCreate
            // 
            this.menuItemCreate.Index = 2;
            this.menuItemCreate.Text = "&Opret";
            this.menuItemCreate.Click += new System.EventHandler(this.buttonCreate_Click);
            // 
            // menuItemDelete
            // 
            this.menuItemDelete.Index = 3;
            this.menuItemDelete.Text = "&Slet";
            this.menuItemDelete.Click += new System.EventHandler(this.menuItemDelete_Click);
            // 
            // menuItem4
            // 
            this.menuItem4.Index = 4;
            this.menuItem4.Text = "-";
            // 
            // menuItem1
            // 
            this.menuItem1.Index = 5;
            this.menuItem1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemShowShared,
            this.menuItemShowPersonal});
            this.menuItem1.Text = "&Vis";
            // 
            // menuItemShowShared
            // 
            this.menuItemShowShared.Checked = true;
            this.menuItemShowShared.Index = 0;
            this.menuItemShowShared.Text = "&Fælles";
            this.menuItemShowShared.Click += new System.EventHandler(this.menuItemShowShared_Click);
            // 
            // menuItemShowPersonal
            // 
            this.menuItemShowPersonal.Checked = true;
            this.menuItemShowPersonal.Index = 1;
            this.menuItemShowPersonal.Text = "&Personlige";
            this.menuItemShowPersonal.Click += new System.EventHandler(this.menuItemShowPersonal_Click);
            // 
            // listViewMain
            // 
            this.listViewMain.AllowColumnReorder = true;
            this.listViewMain.AllowColumnSort = true;
            this.listViewMain.AllowColumnToggling = false;
            this.listViewMain.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.listViewMain.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(255)))));
            this.listViewMain.CheckChangeOnDoubleClick = true;
            this.listViewMain.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewMain.CheckedDataObjects")));
            this.listViewMain.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.ColumnHeaderSort,
            this.ColumnHeaderType,
            this.ColumnHeaderText});
            this.listViewMain.ConfigName = "M212B";
            this.listViewMain.ContextMenu = this.contextMenu1;
            this.listViewMain.DataList = null;
            this.listViewMain.DefaultSortedColumnIndex = 0;
            this.listViewMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listViewMain.EnableSearch = true;
            this.listViewMain.FitToPage = false;
            this.listViewMain.Font = new System.Drawing.Font("Verdana", 7F);
            this.listViewMain.ForeColor = System.Drawing.Color.Black;
            this.listViewMain.FullRowSelect = true;
            this.listViewMain.GridLines = true;
            this.listViewMain.HideSelection = false;
            this.listViewMain.ListViewFormat = null;
            this.listViewMain.Location = new System.Drawing.Point(0, 24);
            this.listViewMain.Name = "listViewMain";
            this.listViewMain.SelectedDataObject = null;
            this.listViewMain.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewMain.SelectedDataObjects")));
            this.listViewMain.Size = new System.Drawing.Size(824, 274);
            this.listViewMain.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listViewMain.StatusMessageHandler = null;
            this.listViewMain.TabIndex = 0;
            this.listViewMain.Title = "";
            this.listViewMain.UseColoredList = false;
            this.listViewMain.UseCompatibleStateImageBehavior = false;
            this.listViewMain.View = System.Windows.Forms.View.Details;
            this.listViewMain.ItemActivate += new System.EventHandler(this.listViewMain_ItemActivate);
            this.listViewMain.SelectedIndexChanged += new System.EventHandler(this.listViewMain_SelectedIndexChanged);
            // 
            // ColumnHeaderSort
            // 
            this.ColumnHeaderSort.Text = "Nr.";
            this.ColumnHeaderSort.Width = 30;
            // 
            // ColumnHeaderType
            // 
            this.ColumnHeaderType.Text = "Type";
            this.ColumnHeaderType.Width = 80;
            // 
            // ColumnHeaderText
            // 
            this.ColumnHeaderText.Text = "Frase";
            this.ColumnHeaderText.Width = 500;
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.checkBoxShowPersonal);
            this.panel1.Controls.Add(this.checkBoxShowShared);
            this.panel1.Controls.Add(this.buttonCreate);
            this.panel1.Controls.Add(this.buttonDelete);
            this.panel1.Controls.Add(this.buttonCancel);
            this.panel1.Controls.Add(this.buttonSelect);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(0, 298);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(824, 32);
            this.panel1.TabIndex = 2;
            // 
            // checkBoxShowPersonal
            // 
            this.checkBoxShowPersonal.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.checkBoxShowPersonal.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxShowPersonal.Checked = true;
            this.checkBoxShowPersonal.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBoxShowPersonal.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxShowPersonal.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxShowPersonal.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxShowPersonal.Location = new System.Drawing.Point(274, 5);
            this.checkBoxShowPersonal.Name = "checkBoxShowPersonal";
            this.checkBoxShowPersonal.Size = new System.Drawing.Size(111, 24);
            this.checkBoxShowPersonal.TabIndex = 14;
            this.checkBoxShowPersonal.Text = "Vis &personlige";
            this.checkBoxShowPersonal.UseVisualStyleBackColor = false;
            this.checkBoxShowPersonal.Value = Framework.choices.yes;
            this.checkBoxShowPersonal.CheckedChanged += new System.EventHandler(this.checkBoxShowPersonal_CheckedChanged);
            // 
            // checkBoxShowShared
            // 
            this.checkBoxShowShared.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.checkBoxShowShared.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxShowShared.Checked = true;
            this.checkBoxShowShared.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBoxShowShared.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxShowShared.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxShowShared.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxShowShared.Location = new System.Drawing.Point(175, 5);
            this.checkBoxShowShared.Name = "checkBoxShowShared";
            this.checkBoxShowShared.Size = new System.Drawing.Size(93, 24);
            this.checkBoxShowShared.TabIndex = 12;
            this.checkBoxShowShared.Text = "Vis &fælles";
            this.checkBoxShowShared.UseVisualStyleBackColor = false;
            this.checkBoxShowShared.Value = Framework.choices.yes;
            this.checkBoxShowShared.CheckedChanged += new System.EventHandler(this.checkBoxShowShared_CheckedChanged);
            // 
            // buttonCreate
            // 
            this.buttonCreate.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCreate.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreate.Location = new System.Drawing.Point(8, 6);
            this.buttonCreate.Name = "buttonCreate";
            this.buttonCreate.Size = new System.Drawing.Size(64, 20);
            this.buttonCreate.TabIndex = 7;
            this.buttonCreate.Text = "&Opret";
            this.buttonCreate.UseVisualStyleBackColor = false;
            this.buttonCreate.Click += new System.EventHandler(this.buttonCreate_Click);
            // 
            // buttonDelete
            // 
            this.buttonDelete.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonDelete.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonDelete.Location = new System.Drawing.Point(82, 6);
            this.buttonDelete.Name = "buttonDelete";
            this.buttonDelete.Size = new System.Drawing.Size(64, 20);
            this.buttonDelete.TabIndex = 9;
            this.buttonDelete.Text = "&Slet";
            this.buttonDelete.UseVisualStyleBackColor = false;
            this.buttonDelete.Click += new System.EventHandler(this.buttonDelete_Click);
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(756, 6);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(64, 20);
            this.buttonCancel.TabIndex = 16;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = false;
            this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
            // 
            // buttonSelect
            // 
            this.buttonSelect.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonSelect.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonSelect.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonSelect.Location = new System.Drawing.Point(684, 6);
            this.buttonSelect.Name = "buttonSelect";
            this.buttonSelect.Size = new System.Drawing.Size(64, 20);
            this.buttonSelect.TabIndex = 15;
            this.buttonSelect.Text = "&Vælg";
            this.buttonSelect.UseVisualStyleBackColor = false;
            this.buttonSelect.Click += new System.EventHandler(this.buttonSelect_Click);
            // 
            // label10
            // 
            this.label10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(204)))), ((int)(((byte)(188)))));
            this.label10.Dock = System.Windows.Forms.DockStyle.Top;
            this.label10.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.label10.ForeColor = System.Drawing.Color.White;
            this.label10.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label10.Location = new System.Drawing.Point(0, 0);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(824, 16);
            this.label10.TabIndex = 13;
            this.label10.Text = "Fraser";
            // 
            // panel3
            // 
            this.panel3.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel3.Location = new System.Drawing.Point(0, 16);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(824, 8);
            this.panel3.TabIndex = 14;
            // 
            // ViewPhrasesControl
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.listViewMain);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.panel3);
            this.Controls.Add(this.label10);
            this.Name = "ViewPhrasesControl";
            this.Size = new System.Drawing.Size(824, 330);
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        #endregion
    }
}
