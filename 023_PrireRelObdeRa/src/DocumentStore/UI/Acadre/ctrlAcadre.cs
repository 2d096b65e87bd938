/*
 * A user control holding the document list, a checkbox and a right-click menu, which turns user
 * actions into events for its owner. Activating a list item raises OpenDocumentStoreClick, the
 * menu items raise the open, create and edit events, and clicking the checkbox raises
 * ShowDeletedFiles. The owner reads the list and the checkbox through internal fields. The menu
 * enables only Open, and only while an item is selected.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Data;

using PrireRel.ObdeRa.Framework;


namespace PrireRel.ObdeRa.DocumentStore.UI.Acadre
{
    public class ctrlAcadre : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Internal so the owner can set its format, fill it and read the selection.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.ListView cleverListView1;
        private System.Windows.Forms.ColumnHeader columnFileName;
        private System.Windows.Forms.ColumnHeader columnDocumentDate;
        private System.Windows.Forms.ColumnHeader columnRegistrationDate;
        private System.Windows.Forms.ColumnHeader columnCaseManager;
        private System.Windows.Forms.ColumnHeader columnDescription;
        /// <summary>
        /// Labelled for the parents' documents; its Click raises ShowDeletedFiles, and the owner
        /// then reads Checked.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxShowDeletedFiles;
        private System.Windows.Forms.MenuItem menuItem4;
        private System.Windows.Forms.MenuItem menuItem7;
        private System.Windows.Forms.MenuItem menuItemOpen;
        private System.Windows.Forms.MenuItem menuItemCreate;
        private System.Windows.Forms.MenuItem menuItemEdit;
        internal System.Windows.Forms.ContextMenu contextMenuDocumentStore;
        public System.Windows.Forms.ColumnHeader columnDocumentStatus;
        public System.Windows.Forms.ColumnHeader columnDocumentCategory;
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

        public ctrlAcadre()
        {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Releases the designer's components only on an explicit dispose, then lets the base
            // class dispose the child controls.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlAcadre));
            this.cleverListView1 = new PrireRel.ObdeRa.Controls.ListView();
            this.columnRegistrationDate = new System.Windows.Forms.ColumnHeader();
            this.columnDocumentDate = new System.Windows.Forms.ColumnHeader();
            this.columnFileName = new System.Windows.Forms.ColumnHeader();
            this.columnCaseManager = new System.Windows.Forms.ColumnHeader();
            this.columnDocumentStatus = new System.Windows.Forms.ColumnHeader();
            this.columnDocumentCategory = new System.Windows.Forms.ColumnHeader();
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
            this.cleverListView1.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("cleverListView1.CheckedDataObjects")));
            this.cleverListView1.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnRegistrationDate,
            this.columnDocumentDate,
            this.columnFileName,
            this.columnCaseManager,
            this.columnDocumentStatus,
            this.columnDocumentCategory,
            this.columnDescription});
            this.cleverListView1.ConfigName = "Acadre";
            this.cleverListView1.DataList = null;
            this.cleverListView1.DefaultSortedColumnIndex = 0;
            this.cleverListView1.EnableSearch = false;
            this.cleverListView1.FitToPage = false;
            this.cleverListView1.Font = new System.Drawing.Font("Verdana", 8F);
            this.cleverListView1.ForeColor = System.Drawing.Color.Black;
            this.cleverListView1.FullRowSelect = true;
            this.cleverListView1.GridLines = true;
            this.cleverListView1.ListViewFormat = null;
            this.cleverListView1.Location = new System.Drawing.Point(0, 0);
            this.cleverListView1.Name = "cleverListView1";
            this.cleverListView1.SelectedDataObject = null;
            this.cleverListView1.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("cleverListView1.SelectedDataObjects")));
            this.cleverListView1.Size = new System.Drawing.Size(855, 72);
            this.cleverListView1.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.cleverListView1.StatusMessageHandler = null;
            this.cleverListView1.TabIndex = 1;
            this.cleverListView1.Title = "";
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
            // columnDocumentStatus
            // 
            this.columnDocumentStatus.Text = "Status";
            // 
            // columnDocumentCategory
            // 
            this.columnDocumentCategory.Text = "Kategori";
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
            this.menuItemEdit});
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
            // ctrlAcadre
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.checkBoxShowDeletedFiles);
            this.Controls.Add(this.cleverListView1);
            this.Name = "ctrlAcadre";
            this.Padding = new System.Windows.Forms.Padding(4, 0, 0, 0);
            this.Size = new System.Drawing.Size(856, 104);
            this.ResumeLayout(false);

        }
        #endregion

        #region "Events"

        /// <summary>
        /// Open document in datastore
        /// </summary>
        public event EventHandler OpenDocumentStore;

        /// <summary>
        /// Create Document in document store
        /// </summary>
        public event EventHandler CreateDocumentStore;

        /// <summary>
        /// Open document
        /// </summary>
        public event EventHandler OpenDocumentStoreClick;

        /// <summary>
        /// Edit document in DocumentStore
        /// </summary>
        public event EventHandler EditDocumentStore;

        /// <summary>
        /// Show deleted files
        /// </summary>
        public event EventHandler ShowDeletedFiles;

        #endregion

        #region "Events"
        /// <summary>
        /// Raised with null EventArgs; handlers read the checkbox itself.
        /// </summary>
        private void checkBoxShowDeletedFiles_Click(object sender, EventArgs e)
        {
            if (this.ShowDeletedFiles != null)
                ShowDeletedFiles(this, null);
        }

        /// <summary>
        /// Only the right button opens the menu, placed at the cursor in list coordinates.
        /// </summary>
        private void cleverListView1_MouseUp(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                contextMenuDocumentStore.Show(cleverListView1, new System.Drawing.Point(e.X, e.Y));
            }
        }

        /// <summary>
        /// Bound to ItemActivate rather than a plain click, and raised with a null sender and null
        /// args.
        /// </summary>
        private void cleverListView1_Click(object sender, EventArgs e)
        {
            if (this.OpenDocumentStoreClick != null)
                OpenDocumentStoreClick(null, null);
        }

        /// <summary>
        /// Raised with a null sender, so handlers must not depend on it.
        /// </summary>
        private void menuItemOpen_Click(object sender, EventArgs e)
        {
            if (OpenDocumentStore != null)
                OpenDocumentStore(null, null);
        }

        private void menuItemCreate_Click(object sender, EventArgs e)
        {
            if (CreateDocumentStore != null)
                CreateDocumentStore(null, null);
        }

        private void menuItemEdit_Click(object sender, EventArgs e)
        {
            if (EditDocumentStore != null)
                EditDocumentStore(this, null);
        }

        /// <summary>
        /// Recomputed each time the menu opens: Create and Edit always stay disabled, and Open is
        /// enabled only while something is selected.
        /// </summary>
        private void contextMenuDocumentStore_Popup(object sender, EventArgs e)
        {
            menuItemCreate.Enabled = false;

            if (cleverListView1.SelectedItems.Count < 1)
            {
                menuItemOpen.Enabled = false;
                menuItemEdit.Enabled = false;
                return;
            }

            menuItemOpen.Enabled = true;
            menuItemEdit.Enabled = false;
        }

        #endregion
    }
}
