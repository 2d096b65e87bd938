/*
 * A search panel for school classes in Windows Forms. Users enter school code, school name,
 * ID/description, class level, branch, an active filter and a professional, and the results are
 * shown in a six-column list with a context menu. The control runs no search itself. Its buttons,
 * the Enter key, row activation and two menu items raise the public events, and the host handles
 * them by reading the public fields. Printing the list is the one action completed here.
 */
using PrireRel.ObdeRa.Class.DL;
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel;
using PrireRel.Framework;
using PrireRel.Controls;
using PrireRel.Controls.Interfaces;
using PrireRel.Data;
using PrireRel.ObdeRa;
using PrireRel.ObdeRa.Controls;


namespace PrireRel.ObdeRa.Class.UI.SearchClass
{
    public class ctrlSearchClass : System.Windows.Forms.UserControl
    {
        #region Events
        public event EventHandler Create;
        public event EventHandler AssociateOrShow;
        public event EventHandler Search;
        public event EventHandler Cancel;
        public event EventHandler MailMerge;
        public event EventHandler SendDigitalPost;
        #endregion Events

        #region Controls
        public PrireRel.ObdeRa.Controls.ListView cleverListViewSearchClassResult;
        internal System.Windows.Forms.ColumnHeader ColumnHeaderSearchInstitutionFound;
        internal System.Windows.Forms.Panel panel3;
        internal System.Windows.Forms.Label labelSearchClass;
        internal PrireRel.ObdeRa.Controls.Panel panel2;
        public PrireRel.ObdeRa.Controls.TextBox TextBoxSearchClassId;
        internal PrireRel.ObdeRa.Controls.Label LabelSearchClassId;
        internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxSearchClassHealthVisitor;
        internal PrireRel.ObdeRa.Controls.Label labelSearchClassHealthVisitor;
        internal PrireRel.ObdeRa.Controls.Label LabelSearchClassSchoolClass;
        internal PrireRel.ObdeRa.Controls.Label labelSearchSchoolCode;
        internal PrireRel.ObdeRa.Controls.Label labelSearchSchoolName;
        public PrireRel.ObdeRa.Controls.TextBox textBoxSearchSchoolName;
        public PrireRel.ObdeRa.Controls.TextBox textBoxSearchSchoolCode;
        internal PrireRel.ObdeRa.Controls.Panel panelButtons;
        internal PrireRel.ObdeRa.Controls.Button ButtonSearchClassAssociate;
        public PrireRel.ObdeRa.Controls.Button buttonSearchClassSearch;
        internal PrireRel.ObdeRa.Controls.Button buttonSearchClassCancel;
        public PrireRel.ObdeRa.Controls.Button ButtonSearchClassCreate;
        public PrireRel.ObdeRa.Controls.TextBox TextBoxSearchClassSchoolClassLevel;
        internal PrireRel.ObdeRa.Controls.Label label1;
        public PrireRel.ObdeRa.Controls.TextBox textBoxClassBranch;
        private System.Windows.Forms.ColumnHeader columnHeader1;
        private System.Windows.Forms.ColumnHeader columnHeader2;
        private System.Windows.Forms.ColumnHeader columnHeader3;
        internal System.Windows.Forms.ContextMenu contextMenu1;
        internal System.Windows.Forms.MenuItem menuItemPrintList;
        internal System.Windows.Forms.MenuItem menuItemShowOrAssociate;
        internal System.Windows.Forms.MenuItem menuItemCreateMultiActivities;
        internal System.Windows.Forms.MenuItem menuItemCreate;
        private System.Windows.Forms.MenuItem menuItemSeperator;
        private System.Windows.Forms.MenuItem menuItemSeperator2;
        private System.Windows.Forms.ColumnHeader columnHeaderNumberOfChildren;
        internal System.Windows.Forms.MenuItem menuItemMailMerge;
        internal System.Windows.Forms.MenuItem menuItemCreateStatistics;
        private System.Windows.Forms.ColumnHeader columnHeaderIsActive;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxActive;
        internal System.Windows.Forms.MenuItem menuItemSendDigital;
        internal System.Windows.Forms.MenuItem menuItemAssignHealthcarePerson;
        #endregion Controls

        #region Constructor
        public ctrlSearchClass()
        {
            InitializeComponent();
            
			// Picks "Aktive", the first of the three items added in InitializeComponent. It must
			// run after that call, because before it the combo box has no items and index 0 is out
			// of range.
			this.comboBoxActive.SelectedIndex = 0;
        }
        #endregion


        private System.ComponentModel.Container components = null;

        /// <summary>
        /// Disposes the components container only when it exists. InitializeComponent never assigns
        /// it, so in the shown code only the base disposal does work.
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

        #region Code placed inside #region Windows Form Designer generated code in InitializeComponent()
        private void InitializeComponent()
		{
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlSearchClass));
            this.cleverListViewSearchClassResult = new PrireRel.ObdeRa.Controls.ListView();
            this.ColumnHeaderSearchInstitutionFound = new System.Windows.Forms.ColumnHeader();
            this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader3 = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderNumberOfChildren = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderIsActive = new System.Windows.Forms.ColumnHeader();
            this.contextMenu1 = new System.Windows.Forms.ContextMenu();
            this.menuItemShowOrAssociate = new System.Windows.Forms.MenuItem();
            this.menuItemCreate = new System.Windows.Forms.MenuItem();
            this.menuItemSeperator = new System.Windows.Forms.MenuItem();
            this.menuItemCreateMultiActivities = new System.Windows.Forms.MenuItem();
            this.menuItemCreateStatistics = new System.Windows.Forms.MenuItem();
            this.menuItemSeperator2 = new System.Windows.Forms.MenuItem();
            this.menuItemPrintList = new System.Windows.Forms.MenuItem();
            this.menuItemMailMerge = new System.Windows.Forms.MenuItem();
            this.menuItemSendDigital = new System.Windows.Forms.MenuItem();
            this.panel3 = new System.Windows.Forms.Panel();
            this.labelSearchClass = new System.Windows.Forms.Label();
            this.panel2 = new PrireRel.ObdeRa.Controls.Panel();
            this.comboBoxActive = new PrireRel.ObdeRa.Controls.ComboBox();
            this.textBoxClassBranch = new PrireRel.ObdeRa.Controls.TextBox();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.buttonSearchClassSearch = new PrireRel.ObdeRa.Controls.Button();
            this.TextBoxSearchClassId = new PrireRel.ObdeRa.Controls.TextBox();
            this.LabelSearchClassId = new PrireRel.ObdeRa.Controls.Label();
            this.TextBoxSearchClassSchoolClassLevel = new PrireRel.ObdeRa.Controls.TextBox();
            this.ComboBoxSearchClassHealthVisitor = new PrireRel.ObdeRa.Controls.ComboBox();
            this.labelSearchClassHealthVisitor = new PrireRel.ObdeRa.Controls.Label();
            this.LabelSearchClassSchoolClass = new PrireRel.ObdeRa.Controls.Label();
            this.labelSearchSchoolCode = new PrireRel.ObdeRa.Controls.Label();
            this.labelSearchSchoolName = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxSearchSchoolName = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxSearchSchoolCode = new PrireRel.ObdeRa.Controls.TextBox();
            this.panelButtons = new PrireRel.ObdeRa.Controls.Panel();
            this.ButtonSearchClassCreate = new PrireRel.ObdeRa.Controls.Button();
            this.ButtonSearchClassAssociate = new PrireRel.ObdeRa.Controls.Button();
            this.buttonSearchClassCancel = new PrireRel.ObdeRa.Controls.Button();
            this.menuItemAssignHealthcarePerson = new System.Windows.Forms.MenuItem();
            this.panel2.SuspendLayout();
            this.panelButtons.SuspendLayout();
            this.SuspendLayout();
            // 
            // cleverListViewSearchClassResult
            // 
            this.cleverListViewSearchClassResult.AllowColumnReorder = true;
            this.cleverListViewSearchClassResult.AllowColumnSort = true;
            this.cleverListViewSearchClassResult.AllowColumnToggling = false;
            this.cleverListViewSearchClassResult.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.cleverListViewSearchClassResult.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.cleverListViewSearchClassResult.CheckChangeOnDoubleClick = true;
            this.cleverListViewSearchClassResult.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("cleverListViewSearchClassResult.CheckedDataObjects")));
            this.cleverListViewSearchClassResult.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.ColumnHeaderSearchInstitutionFound,
            this.columnHeader1,
            this.columnHeader2,
            this.columnHeader3,
            this.columnHeaderNumberOfChildren,
            this.columnHeaderIsActive});
            this.cleverListViewSearchClassResult.ConfigName = "ClassSearchResult";
            this.cleverListViewSearchClassResult.ContextMenu = this.contextMenu1;
            this.cleverListViewSearchClassResult.DataList = null;
            this.cleverListViewSearchClassResult.DefaultSortedColumnIndex = 0;
            this.cleverListViewSearchClassResult.Dock = System.Windows.Forms.DockStyle.Fill;
            this.cleverListViewSearchClassResult.EnableSearch = false;
            this.cleverListViewSearchClassResult.FitToPage = false;
            this.cleverListViewSearchClassResult.Font = new System.Drawing.Font("Verdana", 7F);
            this.cleverListViewSearchClassResult.ForeColor = System.Drawing.Color.Black;
            this.cleverListViewSearchClassResult.FullRowSelect = true;
            this.cleverListViewSearchClassResult.GridLines = true;
            this.cleverListViewSearchClassResult.HideSelection = false;
            this.cleverListViewSearchClassResult.ListViewFormat = null;
            this.cleverListViewSearchClassResult.Location = new System.Drawing.Point(0, 136);
            this.cleverListViewSearchClassResult.Name = "cleverListViewSearchClassResult";
            this.cleverListViewSearchClassResult.SelectedDataObject = null;
            this.cleverListViewSearchClassResult.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("cleverListViewSearchClassResult.SelectedDataObjects")));
            this.cleverListViewSearchClassResult.Size = new System.Drawing.Size(829, 256);
            this.cleverListViewSearchClassResult.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.cleverListViewSearchClassResult.StatusMessageHandler = null;
            this.cleverListViewSearchClassResult.TabIndex = 7;
            this.cleverListViewSearchClassResult.Title = "";
            this.cleverListViewSearchClassResult.UseColoredList = false;
            this.cleverListViewSearchClassResult.UseCompatibleStateImageBehavior = false;
            this.cleverListViewSearchClassResult.View = System.Windows.Forms.View.Details;
            this.cleverListViewSearchClassResult.ItemActivate += new System.EventHandler(this.cleverListViewSearchClassResult_ItemActivate);
            // 
            // ColumnHeaderSearchInstitutionFound
            // 
            this.ColumnHeaderSearchInstitutionFound.Text = "ID/beskrivelse";
            this.ColumnHeaderSearchInstitutionFound.Width = 159;
            // 
            // columnHeader1
            // 
            this.columnHeader1.Text = "Klassetrin";
            // 
            // columnHeader2
            // 
            this.columnHeader2.Text = "Spor";
            // 
            // columnHeader3
            // 
            this.columnHeader3.Text = "Skole";
            this.columnHeader3.Width = 385;
            // 
            // columnHeaderNumberOfChildren
            // 
            this.columnHeaderNumberOfChildren.Text = "Antal elever";
            this.columnHeaderNumberOfChildren.Width = 78;
            // 
            // columnHeaderIsActive
            // 
            this.columnHeaderIsActive.Text = "Aktiv";
            this.columnHeaderIsActive.Width = 59;
            // 
            // contextMenu1
            // 
            this.contextMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemShowOrAssociate,
            this.menuItemCreate,
            this.menuItemSeperator,
            this.menuItemCreateMultiActivities,
            this.menuItemCreateStatistics,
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
            // menuItemSeperator
            // 
            this.menuItemSeperator.Index = 2;
            this.menuItemSeperator.Text = "-";
            // 
            // menuItemCreateMultiActivities
            // 
            this.menuItemCreateMultiActivities.Index = 3;
            this.menuItemCreateMultiActivities.Text = "Opret &multiaktivitet";
            // 
            // menuItemCreateStatistics
            // 
            this.menuItemCreateStatistics.Index = 4;
            this.menuItemCreateStatistics.Text = "Statistik udtræk";
            // 
            // menuItemSeperator2
            // 
            this.menuItemSeperator2.Index = 6;
            this.menuItemSeperator2.Text = "-";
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
            this.menuItemMailMerge.Click += new System.EventHandler(this.menuItem1_Click_1);
            // 
            // menuItemSendDigital
            // 
            this.menuItemSendDigital.Index = 9;
            this.menuItemSendDigital.Text = "Flet til Digital Post";
            this.menuItemSendDigital.Click += new System.EventHandler(this.MenuItemSendDigital_Click);
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.White;
            this.panel3.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel3.Location = new System.Drawing.Point(0, 16);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(829, 8);
            this.panel3.TabIndex = 25;
            // 
            // labelSearchClass
            // 
            this.labelSearchClass.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(204)))), ((int)(((byte)(188)))));
            this.labelSearchClass.Dock = System.Windows.Forms.DockStyle.Top;
            this.labelSearchClass.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.labelSearchClass.ForeColor = System.Drawing.Color.White;
            this.labelSearchClass.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSearchClass.Location = new System.Drawing.Point(0, 0);
            this.labelSearchClass.Name = "labelSearchClass";
            this.labelSearchClass.Size = new System.Drawing.Size(829, 16);
            this.labelSearchClass.TabIndex = 26;
            this.labelSearchClass.Text = "Søg klasse";
            // 
            // panel2
            // 
            this.panel2.Controls.Add(this.comboBoxActive);
            this.panel2.Controls.Add(this.textBoxClassBranch);
            this.panel2.Controls.Add(this.label1);
            this.panel2.Controls.Add(this.buttonSearchClassSearch);
            this.panel2.Controls.Add(this.TextBoxSearchClassId);
            this.panel2.Controls.Add(this.LabelSearchClassId);
            this.panel2.Controls.Add(this.TextBoxSearchClassSchoolClassLevel);
            this.panel2.Controls.Add(this.ComboBoxSearchClassHealthVisitor);
            this.panel2.Controls.Add(this.labelSearchClassHealthVisitor);
            this.panel2.Controls.Add(this.LabelSearchClassSchoolClass);
            this.panel2.Controls.Add(this.labelSearchSchoolCode);
            this.panel2.Controls.Add(this.labelSearchSchoolName);
            this.panel2.Controls.Add(this.textBoxSearchSchoolName);
            this.panel2.Controls.Add(this.textBoxSearchSchoolCode);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel2.Location = new System.Drawing.Point(0, 24);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(829, 112);
            this.panel2.TabIndex = 24;
            // 
            // comboBoxActive
            // 
            this.comboBoxActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxActive.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxActive.ItemHeight = 12;
            this.comboBoxActive.Items.AddRange(new object[] {
            "Aktive",
            "Alle",
            "Arkiverede"});
            this.comboBoxActive.Location = new System.Drawing.Point(344, 45);
            this.comboBoxActive.MaxDropDownItems = 25;
            this.comboBoxActive.Name = "comboBoxActive";
            this.comboBoxActive.Size = new System.Drawing.Size(88, 19);
            this.comboBoxActive.TabIndex = 7;
            // 
            // textBoxClassBranch
            // 
            this.textBoxClassBranch.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxClassBranch.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxClassBranch.Location = new System.Drawing.Point(296, 45);
            this.textBoxClassBranch.Name = "textBoxClassBranch";
            this.textBoxClassBranch.Size = new System.Drawing.Size(32, 19);
            this.textBoxClassBranch.TabIndex = 5;
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(304, 45);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(16, 16);
            this.label1.TabIndex = 21;
            // 
            // buttonSearchClassSearch
            // 
            this.buttonSearchClassSearch.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonSearchClassSearch.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSearchClassSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSearchClassSearch.Location = new System.Drawing.Point(360, 80);
            this.buttonSearchClassSearch.Name = "buttonSearchClassSearch";
            this.buttonSearchClassSearch.Size = new System.Drawing.Size(72, 20);
            this.buttonSearchClassSearch.TabIndex = 20;
            this.buttonSearchClassSearch.Text = "&Søg";
            this.buttonSearchClassSearch.UseVisualStyleBackColor = false;
            this.buttonSearchClassSearch.Click += new System.EventHandler(this.buttonSearchClassSearch_Click);
            // 
            // TextBoxSearchClassId
            // 
            this.TextBoxSearchClassId.Font = new System.Drawing.Font("Verdana", 7F);
            this.TextBoxSearchClassId.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.TextBoxSearchClassId.Location = new System.Drawing.Point(96, 45);
            this.TextBoxSearchClassId.Name = "TextBoxSearchClassId";
            this.TextBoxSearchClassId.Size = new System.Drawing.Size(80, 19);
            this.TextBoxSearchClassId.TabIndex = 3;
            // 
            // LabelSearchClassId
            // 
            this.LabelSearchClassId.BackColor = System.Drawing.Color.Transparent;
            this.LabelSearchClassId.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelSearchClassId.ForeColor = System.Drawing.Color.Black;
            this.LabelSearchClassId.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelSearchClassId.Location = new System.Drawing.Point(16, 47);
            this.LabelSearchClassId.Name = "LabelSearchClassId";
            this.LabelSearchClassId.Size = new System.Drawing.Size(72, 16);
            this.LabelSearchClassId.TabIndex = 19;
            this.LabelSearchClassId.Text = "ID/beskr.";
            // 
            // TextBoxSearchClassSchoolClassLevel
            // 
            this.TextBoxSearchClassSchoolClassLevel.Font = new System.Drawing.Font("Verdana", 7F);
            this.TextBoxSearchClassSchoolClassLevel.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.TextBoxSearchClassSchoolClassLevel.Location = new System.Drawing.Point(248, 45);
            this.TextBoxSearchClassSchoolClassLevel.Name = "TextBoxSearchClassSchoolClassLevel";
            this.TextBoxSearchClassSchoolClassLevel.Size = new System.Drawing.Size(32, 19);
            this.TextBoxSearchClassSchoolClassLevel.TabIndex = 4;
            // 
            // ComboBoxSearchClassHealthVisitor
            // 
            this.ComboBoxSearchClassHealthVisitor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxSearchClassHealthVisitor.Font = new System.Drawing.Font("Verdana", 7F);
            this.ComboBoxSearchClassHealthVisitor.ItemHeight = 12;
            this.ComboBoxSearchClassHealthVisitor.Location = new System.Drawing.Point(96, 80);
            this.ComboBoxSearchClassHealthVisitor.MaxDropDownItems = 25;
            this.ComboBoxSearchClassHealthVisitor.Name = "ComboBoxSearchClassHealthVisitor";
            this.ComboBoxSearchClassHealthVisitor.Size = new System.Drawing.Size(232, 19);
            this.ComboBoxSearchClassHealthVisitor.TabIndex = 9;
            // 
            // labelSearchClassHealthVisitor
            // 
            this.labelSearchClassHealthVisitor.BackColor = System.Drawing.Color.Transparent;
            this.labelSearchClassHealthVisitor.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSearchClassHealthVisitor.ForeColor = System.Drawing.Color.Black;
            this.labelSearchClassHealthVisitor.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSearchClassHealthVisitor.Location = new System.Drawing.Point(16, 82);
            this.labelSearchClassHealthVisitor.Name = "labelSearchClassHealthVisitor";
            this.labelSearchClassHealthVisitor.Size = new System.Drawing.Size(72, 16);
            this.labelSearchClassHealthVisitor.TabIndex = 15;
            this.labelSearchClassHealthVisitor.Text = "Fagperson";
            // 
            // LabelSearchClassSchoolClass
            // 
            this.LabelSearchClassSchoolClass.BackColor = System.Drawing.Color.Transparent;
            this.LabelSearchClassSchoolClass.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelSearchClassSchoolClass.ForeColor = System.Drawing.Color.Black;
            this.LabelSearchClassSchoolClass.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelSearchClassSchoolClass.Location = new System.Drawing.Point(185, 47);
            this.LabelSearchClassSchoolClass.Name = "LabelSearchClassSchoolClass";
            this.LabelSearchClassSchoolClass.Size = new System.Drawing.Size(65, 16);
            this.LabelSearchClassSchoolClass.TabIndex = 13;
            this.LabelSearchClassSchoolClass.Text = "Klassetrin";
            // 
            // labelSearchSchoolCode
            // 
            this.labelSearchSchoolCode.BackColor = System.Drawing.Color.Transparent;
            this.labelSearchSchoolCode.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSearchSchoolCode.ForeColor = System.Drawing.Color.Black;
            this.labelSearchSchoolCode.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSearchSchoolCode.Location = new System.Drawing.Point(16, 13);
            this.labelSearchSchoolCode.Name = "labelSearchSchoolCode";
            this.labelSearchSchoolCode.Size = new System.Drawing.Size(72, 16);
            this.labelSearchSchoolCode.TabIndex = 6;
            this.labelSearchSchoolCode.Text = "Skolekode";
            // 
            // labelSearchSchoolName
            // 
            this.labelSearchSchoolName.BackColor = System.Drawing.Color.Transparent;
            this.labelSearchSchoolName.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSearchSchoolName.ForeColor = System.Drawing.Color.Black;
            this.labelSearchSchoolName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSearchSchoolName.Location = new System.Drawing.Point(186, 13);
            this.labelSearchSchoolName.Name = "labelSearchSchoolName";
            this.labelSearchSchoolName.Size = new System.Drawing.Size(48, 16);
            this.labelSearchSchoolName.TabIndex = 11;
            this.labelSearchSchoolName.Text = "Skole";
            // 
            // textBoxSearchSchoolName
            // 
            this.textBoxSearchSchoolName.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxSearchSchoolName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxSearchSchoolName.Location = new System.Drawing.Point(248, 11);
            this.textBoxSearchSchoolName.Name = "textBoxSearchSchoolName";
            this.textBoxSearchSchoolName.Size = new System.Drawing.Size(184, 19);
            this.textBoxSearchSchoolName.TabIndex = 1;
            // 
            // textBoxSearchSchoolCode
            // 
            this.textBoxSearchSchoolCode.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxSearchSchoolCode.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxSearchSchoolCode.Location = new System.Drawing.Point(96, 11);
            this.textBoxSearchSchoolCode.Name = "textBoxSearchSchoolCode";
            this.textBoxSearchSchoolCode.Size = new System.Drawing.Size(80, 19);
            this.textBoxSearchSchoolCode.TabIndex = 0;
            // 
            // panelButtons
            // 
            this.panelButtons.Controls.Add(this.ButtonSearchClassCreate);
            this.panelButtons.Controls.Add(this.ButtonSearchClassAssociate);
            this.panelButtons.Controls.Add(this.buttonSearchClassCancel);
            this.panelButtons.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelButtons.Location = new System.Drawing.Point(0, 392);
            this.panelButtons.Name = "panelButtons";
            this.panelButtons.Size = new System.Drawing.Size(829, 32);
            this.panelButtons.TabIndex = 23;
            // 
            // ButtonSearchClassCreate
            // 
            this.ButtonSearchClassCreate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.ButtonSearchClassCreate.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.ButtonSearchClassCreate.DialogResult = System.Windows.Forms.DialogResult.None;
            this.ButtonSearchClassCreate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.ButtonSearchClassCreate.Location = new System.Drawing.Point(8, 6);
            this.ButtonSearchClassCreate.Name = "ButtonSearchClassCreate";
            this.ButtonSearchClassCreate.Size = new System.Drawing.Size(80, 20);
            this.ButtonSearchClassCreate.TabIndex = 7;
            this.ButtonSearchClassCreate.Text = "&Opret";
            this.ButtonSearchClassCreate.UseVisualStyleBackColor = false;
            this.ButtonSearchClassCreate.Click += new System.EventHandler(this.ButtonSearchClassCreate_Click);
            // 
            // ButtonSearchClassAssociate
            // 
            this.ButtonSearchClassAssociate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.ButtonSearchClassAssociate.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.ButtonSearchClassAssociate.DialogResult = System.Windows.Forms.DialogResult.None;
            this.ButtonSearchClassAssociate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.ButtonSearchClassAssociate.Location = new System.Drawing.Point(655, 6);
            this.ButtonSearchClassAssociate.Name = "ButtonSearchClassAssociate";
            this.ButtonSearchClassAssociate.Size = new System.Drawing.Size(88, 20);
            this.ButtonSearchClassAssociate.TabIndex = 8;
            this.ButtonSearchClassAssociate.Text = "&Tilføj/Vis";
            this.ButtonSearchClassAssociate.UseVisualStyleBackColor = false;
            this.ButtonSearchClassAssociate.Click += new System.EventHandler(this.ButtonSearchClassAssociate_Click);
            // 
            // buttonSearchClassCancel
            // 
            this.buttonSearchClassCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonSearchClassCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonSearchClassCancel.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSearchClassCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSearchClassCancel.Location = new System.Drawing.Point(749, 6);
            this.buttonSearchClassCancel.Name = "buttonSearchClassCancel";
            this.buttonSearchClassCancel.Size = new System.Drawing.Size(72, 20);
            this.buttonSearchClassCancel.TabIndex = 20;
            this.buttonSearchClassCancel.Text = "&Annuller";
            this.buttonSearchClassCancel.UseVisualStyleBackColor = false;
            this.buttonSearchClassCancel.Click += new System.EventHandler(this.buttonSearchClassCancel_Click);
            // 
            // menuItemAssignHealthcarePerson
            // 
            this.menuItemAssignHealthcarePerson.Index = 5;
            this.menuItemAssignHealthcarePerson.Text = "Angiv su&ndhedsplejerske";
            // 
            // ctrlSearchClass
            // 
            this.Controls.Add(this.cleverListViewSearchClassResult);
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.panel3);
            this.Controls.Add(this.panelButtons);
            this.Controls.Add(this.labelSearchClass);
            this.Name = "ctrlSearchClass";
            this.Size = new System.Drawing.Size(829, 424);
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.panelButtons.ResumeLayout(false);
            this.ResumeLayout(false);

        }
		#endregion

		/// <summary>
		/// A row must be selected, or nothing is raised. The event carries this control as sender
		/// and null args, so handlers read the selection from the list themselves. It is raised
		/// without a null check, so a handler must be attached before the user can click.
		/// </summary>
		private void ButtonSearchClassAssociate_Click(object sender, System.EventArgs e)
		{
			if (this.cleverListViewSearchClassResult.SelectedItems.Count > 0)
				this.AssociateOrShow(this, null);
		}

		private void buttonSearchClassSearch_Click(object sender, System.EventArgs e)
		{
			// Raised without a null check, so the host must subscribe to Search before the control
			// is shown.
			this.Search(this, null);
		}

		private void buttonSearchClassCancel_Click(object sender, System.EventArgs e)
		{
			// Like Search, Cancel needs a subscriber, or a click throws.
			this.Cancel(this, null);
		}

		private void ButtonSearchClassCreate_Click(object sender, System.EventArgs e)
		{
			// Like Search, Create needs a subscriber, or a click throws.
			this.Create(this, null);
		}

		/// <summary>
		/// Activating a row, for example by double-click, takes the same path as the Tilføj/Vis
		/// button, including the check for a selected row.
		/// </summary>
		private void cleverListViewSearchClassResult_ItemActivate(object sender, System.EventArgs e)
		{
			if (this.cleverListViewSearchClassResult.SelectedItems.Count > 0)
				this.AssociateOrShow(this, null);
		}

		private void menuItem1_Click(object sender, System.EventArgs e)
		{
			// Prints the current result list with the title "Klassesøgning".
			this.cleverListViewSearchClassResult.Print("", "Klassesøgning", true, true);
		}

		protected override bool ProcessDialogKey(Keys keyData)
		{
			// Enter starts a search from any field except the result list, so Enter on the list is
			// left to row activation. The base call still runs afterwards, so normal dialog key
			// handling continues.
			if ((keyData == Keys.Return) && (!cleverListViewSearchClassResult.Focused))
			{
				this.Search(this, null);
			}
            return base.ProcessDialogKey(keyData);
		}

		private void menuItem1_Click_1(object sender, EventArgs e)
		{
			if (MailMerge != null)
			{
				// Unlike the other events, this one passes the list's selected ClassObject as the
				// sender, not this control, and it fires only when a handler is attached.
				MailMerge(cleverListViewSearchClassResult.SelectedObjectOfType<ClassObject>(), null);
			}
		}

        private void MenuItemSendDigital_Click(object sender, EventArgs e)
        {
            // Optional like MailMerge, but the sender is this control, so the handler must fetch
            // the selection itself.
            if (SendDigitalPost != null)
            {
                SendDigitalPost(this, null);
            }
        }
    }
}
