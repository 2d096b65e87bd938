/*
 * A group search panel: users enter an ID, a name, a type and a person, and matches are listed
 * with ID, name, type and status columns. The control does no searching or data access of its own.
 * Buttons, the Enter key, activating a row and two context-menu items raise public events (Search,
 * Create, Delete, AssociateOrShow, Cancel, MailMerge, SendDigitalPost). A host subscribes to these
 * and reads the public text boxes and the list view. Printing the list is the only action handled
 * inside the control.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;

using PrireRel.Controls;
using PrireRel.Data;

using PrireRel.ObdeRa.Controls;


namespace PrireRel.ObdeRa.Group.UI.SearchGroup
{
	/// <summary>
	/// Summary description for ctrlSearchGroup.
	/// </summary>
	public class ctrlSearchGroup : System.Windows.Forms.UserControl
	{
		internal System.Windows.Forms.ColumnHeader ColumnHeaderSearchGroupeFound;
		internal PrireRel.ObdeRa.Controls.Panel panel2;
		internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxSearchGroupeHealthVisitor;
		internal PrireRel.ObdeRa.Controls.Label labelSearchGroupeHealthVisitor;
		internal PrireRel.ObdeRa.Controls.Label LabelSearchGroupeType;
		internal PrireRel.ObdeRa.Controls.Label labelSearchGroupeId;
		internal PrireRel.ObdeRa.Controls.Label labelSearchGroupeName;
		/// <summary>
		/// Public so a host's handlers can read the selected rows and fill in the results after a
		/// Search.
		/// </summary>
		public PrireRel.ObdeRa.Controls.ListView listViewSearchGroupResult;
		internal System.Windows.Forms.Panel panel3;
		internal System.Windows.Forms.Label labelSearchGroupe;
		internal PrireRel.ObdeRa.Controls.Panel panel1;
		public PrireRel.ObdeRa.Controls.Button ButtonSearchGroupeAssociate;
		public PrireRel.ObdeRa.Controls.Button buttonSearchGroupeSearch;
		public PrireRel.ObdeRa.Controls.Button buttonSearchGroupCancel;
		public PrireRel.ObdeRa.Controls.Button ButtonSearchGroupeCreate;
		internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxSearchGroupType;
		/// <summary>
		/// The ID and name boxes are public so the criteria can be read when Search fires.
		/// </summary>
		public PrireRel.ObdeRa.Controls.TextBox textBoxSearchGroupId;
		public PrireRel.ObdeRa.Controls.TextBox textBoxSearchGroupName;
		private System.Windows.Forms.ColumnHeader columnHeaderName;
		private System.Windows.Forms.ColumnHeader columnHeaderType;
		internal System.Windows.Forms.ContextMenu contextMenu1;
		private System.Windows.Forms.MenuItem menuItemPrintList;
		public PrireRel.ObdeRa.Controls.Button buttonSearchGroupDelete;
        internal System.Windows.Forms.MenuItem menuItemSeperator;
        internal System.Windows.Forms.MenuItem menuItemShowOrAssociate;
        internal System.Windows.Forms.MenuItem menuItemCreate;
        internal System.Windows.Forms.MenuItem menuItemCreateActivities;
        internal System.Windows.Forms.MenuItem menuItemSeperator2;
        internal System.Windows.Forms.MenuItem menuItemDelete;
        private System.Windows.Forms.ColumnHeader columnHeaderStatus;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

        /// <summary>
        /// Only builds the designer layout, so both combo boxes start with no items.
        /// </summary>
        public ctrlSearchGroup()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
        }
		

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
            if (disposing && (components != null))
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlSearchGroup));
            this.ColumnHeaderSearchGroupeFound = new System.Windows.Forms.ColumnHeader();
            this.panel2 = new PrireRel.ObdeRa.Controls.Panel();
            this.ComboBoxSearchGroupType = new PrireRel.ObdeRa.Controls.ComboBox();
            this.ComboBoxSearchGroupeHealthVisitor = new PrireRel.ObdeRa.Controls.ComboBox();
            this.buttonSearchGroupeSearch = new PrireRel.ObdeRa.Controls.Button();
            this.labelSearchGroupeHealthVisitor = new PrireRel.ObdeRa.Controls.Label();
            this.LabelSearchGroupeType = new PrireRel.ObdeRa.Controls.Label();
            this.labelSearchGroupeId = new PrireRel.ObdeRa.Controls.Label();
            this.labelSearchGroupeName = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxSearchGroupName = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxSearchGroupId = new PrireRel.ObdeRa.Controls.TextBox();
            this.listViewSearchGroupResult = new PrireRel.ObdeRa.Controls.ListView();
            this.columnHeaderName = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderType = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderStatus = new System.Windows.Forms.ColumnHeader();
            this.contextMenu1 = new System.Windows.Forms.ContextMenu();
            this.menuItemShowOrAssociate = new System.Windows.Forms.MenuItem();
            this.menuItemCreate = new System.Windows.Forms.MenuItem();
            this.menuItemDelete = new System.Windows.Forms.MenuItem();
            this.menuItemSeperator = new System.Windows.Forms.MenuItem();
            this.menuItemCreateActivities = new System.Windows.Forms.MenuItem();
            this.menuItemSeperator2 = new System.Windows.Forms.MenuItem();
            this.menuItemPrintList = new System.Windows.Forms.MenuItem();
            this.menuItemMailMerge = new System.Windows.Forms.MenuItem();
            this.menuItemSendDigital = new System.Windows.Forms.MenuItem();
            this.panel3 = new System.Windows.Forms.Panel();
            this.labelSearchGroupe = new System.Windows.Forms.Label();
            this.panel1 = new PrireRel.ObdeRa.Controls.Panel();
            this.ButtonSearchGroupeCreate = new PrireRel.ObdeRa.Controls.Button();
            this.ButtonSearchGroupeAssociate = new PrireRel.ObdeRa.Controls.Button();
            this.buttonSearchGroupCancel = new PrireRel.ObdeRa.Controls.Button();
            this.buttonSearchGroupDelete = new PrireRel.ObdeRa.Controls.Button();
            this.menuItemAssignHealthcarePerson = new System.Windows.Forms.MenuItem();
            this.panel2.SuspendLayout();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // ColumnHeaderSearchGroupeFound
            // 
            this.ColumnHeaderSearchGroupeFound.Text = "Gruppe ID";
            this.ColumnHeaderSearchGroupeFound.Width = 300;
            // 
            // panel2
            // 
            this.panel2.Controls.Add(this.ComboBoxSearchGroupType);
            this.panel2.Controls.Add(this.ComboBoxSearchGroupeHealthVisitor);
            this.panel2.Controls.Add(this.buttonSearchGroupeSearch);
            this.panel2.Controls.Add(this.labelSearchGroupeHealthVisitor);
            this.panel2.Controls.Add(this.LabelSearchGroupeType);
            this.panel2.Controls.Add(this.labelSearchGroupeId);
            this.panel2.Controls.Add(this.labelSearchGroupeName);
            this.panel2.Controls.Add(this.textBoxSearchGroupName);
            this.panel2.Controls.Add(this.textBoxSearchGroupId);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel2.Location = new System.Drawing.Point(0, 24);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(786, 80);
            this.panel2.TabIndex = 24;
            // 
            // ComboBoxSearchGroupType
            // 
            this.ComboBoxSearchGroupType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxSearchGroupType.Font = new System.Drawing.Font("Verdana", 7F);
            this.ComboBoxSearchGroupType.ItemHeight = 12;
            this.ComboBoxSearchGroupType.Location = new System.Drawing.Point(392, 16);
            this.ComboBoxSearchGroupType.MaxDropDownItems = 25;
            this.ComboBoxSearchGroupType.Name = "ComboBoxSearchGroupType";
            this.ComboBoxSearchGroupType.Size = new System.Drawing.Size(152, 19);
            this.ComboBoxSearchGroupType.TabIndex = 3;
            // 
            // ComboBoxSearchGroupeHealthVisitor
            // 
            this.ComboBoxSearchGroupeHealthVisitor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxSearchGroupeHealthVisitor.Font = new System.Drawing.Font("Verdana", 7F);
            this.ComboBoxSearchGroupeHealthVisitor.ItemHeight = 12;
            this.ComboBoxSearchGroupeHealthVisitor.Location = new System.Drawing.Point(392, 48);
            this.ComboBoxSearchGroupeHealthVisitor.MaxDropDownItems = 25;
            this.ComboBoxSearchGroupeHealthVisitor.Name = "ComboBoxSearchGroupeHealthVisitor";
            this.ComboBoxSearchGroupeHealthVisitor.Size = new System.Drawing.Size(152, 19);
            this.ComboBoxSearchGroupeHealthVisitor.TabIndex = 7;
            // 
            // buttonSearchGroupeSearch
            // 
            this.buttonSearchGroupeSearch.BackColor = System.Drawing.Color.FromArgb(((byte)(230)), ((byte)(248)), ((byte)(227)));
            this.buttonSearchGroupeSearch.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSearchGroupeSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSearchGroupeSearch.Location = new System.Drawing.Point(562, 47);
            this.buttonSearchGroupeSearch.Name = "buttonSearchGroupeSearch";
            this.buttonSearchGroupeSearch.Size = new System.Drawing.Size(80, 20);
            this.buttonSearchGroupeSearch.TabIndex = 2;
            this.buttonSearchGroupeSearch.Text = "&Søg";
            this.buttonSearchGroupeSearch.UseVisualStyleBackColor = false;
            this.buttonSearchGroupeSearch.Click += new System.EventHandler(this.buttonSearchGroupeSearch_Click);
            // 
            // labelSearchGroupeHealthVisitor
            // 
            this.labelSearchGroupeHealthVisitor.BackColor = System.Drawing.Color.Transparent;
            this.labelSearchGroupeHealthVisitor.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSearchGroupeHealthVisitor.ForeColor = System.Drawing.Color.FromArgb(((byte)(85)), ((byte)(85)), ((byte)(85)));
            this.labelSearchGroupeHealthVisitor.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSearchGroupeHealthVisitor.Location = new System.Drawing.Point(320, 48);
            this.labelSearchGroupeHealthVisitor.Name = "labelSearchGroupeHealthVisitor";
            this.labelSearchGroupeHealthVisitor.Size = new System.Drawing.Size(64, 16);
            this.labelSearchGroupeHealthVisitor.TabIndex = 6;
            this.labelSearchGroupeHealthVisitor.Text = "Fagperson";
            // 
            // LabelSearchGroupeType
            // 
            this.LabelSearchGroupeType.BackColor = System.Drawing.Color.Transparent;
            this.LabelSearchGroupeType.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelSearchGroupeType.ForeColor = System.Drawing.Color.FromArgb(((byte)(85)), ((byte)(85)), ((byte)(85)));
            this.LabelSearchGroupeType.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelSearchGroupeType.Location = new System.Drawing.Point(344, 16);
            this.LabelSearchGroupeType.Name = "LabelSearchGroupeType";
            this.LabelSearchGroupeType.Size = new System.Drawing.Size(40, 16);
            this.LabelSearchGroupeType.TabIndex = 2;
            this.LabelSearchGroupeType.Text = "Type";
            // 
            // labelSearchGroupeId
            // 
            this.labelSearchGroupeId.BackColor = System.Drawing.Color.Transparent;
            this.labelSearchGroupeId.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSearchGroupeId.ForeColor = System.Drawing.Color.FromArgb(((byte)(85)), ((byte)(85)), ((byte)(85)));
            this.labelSearchGroupeId.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSearchGroupeId.Location = new System.Drawing.Point(16, 16);
            this.labelSearchGroupeId.Name = "labelSearchGroupeId";
            this.labelSearchGroupeId.Size = new System.Drawing.Size(88, 16);
            this.labelSearchGroupeId.TabIndex = 0;
            this.labelSearchGroupeId.Text = "ID nr.";
            // 
            // labelSearchGroupeName
            // 
            this.labelSearchGroupeName.BackColor = System.Drawing.Color.Transparent;
            this.labelSearchGroupeName.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSearchGroupeName.ForeColor = System.Drawing.Color.FromArgb(((byte)(85)), ((byte)(85)), ((byte)(85)));
            this.labelSearchGroupeName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSearchGroupeName.Location = new System.Drawing.Point(16, 48);
            this.labelSearchGroupeName.Name = "labelSearchGroupeName";
            this.labelSearchGroupeName.Size = new System.Drawing.Size(88, 16);
            this.labelSearchGroupeName.TabIndex = 4;
            this.labelSearchGroupeName.Text = "Navn";
            // 
            // textBoxSearchGroupName
            // 
            this.textBoxSearchGroupName.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxSearchGroupName.ForeColor = System.Drawing.Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
            this.textBoxSearchGroupName.Location = new System.Drawing.Point(120, 48);
            this.textBoxSearchGroupName.Name = "textBoxSearchGroupName";
            this.textBoxSearchGroupName.Size = new System.Drawing.Size(152, 19);
            this.textBoxSearchGroupName.TabIndex = 5;
            // 
            // textBoxSearchGroupId
            // 
            this.textBoxSearchGroupId.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxSearchGroupId.ForeColor = System.Drawing.Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
            this.textBoxSearchGroupId.Location = new System.Drawing.Point(120, 16);
            this.textBoxSearchGroupId.Name = "textBoxSearchGroupId";
            this.textBoxSearchGroupId.Size = new System.Drawing.Size(152, 19);
            this.textBoxSearchGroupId.TabIndex = 1;
            // 
            // listViewSearchGroupResult
            // 
            this.listViewSearchGroupResult.AllowColumnReorder = true;
            this.listViewSearchGroupResult.AllowColumnSort = true;
            this.listViewSearchGroupResult.AllowColumnToggling = false;
            this.listViewSearchGroupResult.AltColor1 = System.Drawing.Color.FromArgb(((byte)(255)), ((byte)(255)), ((byte)(255)));
            this.listViewSearchGroupResult.AltColor2 = System.Drawing.Color.FromArgb(((byte)(223)), ((byte)(242)), ((byte)(219)));
            this.listViewSearchGroupResult.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.listViewSearchGroupResult.CheckChangeOnDoubleClick = true;
            this.listViewSearchGroupResult.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewSearchGroupResult.CheckedDataObjects")));
            this.listViewSearchGroupResult.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.ColumnHeaderSearchGroupeFound,
            this.columnHeaderName,
            this.columnHeaderType,
            this.columnHeaderStatus});
            this.listViewSearchGroupResult.ConfigName = "SearchGroupListView";
            this.listViewSearchGroupResult.ContextMenu = this.contextMenu1;
            this.listViewSearchGroupResult.DataList = null;
            this.listViewSearchGroupResult.DefaultSortedColumnIndex = 0;
            this.listViewSearchGroupResult.EnableSearch = false;
            this.listViewSearchGroupResult.FitToPage = false;
            this.listViewSearchGroupResult.Font = new System.Drawing.Font("Verdana", 7F);
            this.listViewSearchGroupResult.ForeColor = System.Drawing.Color.Black;
            this.listViewSearchGroupResult.FullRowSelect = true;
            this.listViewSearchGroupResult.GridLines = true;
            this.listViewSearchGroupResult.HideSelection = false;
            this.listViewSearchGroupResult.ListViewFormat = null;
            this.listViewSearchGroupResult.Location = new System.Drawing.Point(0, 104);
            this.listViewSearchGroupResult.Name = "listViewSearchGroupResult";
            this.listViewSearchGroupResult.SelectedDataObject = null;
            this.listViewSearchGroupResult.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewSearchGroupResult.SelectedDataObjects")));
            this.listViewSearchGroupResult.Size = new System.Drawing.Size(786, 192);
            this.listViewSearchGroupResult.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listViewSearchGroupResult.StatusMessageHandler = null;
            this.listViewSearchGroupResult.TabIndex = 0;
            this.listViewSearchGroupResult.Title = "";
            this.listViewSearchGroupResult.UseColoredList = false;
            this.listViewSearchGroupResult.UseCompatibleStateImageBehavior = false;
            this.listViewSearchGroupResult.View = System.Windows.Forms.View.Details;
            this.listViewSearchGroupResult.ItemActivate += new System.EventHandler(this.cleverListViewSearchGroupeResult_ItemActivate);
            // 
            // columnHeaderName
            // 
            this.columnHeaderName.Text = "Navn";
            this.columnHeaderName.Width = 300;
            // 
            // columnHeaderType
            // 
            this.columnHeaderType.Text = "Type";
            this.columnHeaderType.Width = 100;
            // 
            // columnHeaderStatus
            // 
            this.columnHeaderStatus.Text = "Status";
            this.columnHeaderStatus.Width = 80;
            // 
            // contextMenu1
            // 
            this.contextMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemShowOrAssociate,
            this.menuItemCreate,
            this.menuItemDelete,
            this.menuItemSeperator,
            this.menuItemCreateActivities,
            this.menuItemAssignHealthcarePerson,
            this.menuItemSeperator2,
            this.menuItemPrintList,
            this.menuItemMailMerge,
            this.menuItemSendDigital});
            // 
            // menuItemShowOrAssociate
            // 
            this.menuItemShowOrAssociate.DefaultItem = true;
            this.menuItemShowOrAssociate.Index = 0;
            this.menuItemShowOrAssociate.Text = "&Åbn";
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
            // menuItemSeperator
            // 
            this.menuItemSeperator.Index = 3;
            this.menuItemSeperator.Text = "-";
            // 
            // menuItemCreateActivities
            // 
            this.menuItemCreateActivities.Index = 4;
            this.menuItemCreateActivities.Text = "Opret &aftaler";
            this.menuItemCreateActivities.Visible = false;
            // 
            // menuItemSeperator2
            // 
            this.menuItemSeperator2.Index = 6;
            this.menuItemSeperator2.Text = "-";
            this.menuItemSeperator2.Visible = false;
            // 
            // menuItemPrintList
            // 
            this.menuItemPrintList.Index = 7;
            this.menuItemPrintList.Text = "Print liste";
            this.menuItemPrintList.Click += new System.EventHandler(this.menuItem1_Click);
            // 
            // menuItemMailMerge
            // 
            this.menuItemMailMerge.Index = 8;
            this.menuItemMailMerge.Text = "Brevflet";
            this.menuItemMailMerge.Click += new System.EventHandler(this.menuItemMailMerge_Click);
            // 
            // menuItemSendDigital
            // 
            this.menuItemSendDigital.Index = 9;
            this.menuItemSendDigital.Text = "Flet til Digital Post";
            this.menuItemSendDigital.Click += new System.EventHandler(this.menuItemSendDigital_Click);
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.White;
            this.panel3.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel3.Location = new System.Drawing.Point(0, 16);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(786, 8);
            this.panel3.TabIndex = 25;
            // 
            // labelSearchGroupe
            // 
            this.labelSearchGroupe.BackColor = System.Drawing.Color.FromArgb(((byte)(115)), ((byte)(204)), ((byte)(188)));
            this.labelSearchGroupe.Dock = System.Windows.Forms.DockStyle.Top;
            this.labelSearchGroupe.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.labelSearchGroupe.ForeColor = System.Drawing.Color.White;
            this.labelSearchGroupe.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSearchGroupe.Location = new System.Drawing.Point(0, 0);
            this.labelSearchGroupe.Name = "labelSearchGroupe";
            this.labelSearchGroupe.Size = new System.Drawing.Size(786, 16);
            this.labelSearchGroupe.TabIndex = 26;
            this.labelSearchGroupe.Text = "Søg gruppe";
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.ButtonSearchGroupeCreate);
            this.panel1.Controls.Add(this.ButtonSearchGroupeAssociate);
            this.panel1.Controls.Add(this.buttonSearchGroupCancel);
            this.panel1.Controls.Add(this.buttonSearchGroupDelete);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(0, 300);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(786, 32);
            this.panel1.TabIndex = 23;
            this.panel1.Paint += new System.Windows.Forms.PaintEventHandler(this.panel1_Paint);
            // 
            // ButtonSearchGroupeCreate
            // 
            this.ButtonSearchGroupeCreate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.ButtonSearchGroupeCreate.BackColor = System.Drawing.Color.FromArgb(((byte)(230)), ((byte)(248)), ((byte)(227)));
            this.ButtonSearchGroupeCreate.DialogResult = System.Windows.Forms.DialogResult.None;
            this.ButtonSearchGroupeCreate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.ButtonSearchGroupeCreate.Location = new System.Drawing.Point(8, 8);
            this.ButtonSearchGroupeCreate.Name = "ButtonSearchGroupeCreate";
            this.ButtonSearchGroupeCreate.Size = new System.Drawing.Size(80, 20);
            this.ButtonSearchGroupeCreate.TabIndex = 0;
            this.ButtonSearchGroupeCreate.Text = "&Opret";
            this.ButtonSearchGroupeCreate.UseVisualStyleBackColor = false;
            this.ButtonSearchGroupeCreate.Click += new System.EventHandler(this.ButtonSearchGroupeCreate_Click);
            // 
            // ButtonSearchGroupeAssociate
            // 
            this.ButtonSearchGroupeAssociate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.ButtonSearchGroupeAssociate.BackColor = System.Drawing.Color.FromArgb(((byte)(230)), ((byte)(248)), ((byte)(227)));
            this.ButtonSearchGroupeAssociate.DialogResult = System.Windows.Forms.DialogResult.None;
            this.ButtonSearchGroupeAssociate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.ButtonSearchGroupeAssociate.Location = new System.Drawing.Point(588, 8);
            this.ButtonSearchGroupeAssociate.Name = "ButtonSearchGroupeAssociate";
            this.ButtonSearchGroupeAssociate.Size = new System.Drawing.Size(104, 20);
            this.ButtonSearchGroupeAssociate.TabIndex = 1;
            this.ButtonSearchGroupeAssociate.Text = "&Tilknyt/Vis";
            this.ButtonSearchGroupeAssociate.UseVisualStyleBackColor = false;
            this.ButtonSearchGroupeAssociate.Click += new System.EventHandler(this.ButtonSearchGroupeAssociate_Click);
            // 
            // buttonSearchGroupCancel
            // 
            this.buttonSearchGroupCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonSearchGroupCancel.BackColor = System.Drawing.Color.FromArgb(((byte)(230)), ((byte)(248)), ((byte)(227)));
            this.buttonSearchGroupCancel.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSearchGroupCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSearchGroupCancel.Location = new System.Drawing.Point(698, 8);
            this.buttonSearchGroupCancel.Name = "buttonSearchGroupCancel";
            this.buttonSearchGroupCancel.Size = new System.Drawing.Size(80, 20);
            this.buttonSearchGroupCancel.TabIndex = 3;
            this.buttonSearchGroupCancel.Text = "&Annuller";
            this.buttonSearchGroupCancel.UseVisualStyleBackColor = false;
            this.buttonSearchGroupCancel.Click += new System.EventHandler(this.buttonSearchGroupCancel_Click);
            // 
            // buttonSearchGroupDelete
            // 
            this.buttonSearchGroupDelete.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.buttonSearchGroupDelete.BackColor = System.Drawing.Color.FromArgb(((byte)(230)), ((byte)(248)), ((byte)(227)));
            this.buttonSearchGroupDelete.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSearchGroupDelete.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSearchGroupDelete.Location = new System.Drawing.Point(96, 8);
            this.buttonSearchGroupDelete.Name = "buttonSearchGroupDelete";
            this.buttonSearchGroupDelete.Size = new System.Drawing.Size(80, 20);
            this.buttonSearchGroupDelete.TabIndex = 0;
            this.buttonSearchGroupDelete.Text = "S&let";
            this.buttonSearchGroupDelete.UseVisualStyleBackColor = false;
            this.buttonSearchGroupDelete.Click += new System.EventHandler(this.buttonSearchGroupDelete_Click);
            // 
            // menuItemAssignHealthcarePerson
            // 
            this.menuItemAssignHealthcarePerson.Index = 5;
            this.menuItemAssignHealthcarePerson.Text = "Angiv su&ndhedsplejerske";
            // 
            // ctrlSearchGroup
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.listViewSearchGroupResult);
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.panel3);
            this.Controls.Add(this.labelSearchGroupe);
            this.Controls.Add(this.panel1);
            this.Name = "ctrlSearchGroup";
            this.Size = new System.Drawing.Size(786, 332);
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);

        }
		#endregion

		private void ButtonSearchGroupeCreate_Click(object sender, System.EventArgs e)
		{
            // Create is invoked without a null check, so it needs a subscriber before this button
            // is clicked.
            Create(this, null);
		}

		#region Events
		public event System.EventHandler Create;
		public event System.EventHandler Delete;
		private void buttonSearchGroupDelete_Click(object sender, System.EventArgs e)
		{
			// Unlike the other button events, this passes the click's own EventArgs rather than
			// null, and it also needs a subscriber.
			Delete.Invoke(this, e);
		}

		public event System.EventHandler AssociateOrShow;
		private void ButtonSearchGroupeAssociate_Click(object sender, System.EventArgs e)
		{
			// The event fires only when at least one row is selected, so handlers can rely on
			// there being a selection.
			if(listViewSearchGroupResult.SelectedItems.Count>0)
			{
				AssociateOrShow(this, null);
			}
		}

		public event System.EventHandler Search;
		private void buttonSearchGroupeSearch_Click(object sender, System.EventArgs e)
		{
            Search(this,null);	
		}

		public event System.EventHandler Cancel;
		private void buttonSearchGroupCancel_Click(object sender, System.EventArgs e)
		{
			Cancel(this,null);	
		}

		#endregion
		private void panel1_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
		{
		
		}

		/// <summary>
		/// Activating a row, for example by double-clicking it, goes through the same selection
		/// check and event as the Tilknyt/Vis button.
		/// </summary>
		private void cleverListViewSearchGroupeResult_ItemActivate(object sender, System.EventArgs e)
		{
			if(listViewSearchGroupResult.SelectedItems.Count>0)
			{
				AssociateOrShow(this, null);
			}
		}

        private void menuItem1_Click(object sender, System.EventArgs e)
        {
            // Prints the current result list under the fixed title Gruppesøgning.
            this.listViewSearchGroupResult.Print("", "Gruppesøgning", true, true);
		}

        public event System.EventHandler MailMerge;
		internal MenuItem menuItemMailMerge;

		public event System.EventHandler SendDigitalPost;
		internal MenuItem menuItemSendDigital;
		internal MenuItem menuItemAssignHealthcarePerson;

        protected override bool ProcessDialogKey(Keys keyData)
        {
            // Pressing Enter anywhere except in the result list starts a search, so Enter inside
            // the list is left to the list itself. The base call still runs, so normal dialog-key
            // handling continues after the search.
            if (keyData == Keys.Return && !this.listViewSearchGroupResult.Focused)
            {
                Search(this, null);
            }

            return base.ProcessDialogKey(keyData);
        }

        private void menuItemMailMerge_Click(object sender, System.EventArgs e)
		{
			// Unlike Search, Create and Cancel, this event is checked for null, so a host may
			// leave it unsubscribed and the menu item then does nothing.
			if(MailMerge!=null)
				MailMerge(this, null);
		}

		private void menuItemSendDigital_Click(object sender, System.EventArgs e)
		{
            if (SendDigitalPost != null)
                SendDigitalPost(this, null);
		}
	}
}
