/*
 * Lays out an institution search panel: code and name text boxes, type and health visitor combo
 * boxes, and a result list with a context menu. The control runs no query itself. Its buttons, the
 * Return key and item activation raise the Search, Create, AssociateOrShow, Cancel and MailMerge
 * events, and subscribers do the work. Printing is the one action it handles itself, by calling
 * the list view directly. HealthcarePersonFilter keeps institutions that name one given person in
 * any of three slots, and InstitutionSearchViewFormat fills each result row with the name and the
 * type text.
 */
namespace PrireRel.ObdeRa.Institution.UI.SearchInstitution
{
    using PrireRel.ObdeRa.Controls;
    using System;
    using System.Windows.Forms;
    using PrireRel.Data;
    using PrireRel.Data.Filters;
    using PrireRel.General;
    using PrireRel.ObdeRa.Data;
    using PrireRel.ObdeRa.Institution.DL;
    using Label = PrireRel.ObdeRa.Controls.Label;
    using ListView = PrireRel.ObdeRa.Controls.ListView;
    using InstitutionObject = PrireRel.ObdeRa.Institution.DL.InstitutionObject;
    using PrireRel.Controls;

    public class ctrlSearchInstitution : System.Windows.Forms.UserControl
    {
        internal PrireRel.ObdeRa.Controls.Panel panel1;
        public PrireRel.ObdeRa.Controls.Button ButtonSearchInstitutionAssociate;
        public PrireRel.ObdeRa.Controls.Button buttonSearchInstitutionSearch;
        public PrireRel.ObdeRa.Controls.Button buttonSearchInstitutionCancel;
        internal System.Windows.Forms.Panel panel3;
        internal System.Windows.Forms.Label labelSearchInstitution;
        internal System.Windows.Forms.ColumnHeader ColumnHeaderSearchInstitutionFound;
        internal PrireRel.ObdeRa.Controls.Panel panel2;
        internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxSearchInstitutionType;
        internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxSearchInstitutionHealthVisitor;
        internal PrireRel.ObdeRa.Controls.Label labelSearchInstitutionHealthVisitor;
        internal PrireRel.ObdeRa.Controls.Label LabelSearchInstitutionType;
        internal PrireRel.ObdeRa.Controls.Label labelSearchInstitutionCode;
        internal PrireRel.ObdeRa.Controls.Label labelSearchInstitutionName;
        public PrireRel.ObdeRa.Controls.TextBox textBoxSearchInstitutionName;
        public PrireRel.ObdeRa.Controls.TextBox textBoxSearchInstitutionCode;
        private System.Windows.Forms.ColumnHeader columnHeader1;
        public PrireRel.ObdeRa.Controls.Button buttonCreate;
        /// <summary>
        /// Result list; under InstitutionSearchViewFormat, each row's Tag is expected to be an
        /// InstitutionObject.
        /// </summary>
        public ListView cleverListViewSearchResult;
        internal System.Windows.Forms.ContextMenu contextMenu1;
        private System.Windows.Forms.MenuItem menuItemPrintList;
        private System.Windows.Forms.MenuItem menuItemSeperator2;
        internal System.Windows.Forms.MenuItem menuItemShowOrAssociate;
        internal System.Windows.Forms.MenuItem menuItemCreate;
        internal System.Windows.Forms.MenuItem menuItemSeperator;
        internal System.Windows.Forms.MenuItem menuItemCreateActivities;
        internal System.Windows.Forms.MenuItem menuItemMailMerge;
        internal System.Windows.Forms.MenuItem menuItemAssignHealthcarePerson;
        private System.ComponentModel.Container components = null;


        public ctrlSearchInstitution()
        {
            //
            // Required for Windows Form Designer support
            //
            this.InitializeComponent();
        }


        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Managed components are released only on an explicit Dispose; the finalizer path
            // passes false and goes straight to the base class.
            if (disposing)
            {
                if (this.components != null)
                {
                    this.components.Dispose();
                }
            }
            base.Dispose(disposing);
        }


        /// <summary>
        /// Controls are added in the order list, panel2, panel3, panel1, header label. WinForms
        /// docks the last-added control first, so the header takes the top edge, panel1 the bottom,
        /// panel3 and panel2 stack under the header, and the Fill list, added first, gets the
        /// remaining 608x196 area. Reordering these Add calls changes the layout.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlSearchInstitution));
            this.panel1 = new PrireRel.ObdeRa.Controls.Panel();
            this.buttonCreate = new PrireRel.ObdeRa.Controls.Button();
            this.ButtonSearchInstitutionAssociate = new PrireRel.ObdeRa.Controls.Button();
            this.buttonSearchInstitutionCancel = new PrireRel.ObdeRa.Controls.Button();
            this.buttonSearchInstitutionSearch = new PrireRel.ObdeRa.Controls.Button();
            this.panel3 = new System.Windows.Forms.Panel();
            this.labelSearchInstitution = new System.Windows.Forms.Label();
            this.cleverListViewSearchResult = new PrireRel.ObdeRa.Controls.ListView();
            this.ColumnHeaderSearchInstitutionFound = new System.Windows.Forms.ColumnHeader();
            this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.contextMenu1 = new System.Windows.Forms.ContextMenu();
            this.menuItemShowOrAssociate = new System.Windows.Forms.MenuItem();
            this.menuItemCreate = new System.Windows.Forms.MenuItem();
            this.menuItemSeperator = new System.Windows.Forms.MenuItem();
            this.menuItemCreateActivities = new System.Windows.Forms.MenuItem();
            this.menuItemSeperator2 = new System.Windows.Forms.MenuItem();
            this.menuItemPrintList = new System.Windows.Forms.MenuItem();
            this.menuItemMailMerge = new System.Windows.Forms.MenuItem();
            this.panel2 = new PrireRel.ObdeRa.Controls.Panel();
            this.ComboBoxSearchInstitutionType = new PrireRel.ObdeRa.Controls.ComboBox();
            this.ComboBoxSearchInstitutionHealthVisitor = new PrireRel.ObdeRa.Controls.ComboBox();
            this.labelSearchInstitutionHealthVisitor = new PrireRel.ObdeRa.Controls.Label();
            this.LabelSearchInstitutionType = new PrireRel.ObdeRa.Controls.Label();
            this.labelSearchInstitutionCode = new PrireRel.ObdeRa.Controls.Label();
            this.labelSearchInstitutionName = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxSearchInstitutionName = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxSearchInstitutionCode = new PrireRel.ObdeRa.Controls.TextBox();
            this.menuItemAssignHealthcarePerson = new System.Windows.Forms.MenuItem();
            this.panel1.SuspendLayout();
            this.panel2.SuspendLayout();
            this.SuspendLayout();

            //
            // panel1
            //
            this.panel1.Controls.Add(this.buttonCreate);
            this.panel1.Controls.Add(this.ButtonSearchInstitutionAssociate);
            this.panel1.Controls.Add(this.buttonSearchInstitutionCancel);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(0, 300);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(608, 32);
            this.panel1.TabIndex = 23;
            //
            // buttonCreate
            //
            this.buttonCreate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.buttonCreate.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonCreate.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCreate.Location = new System.Drawing.Point(8, 8);
            this.buttonCreate.Name = "buttonCreate";
            this.buttonCreate.Size = new System.Drawing.Size(88, 20);
            this.buttonCreate.TabIndex = 6;
            this.buttonCreate.Text = "&Opret";
            this.buttonCreate.UseVisualStyleBackColor = false;
            this.buttonCreate.Click += new System.EventHandler(this.buttonCreate_Click);
            //
            // ButtonSearchInstitutionAssociate
            //
            this.ButtonSearchInstitutionAssociate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.ButtonSearchInstitutionAssociate.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.ButtonSearchInstitutionAssociate.DialogResult = System.Windows.Forms.DialogResult.None;
            this.ButtonSearchInstitutionAssociate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.ButtonSearchInstitutionAssociate.Location = new System.Drawing.Point(431, 8);
            this.ButtonSearchInstitutionAssociate.Name = "ButtonSearchInstitutionAssociate";
            this.ButtonSearchInstitutionAssociate.Size = new System.Drawing.Size(88, 20);
            this.ButtonSearchInstitutionAssociate.TabIndex = 7;
            this.ButtonSearchInstitutionAssociate.Text = "&Tilknyt/Vis";
            this.ButtonSearchInstitutionAssociate.UseVisualStyleBackColor = false;
            this.ButtonSearchInstitutionAssociate.Click += new System.EventHandler(this.ButtonSearchInstitutionAssociate_Click);
            //
            // buttonSearchInstitutionCancel
            //
            this.buttonSearchInstitutionCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonSearchInstitutionCancel.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonSearchInstitutionCancel.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSearchInstitutionCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSearchInstitutionCancel.Location = new System.Drawing.Point(528, 8);
            this.buttonSearchInstitutionCancel.Name = "buttonSearchInstitutionCancel";
            this.buttonSearchInstitutionCancel.Size = new System.Drawing.Size(72, 20);
            this.buttonSearchInstitutionCancel.TabIndex = 9;
            this.buttonSearchInstitutionCancel.Text = "&Annuller";
            this.buttonSearchInstitutionCancel.UseVisualStyleBackColor = false;
            this.buttonSearchInstitutionCancel.Click += new System.EventHandler(this.buttonSearchInstitutionCancel_Click);
            //
            // buttonSearchInstitutionSearch
            //
            this.buttonSearchInstitutionSearch.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonSearchInstitutionSearch.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSearchInstitutionSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSearchInstitutionSearch.Location = new System.Drawing.Point(528, 48);
            this.buttonSearchInstitutionSearch.Name = "buttonSearchInstitutionSearch";
            this.buttonSearchInstitutionSearch.Size = new System.Drawing.Size(72, 20);
            this.buttonSearchInstitutionSearch.TabIndex = 8;
            this.buttonSearchInstitutionSearch.Text = "&Søg";
            this.buttonSearchInstitutionSearch.UseVisualStyleBackColor = false;
            this.buttonSearchInstitutionSearch.Click += new System.EventHandler(this.buttonSearchInstitutionSearch_Click);
            //
            // panel3
            //
            this.panel3.BackColor = System.Drawing.Color.White;
            this.panel3.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel3.Location = new System.Drawing.Point(0, 16);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(608, 8);
            this.panel3.TabIndex = 25;
            //
            // labelSearchInstitution
            //
            this.labelSearchInstitution.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(115)), ((System.Byte)(204)), ((System.Byte)(188)));
            this.labelSearchInstitution.Dock = System.Windows.Forms.DockStyle.Top;
            this.labelSearchInstitution.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.labelSearchInstitution.ForeColor = System.Drawing.Color.White;
            this.labelSearchInstitution.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSearchInstitution.Location = new System.Drawing.Point(0, 0);
            this.labelSearchInstitution.Name = "labelSearchInstitution";
            this.labelSearchInstitution.Size = new System.Drawing.Size(608, 16);
            this.labelSearchInstitution.TabIndex = 26;
            this.labelSearchInstitution.Text = "Søg institution";
            //
            // cleverListViewSearchResult
            //
            this.cleverListViewSearchResult.AllowColumnReorder = true;
            this.cleverListViewSearchResult.AllowColumnSort = true;
            this.cleverListViewSearchResult.AllowColumnToggling = false;
            this.cleverListViewSearchResult.AltColor1 = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
            this.cleverListViewSearchResult.AltColor2 = System.Drawing.Color.FromArgb(((System.Byte)(223)), ((System.Byte)(242)), ((System.Byte)(219)));
            this.cleverListViewSearchResult.CheckChangeOnDoubleClick = true;
            this.cleverListViewSearchResult.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("cleverListViewSearchResult.CheckedDataObjects")));
            this.cleverListViewSearchResult.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] { this.ColumnHeaderSearchInstitutionFound, this.columnHeader1 });
            this.cleverListViewSearchResult.ConfigName = "InstitutionSearchResult";
            this.cleverListViewSearchResult.ContextMenu = this.contextMenu1;
            this.cleverListViewSearchResult.DataList = null;
            this.cleverListViewSearchResult.DefaultSortedColumnIndex = 0;
            this.cleverListViewSearchResult.Dock = System.Windows.Forms.DockStyle.Fill;
            this.cleverListViewSearchResult.EnableSearch = false;
            this.cleverListViewSearchResult.FitToPage = false;
            this.cleverListViewSearchResult.Font = new System.Drawing.Font("Verdana", 7F);
            this.cleverListViewSearchResult.ForeColor = System.Drawing.Color.Black;
            this.cleverListViewSearchResult.FullRowSelect = true;
            this.cleverListViewSearchResult.GridLines = true;
            this.cleverListViewSearchResult.HideSelection = false;
            this.cleverListViewSearchResult.ListViewFormat = null;
            this.cleverListViewSearchResult.Location = new System.Drawing.Point(0, 104);
            this.cleverListViewSearchResult.Name = "cleverListViewSearchResult";
            this.cleverListViewSearchResult.SelectedDataObject = null;
            this.cleverListViewSearchResult.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("cleverListViewSearchResult.SelectedDataObjects")));
            this.cleverListViewSearchResult.Size = new System.Drawing.Size(608, 196);
            this.cleverListViewSearchResult.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.cleverListViewSearchResult.StatusMessageHandler = null;
            this.cleverListViewSearchResult.TabIndex = 5;
            this.cleverListViewSearchResult.Title = "";
            this.cleverListViewSearchResult.UseColoredList = false;
            this.cleverListViewSearchResult.UseCompatibleStateImageBehavior = false;
            this.cleverListViewSearchResult.View = System.Windows.Forms.View.Details;
            this.cleverListViewSearchResult.ItemActivate += new System.EventHandler(this.cleverListViewSearchInstitutionResult_ItemActivate);
            this.cleverListViewSearchResult.SelectedIndexChanged += new System.EventHandler(this.cleverListViewSearchInstitutionResult_SelectedIndexChanged);
            //
            // ColumnHeaderSearchInstitutionFound
            //
            this.ColumnHeaderSearchInstitutionFound.Text = "Navn";
            this.ColumnHeaderSearchInstitutionFound.Width = 450;
            //
            // columnHeader1
            //
            this.columnHeader1.Text = "Type";
            this.columnHeader1.Width = 153;
            //
            // contextMenu1
            //
            this.contextMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { this.menuItemShowOrAssociate, this.menuItemCreate, this.menuItemSeperator, this.menuItemCreateActivities, this.menuItemAssignHealthcarePerson, this.menuItemSeperator2, this.menuItemPrintList, this.menuItemMailMerge });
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
            // menuItemCreateActivities
            //
            this.menuItemCreateActivities.Index = 3;
            this.menuItemCreateActivities.Text = "Opret &aftaler";
            this.menuItemCreateActivities.Visible = false;
            //
            // menuItemSeperator2
            //
            this.menuItemSeperator2.Index = 5;
            this.menuItemSeperator2.Text = "-";
            this.menuItemSeperator2.Visible = false;
            //
            // menuItemPrintList
            //
            this.menuItemPrintList.Index = 6;
            this.menuItemPrintList.Text = "Print liste";
            this.menuItemPrintList.Click += new System.EventHandler(this.menuItem1_Click);
            //
            // menuItemMailMerge
            //
            this.menuItemMailMerge.Index = 7;
            this.menuItemMailMerge.Text = "Brevflet";
            this.menuItemMailMerge.Click += new System.EventHandler(this.menuItemMailMerge_Click);
            //
            // panel2
            //
            this.panel2.Controls.Add(this.ComboBoxSearchInstitutionType);
            this.panel2.Controls.Add(this.ComboBoxSearchInstitutionHealthVisitor);
            this.panel2.Controls.Add(this.buttonSearchInstitutionSearch);
            this.panel2.Controls.Add(this.labelSearchInstitutionHealthVisitor);
            this.panel2.Controls.Add(this.LabelSearchInstitutionType);
            this.panel2.Controls.Add(this.labelSearchInstitutionCode);
            this.panel2.Controls.Add(this.labelSearchInstitutionName);
            this.panel2.Controls.Add(this.textBoxSearchInstitutionName);
            this.panel2.Controls.Add(this.textBoxSearchInstitutionCode);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel2.Location = new System.Drawing.Point(0, 24);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(608, 80);
            this.panel2.TabIndex = 24;
            //
            // ComboBoxSearchInstitutionType
            //
            this.ComboBoxSearchInstitutionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxSearchInstitutionType.Font = new System.Drawing.Font("Verdana", 7F);
            this.ComboBoxSearchInstitutionType.ItemHeight = 12;
            this.ComboBoxSearchInstitutionType.Location = new System.Drawing.Point(367, 16);
            this.ComboBoxSearchInstitutionType.MaxDropDownItems = 25;
            this.ComboBoxSearchInstitutionType.Name = "ComboBoxSearchInstitutionType";
            this.ComboBoxSearchInstitutionType.Size = new System.Drawing.Size(152, 19);
            this.ComboBoxSearchInstitutionType.TabIndex = 2;
            //
            // ComboBoxSearchInstitutionHealthVisitor
            //
            this.ComboBoxSearchInstitutionHealthVisitor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxSearchInstitutionHealthVisitor.Font = new System.Drawing.Font("Verdana", 7F);
            this.ComboBoxSearchInstitutionHealthVisitor.ItemHeight = 12;
            this.ComboBoxSearchInstitutionHealthVisitor.Location = new System.Drawing.Point(367, 48);
            this.ComboBoxSearchInstitutionHealthVisitor.MaxDropDownItems = 25;
            this.ComboBoxSearchInstitutionHealthVisitor.Name = "ComboBoxSearchInstitutionHealthVisitor";
            this.ComboBoxSearchInstitutionHealthVisitor.Size = new System.Drawing.Size(152, 19);
            this.ComboBoxSearchInstitutionHealthVisitor.TabIndex = 4;
            //
            // labelSearchInstitutionHealthVisitor
            //
            this.labelSearchInstitutionHealthVisitor.BackColor = System.Drawing.Color.Transparent;
            this.labelSearchInstitutionHealthVisitor.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSearchInstitutionHealthVisitor.ForeColor = System.Drawing.Color.Black;
            this.labelSearchInstitutionHealthVisitor.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSearchInstitutionHealthVisitor.Location = new System.Drawing.Point(295, 48);
            this.labelSearchInstitutionHealthVisitor.Name = "labelSearchInstitutionHealthVisitor";
            this.labelSearchInstitutionHealthVisitor.Size = new System.Drawing.Size(64, 16);
            this.labelSearchInstitutionHealthVisitor.TabIndex = 15;
            this.labelSearchInstitutionHealthVisitor.Text = "Fagperson";
            //
            // LabelSearchInstitutionType
            //
            this.LabelSearchInstitutionType.BackColor = System.Drawing.Color.Transparent;
            this.LabelSearchInstitutionType.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelSearchInstitutionType.ForeColor = System.Drawing.Color.Black;
            this.LabelSearchInstitutionType.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelSearchInstitutionType.Location = new System.Drawing.Point(319, 16);
            this.LabelSearchInstitutionType.Name = "LabelSearchInstitutionType";
            this.LabelSearchInstitutionType.Size = new System.Drawing.Size(40, 16);
            this.LabelSearchInstitutionType.TabIndex = 13;
            this.LabelSearchInstitutionType.Text = "Type";
            //
            // labelSearchInstitutionCode
            //
            this.labelSearchInstitutionCode.BackColor = System.Drawing.Color.Transparent;
            this.labelSearchInstitutionCode.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSearchInstitutionCode.ForeColor = System.Drawing.Color.Black;
            this.labelSearchInstitutionCode.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSearchInstitutionCode.Location = new System.Drawing.Point(16, 16);
            this.labelSearchInstitutionCode.Name = "labelSearchInstitutionCode";
            this.labelSearchInstitutionCode.Size = new System.Drawing.Size(98, 16);
            this.labelSearchInstitutionCode.TabIndex = 6;
            this.labelSearchInstitutionCode.Text = "Institutionskode";
            //
            // labelSearchInstitutionName
            //
            this.labelSearchInstitutionName.BackColor = System.Drawing.Color.Transparent;
            this.labelSearchInstitutionName.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSearchInstitutionName.ForeColor = System.Drawing.Color.Black;
            this.labelSearchInstitutionName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSearchInstitutionName.Location = new System.Drawing.Point(16, 48);
            this.labelSearchInstitutionName.Name = "labelSearchInstitutionName";
            this.labelSearchInstitutionName.Size = new System.Drawing.Size(88, 16);
            this.labelSearchInstitutionName.TabIndex = 11;
            this.labelSearchInstitutionName.Text = "Navn";
            //
            // textBoxSearchInstitutionName
            //
            this.textBoxSearchInstitutionName.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxSearchInstitutionName.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxSearchInstitutionName.Location = new System.Drawing.Point(120, 48);
            this.textBoxSearchInstitutionName.Name = "textBoxSearchInstitutionName";
            this.textBoxSearchInstitutionName.Size = new System.Drawing.Size(152, 19);
            this.textBoxSearchInstitutionName.TabIndex = 3;
            //
            // textBoxSearchInstitutionCode
            //
            this.textBoxSearchInstitutionCode.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxSearchInstitutionCode.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxSearchInstitutionCode.Location = new System.Drawing.Point(120, 16);
            this.textBoxSearchInstitutionCode.Name = "textBoxSearchInstitutionCode";
            this.textBoxSearchInstitutionCode.Size = new System.Drawing.Size(80, 19);
            this.textBoxSearchInstitutionCode.TabIndex = 1;
            //
            // menuItemAssignHealthcarePerson
            //
            this.menuItemAssignHealthcarePerson.Index = 4;
            this.menuItemAssignHealthcarePerson.Text = "Angiv su&ndhedsplejerske";
            //
            // ctrlSearchInstitution
            //
            this.Controls.Add(this.cleverListViewSearchResult);
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.panel3);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.labelSearchInstitution);
            this.Name = "ctrlSearchInstitution";
            this.Size = new System.Drawing.Size(608, 332);
            this.panel1.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.ResumeLayout(false);

        }
        #region Eventhandlers

        private void cleverListViewSearchInstitutionResult_SelectedIndexChanged(object sender, EventArgs e)
        {
        }

        private void cleverListViewSearchInstitutionResult_ItemActivate(object sender, EventArgs e)
        {
            // Activation with nothing selected raises no event, so AssociateOrShow subscribers can
            // assume at least one selected row.
            if (cleverListViewSearchResult.SelectedItems.Count > 0)
            {
                this.AssociateOrShow(this, null);
            }
        }

        private void buttonCreate_Click(object sender, EventArgs e)
        {
            this.Create(this, null);
        }

        private void ButtonSearchInstitutionAssociate_Click(object sender, EventArgs e)
        {
            // The same selection guard as item activation, so the button does nothing on an empty
            // selection.
            if (cleverListViewSearchResult.SelectedItems.Count > 0)
            {
                this.AssociateOrShow(this, null);
            }
        }

        private void buttonSearchInstitutionSearch_Click(object sender, EventArgs e)
        {
            this.Search(this, null);
        }

        private void buttonSearchInstitutionCancel_Click(object sender, EventArgs e)
        {
            this.Cancel(this, null);
        }             
                
        #endregion

        /// <summary>
        /// These four events are raised with this control as sender and null EventArgs; the host
        /// form must subscribe to give the buttons any effect.
        /// </summary>
        public event System.EventHandler Create;
        public event System.EventHandler AssociateOrShow;
        public event System.EventHandler Search;
        public event System.EventHandler Cancel;

        // allow [Return] key to do search function
        protected override bool ProcessDialogKey(System.Windows.Forms.Keys keyData)
        {
            // Return starts a search from anywhere except the result list, where the key is left
            // to the list view to activate the chosen row. The key is still passed to the base
            // class afterwards.
            if (keyData == Keys.Return && !this.cleverListViewSearchResult.Focused)
            {
                this.Search(this, null);
            }
            return base.ProcessDialogKey(keyData);
        }

        private void menuItem1_Click(object sender, System.EventArgs e)
        {
            // Prints the current result rows under the heading "Institutionssøgning".
            cleverListViewSearchResult.Print("", "Institutionssøgning", true, true);
        }

        public event System.EventHandler MailMerge;

        private void menuItemMailMerge_Click(object sender, System.EventArgs e)
        {
            // Raised only when a subscriber is attached; otherwise the menu item does nothing.
            if (MailMerge != null)
            {
                MailMerge(this, null);
            }
        }
    }


    public class HealthcarePersonFilter : PrireRel.Data.Filters.DataFilter
    {
        private int _healthcarePersonId = 0;
        public HealthcarePersonFilter(int healthcarePersonId)
        {
            _healthcarePersonId = healthcarePersonId;
        }

        #region DataFilter methods

        /// <summary>
        /// Leaves the criteria object unchanged, so selection rests entirely on IsIncluded.
        /// </summary>
        public override void SetCriteriaValues(ref PrireRel.Data.DataObject criteria)
        {
        }

        public override bool IsIncluded(PrireRel.Data.DataObject dataobj)
        {
            // The cast requires every object passed in to be an InstitutionObject; any other type
            // throws InvalidCastException.
            InstitutionObject inst = (InstitutionObject)dataobj;
            // The three nullable slots are checked in turn, and the first match returns true. For
            // example, with id 7 and slots (null, 7, 3), the empty first slot is skipped and the
            // second returns true. All empty gives false.
            if (inst.HealthcarePerson1.HasValue)
            {
                if (inst.HealthcarePerson1.Value == this._healthcarePersonId)
                {
                    return true;
                }
            }
            if (inst.HealthcarePerson2.HasValue)
            {
                if (inst.HealthcarePerson2.Value == this._healthcarePersonId)
                {
                    return true;
                }
            }
            if (inst.HealthcarePerson3.HasValue)
            {
                if (inst.HealthcarePerson3.Value == this._healthcarePersonId)
                {
                    return true;
                }
            }
            return false;

        }
        #endregion

    }

    public class InstitutionSearchViewFormat : PrireRel.Controls.ListViewFormat
    {
        Keyword institutionType = null;
        public InstitutionSearchViewFormat()
        {
            // The keyword list is fetched once per format instance and reused for every row that
            // Populate fills.
            institutionType = DataManagerFactory.keywordManager.GetKeyword("institutionType");
        }
        public override void Populate(CleverListViewItem CLVI)
        {
            InstitutionObject obj = (InstitutionObject)CLVI.Tag;
            // Appending an empty string turns InstitutionType into text, which is used as the key
            // for looking up the display text.
            string typeString = institutionType.GetItemText(obj.InstitutionType + "");

            // Text and the single added subitem fill the Navn and Type columns in that order.
            CLVI.Text = obj.Name;
            CLVI.SubItems.Add(typeString);
        }
    }


}
