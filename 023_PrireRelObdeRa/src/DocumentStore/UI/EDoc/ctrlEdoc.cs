/*
 * A user control that shows a six-column document list with a right-click menu and a check box. It
 * holds no data of its own and passes each user action to the host as one of its public events.
 * Releasing the right mouse button opens the menu, and its Popup handler first sets which items
 * are enabled. Activating a row raises OpenDocumentStoreClick, the three menu items raise
 * OpenDocumentStore, CreateDocumentStore and EditDocumentStore, and clicking the check box raises
 * ShowDeletedFiles. Most events carry a null sender and null arguments; only EditDocumentStore and
 * ShowDeletedFiles pass the control as sender.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Collections.Generic;

using PrireRel.Controls;
using PrireRel.General;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Controls;
using PrireRel.Data;



namespace PrireRel.ObdeRa.DocumentStore.UI.EDoc
{
    /// <summary>
    /// Displays a list of documents with a context menu for
    /// opening, creating and editing them.
    /// </summary>
    public class ctrlEdoc : System.Windows.Forms.UserControl
    {
        #region Events

        /// <summary>
        /// OpenDocumentStore event
        /// </summary>
        public event EventHandler OpenDocumentStore;

        /// <summary>
        /// CreateDocumentStore event
        /// </summary>
        public event EventHandler CreateDocumentStore;

        /// <summary>
        /// OpenDocumentStoreClick event
        /// </summary>
        public event EventHandler OpenDocumentStoreClick;

        /// <summary>
        /// EditDocumentStore event
        /// </summary>
        public event EventHandler EditDocumentStore;

        /// <summary>
        /// ShowDeletedFiles event
        /// </summary>
        public event EventHandler ShowDeletedFiles;

        #endregion

        /// <summary>
        /// Columns are added in the order Oprettet, Brevdato, Dokument navn, Sagsbehandler,
        /// Dokument type, Beskrivelse; if DocumentStoreViewFormat fills these rows, it matches the
        /// lowercased captions and shows "?" for a caption it does not list.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.ListView cleverListView1;
        private System.Windows.Forms.ColumnHeader columnFileName;
        private System.Windows.Forms.ColumnHeader columnDocumentDate;
        private System.Windows.Forms.ColumnHeader columnRegistrationDate;
        private System.Windows.Forms.ColumnHeader columnCaseManager;
        private System.Windows.Forms.ColumnHeader columnDocumentType;
        private System.Windows.Forms.ColumnHeader columnDescription;

        /// <summary>
        /// Clicking it only raises ShowDeletedFiles; this control never reads its Value.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxShowDeletedFiles;

        /// <summary>
        /// The "-" item acts as a separator, and the item with empty text has no click handler.
        /// </summary>
        private System.Windows.Forms.MenuItem menuItem4;
        private System.Windows.Forms.MenuItem menuItem7;

        /// <summary>
        /// Constructor
        /// </summary>
        public ctrlEdoc()
        {
            // The child controls and all handler wiring are created here, so none of the events
            // can fire before this call.
            InitializeComponent();
        }

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

        private MenuItem menuItemOpen;
        private MenuItem menuItemCreate;
        private MenuItem menuItemEdit;
        internal ContextMenu contextMenuDocumentStore;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Components are disposed only on an explicit Dispose, not from a finalizer, while the
            // base class is always called.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The list's ItemActivate, not Click, is wired to cleverListView1_Click, so activating a
        /// row raises OpenDocumentStoreClick.
        /// </summary>
        private void InitializeComponent()
        {
            this.cleverListView1 = new PrireRel.ObdeRa.Controls.ListView();
            this.columnRegistrationDate = new System.Windows.Forms.ColumnHeader();
            this.columnDocumentDate = new System.Windows.Forms.ColumnHeader();
            this.columnFileName = new System.Windows.Forms.ColumnHeader();
            this.columnCaseManager = new System.Windows.Forms.ColumnHeader();
            this.columnDocumentType = new System.Windows.Forms.ColumnHeader();
            this.columnDescription = new System.Windows.Forms.ColumnHeader();
            this.contextMenuDocumentStore = new System.Windows.Forms.ContextMenu();
            this.menuItemOpen = new System.Windows.Forms.MenuItem();
            this.menuItemCreate = new System.Windows.Forms.MenuItem();
            this.menuItemEdit = new System.Windows.Forms.MenuItem();
            this.menuItem4 = new System.Windows.Forms.MenuItem();
            this.menuItem7 = new System.Windows.Forms.MenuItem();
            this.checkBoxShowDeletedFiles = new PrireRel.ObdeRa.Controls.CheckBox();
            this.SuspendLayout();
            // 
            // cleverListView1
            // 
            this.cleverListView1.AllowColumnReorder = true;
            this.cleverListView1.AllowColumnSort = true;
            this.cleverListView1.AllowColumnToggling = false;
            this.cleverListView1.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.cleverListView1.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.cleverListView1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cleverListView1.CheckChangeOnDoubleClick = true;
            this.cleverListView1.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnRegistrationDate,
            this.columnDocumentDate,
            this.columnFileName,
            this.columnCaseManager,
            this.columnDocumentType,
            this.columnDescription});
            this.cleverListView1.ConfigName = "Edoc";
            this.cleverListView1.DefaultSortedColumnIndex = 0;
            this.cleverListView1.EnableSearch = false;
            this.cleverListView1.Font = new System.Drawing.Font("Verdana", 8F);
            this.cleverListView1.ForeColor = System.Drawing.Color.Black;
            this.cleverListView1.FullRowSelect = true;
            this.cleverListView1.GridLines = true;
            this.cleverListView1.Location = new System.Drawing.Point(0, 0);
            this.cleverListView1.Name = "cleverListView1";
            this.cleverListView1.Size = new System.Drawing.Size(855, 72);
            this.cleverListView1.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.cleverListView1.StatusMessageHandler = null;
            this.cleverListView1.TabIndex = 1;
            this.cleverListView1.UseColoredList = false;
            this.cleverListView1.UseCompatibleStateImageBehavior = false;
            this.cleverListView1.View = System.Windows.Forms.View.Details;
            this.cleverListView1.ItemActivate += new System.EventHandler(this.cleverListView1_Click);
            this.cleverListView1.MouseUp += new System.Windows.Forms.MouseEventHandler(this.cleverListView1_MouseUp);
            // 
            // columnRegistrationDate
            // 
            this.columnRegistrationDate.Text = "Oprettet";
            this.columnRegistrationDate.Width = 98;
            // 
            // columnDocumentDate
            // 
            this.columnDocumentDate.Text = "Brevdato";
            this.columnDocumentDate.Width = 98;
            // 
            // columnFileName
            // 
            this.columnFileName.Text = "Dokument navn";
            this.columnFileName.Width = 171;
            // 
            // columnCaseManager
            // 
            this.columnCaseManager.Text = "Sagsbehandler";
            this.columnCaseManager.Width = 107;
            // 
            // columnDocumentType
            // 
            this.columnDocumentType.Text = "Dokument type";
            this.columnDocumentType.Width = 106;
            // 
            // columnDescription
            // 
            this.columnDescription.Text = "Beskrivelse";
            this.columnDescription.Width = 271;
            // 
            // contextMenuDocumentStore
            // 
            this.contextMenuDocumentStore.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemOpen,
            this.menuItemCreate,
            this.menuItemEdit,
            this.menuItem4,
            this.menuItem7});
            this.contextMenuDocumentStore.Popup += new System.EventHandler(this.contextMenuDocumentStore_Popup);
            // 
            // menuItemOpen
            // 
            this.menuItemOpen.Index = 0;
            this.menuItemOpen.Text = "Åben";
            this.menuItemOpen.Click += new System.EventHandler(this.menuItemOpen_Click);
            // 
            // menuItemCreate
            // 
            this.menuItemCreate.Index = 1;
            this.menuItemCreate.Shortcut = System.Windows.Forms.Shortcut.Ins;
            this.menuItemCreate.ShowShortcut = false;
            this.menuItemCreate.Text = "Opret";
            this.menuItemCreate.Click += new System.EventHandler(this.menuItemCreate_Click);
            // 
            // menuItemEdit
            // 
            this.menuItemEdit.Index = 2;
            this.menuItemEdit.Shortcut = System.Windows.Forms.Shortcut.CtrlR;
            this.menuItemEdit.ShowShortcut = false;
            this.menuItemEdit.Text = "Rediger";
            this.menuItemEdit.Click += new System.EventHandler(this.menuItemEdit_Click);
            // 
            // menuItem4
            // 
            this.menuItem4.Index = 3;
            this.menuItem4.Text = "-";
            // 
            // menuItem7
            // 
            this.menuItem7.Index = 4;
            this.menuItem7.Text = "";
            // 
            // checkBoxShowDeletedFiles
            // 
            this.checkBoxShowDeletedFiles.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.checkBoxShowDeletedFiles.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxShowDeletedFiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxShowDeletedFiles.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxShowDeletedFiles.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxShowDeletedFiles.Location = new System.Drawing.Point(688, 72);
            this.checkBoxShowDeletedFiles.Name = "checkBoxShowDeletedFiles";
            this.checkBoxShowDeletedFiles.Size = new System.Drawing.Size(160, 24);
            this.checkBoxShowDeletedFiles.TabIndex = 2;
            this.checkBoxShowDeletedFiles.Text = "Vis dokumenter for forældre";
            this.checkBoxShowDeletedFiles.UseVisualStyleBackColor = false;
            this.checkBoxShowDeletedFiles.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxShowDeletedFiles.Click += new System.EventHandler(this.checkBoxShowDeletedFiles_Click);
            // 
            // ctrlEdoc
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.checkBoxShowDeletedFiles);
            this.Controls.Add(this.cleverListView1);
            this.Name = "ctrlEdoc";
            this.Padding = new System.Windows.Forms.Padding(4, 0, 0, 0);
            this.Size = new System.Drawing.Size(856, 104);
            this.ResumeLayout(false);

        }
        
        private void checkBoxShowDeletedFiles_Click(object sender, EventArgs e)
        {
            // The null check skips raising the event when no handler is attached.
            if (ShowDeletedFiles != null)
            {
                ShowDeletedFiles(this, null);
            }
        }

        private void cleverListView1_MouseUp(object sender, MouseEventArgs e)
        {
            // Only the right button opens the menu, placed at the mouse position relative to the
            // list.
            if (e.Button == MouseButtons.Right)
            {
                // Pop-up context menu.
                contextMenuDocumentStore.Show(cleverListView1, new Point(e.X, e.Y));
            }
        }

        /// <summary>
        /// Event listener for cleverListView1.Click
        /// </summary>
        private void cleverListView1_Click(object sender, EventArgs e)
        {
            if (OpenDocumentStoreClick != null)
            {
                // Sender and arguments are both null, so handlers cannot tell which control raised
                // it.
                OpenDocumentStoreClick(null, null);
            }
        }

        /// <summary>
        /// Event listener for menu item "Åben".
        /// </summary>
        private void menuItemOpen_Click(object sender, EventArgs e)
        {
            if (OpenDocumentStore != null)
            {
                OpenDocumentStore(null, null);
            }
        }

        /// <summary>
        /// Event listener for menu item "Opret".
        /// </summary>
        private void menuItemCreate_Click(object sender, EventArgs e)
        {
            if (CreateDocumentStore != null)
            {
                CreateDocumentStore(null, null);
            }
        }

        /// <summary>
        /// Event listener for menu item "Rediger". 
        /// </summary>
        private void menuItemEdit_Click(object sender, EventArgs e)
        {
            if (EditDocumentStore != null)
            {
                // Unlike the open and create events, this passes the control itself as sender.
                EditDocumentStore(this, null);
            }
        }

        /// <summary>
        /// Event listener for contextMenuDocumentStore Popup event. 
        /// </summary>
        private void contextMenuDocumentStore_Popup(object sender, EventArgs e)
        {
            // Create is disabled on every popup, whatever the selection.
            menuItemCreate.Enabled = false;

            // Open is enabled only when at least one row is selected, and Edit stays disabled in
            // both branches.
            if (cleverListView1.SelectedItems.Count < 1)
            {
                menuItemOpen.Enabled = false;
                menuItemEdit.Enabled = false;
            }
            else
            {
                menuItemOpen.Enabled = true;
                menuItemEdit.Enabled = false;
            }
        }
    }
}
