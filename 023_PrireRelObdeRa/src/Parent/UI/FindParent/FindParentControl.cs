/*
 * A Windows Forms control that gathers search criteria for parents and shows the matches in a list
 * view with a context menu. The search button and the Enter key both go through
 * FireRequestPerformSearch, which runs the GUI validator and ValidateChildren before raising
 * RequestPerformSearch; the control never queries data itself, so a subscriber does the search and
 * fills the list. Each date text box is checked by one of two Validating handlers, which report
 * through errorProvider1, and the "to" handler also compares its date with the paired "from" box.
 * Printing the list and the journal happens here, while mail merge and digital post only raise
 * events.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.ObdeRa.Print;

namespace PrireRel.ObdeRa.Parent.UI.FindParent
{
    /// <summary>
    /// Summary description for FindParentControl.
    /// </summary>
    public class FindParentControl : UserControl
    {
        #region Designer vars, props

        /// <summary>
        /// The criteria controls are internal, so other classes in this assembly can read the
        /// entered criteria or fill the combo boxes and the result list directly.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.TextBox textBoxId;
        internal Controls.Button buttonCancel;
        internal Controls.Button buttonSearch;
        internal PrireRel.ObdeRa.Controls.ListView cleverListViewResult;
        internal Controls.Button buttonCreate;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxFirstName;
        internal PrireRel.ObdeRa.Controls.Panel panelLow;
        internal PrireRel.ObdeRa.Controls.Panel panelTopCriteria;
        private System.ComponentModel.IContainer components;
        internal System.Windows.Forms.Label label5;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxLastName;
        internal ContextMenu contextMenu1;
        private System.Windows.Forms.MenuItem menuItem1;
        private ColumnHeader columnHeader1;
        private ColumnHeader columnHeader2;
        private ColumnHeader columnHeader3;
        private ColumnHeader columnHeader4;
        private ColumnHeader columnHeader5;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxPhone;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxAddress;
        private Controls.Label labelPerson;
        private Controls.Label labelStatus;
        private Controls.Label labelAddress;
        private Controls.Label labelPhone;
        private Controls.Label label10;
        private Controls.Label label11;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxStatus;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxHealthcarePerson;
        internal Controls.Button ButtonNewSearch;
        internal MenuItem menuItemOpen;
        private MenuItem menuItemSeperator2;
        private MenuItem menuItem2;
        internal MenuItem menuItemCreateActivities;
        internal MenuItem menuItemCreate;
        internal Controls.GroupBox GroupBoxSearchCriterias;
        internal System.Windows.Forms.Panel PanelTop;
        private Controls.Label label1;
        internal PrireRel.ObdeRa.Controls.MaskedTextBox maskedTextBoxAgeIntervalFrom;
        internal PrireRel.ObdeRa.Controls.MaskedTextBox maskedTextBoxAgeIntervalTo;
        private System.Windows.Forms.ErrorProvider errorProvider1;
        internal Controls.Label LabelAgeIntervalFrom;
        internal Controls.Label LabelAgeIntervalTo;
        private PrireRel.Controls.GUIValidator guiValidatorFindParents;
        internal Controls.Label label2;
        internal Controls.MaskedTextBox maskedTextBoxDeliveryDateTo;
        internal Controls.MaskedTextBox maskedTextBoxDeliveryDateFrom;
        private Controls.Label label4;
        internal System.Windows.Forms.MenuItem menuItemMailMerge;
        internal System.Windows.Forms.MenuItem menuItemPrintJournal;
        private System.Windows.Forms.ColumnHeader columnHeaderPregnancyDueDate;
        private MenuItem menuItemSendDigitalPost;
        internal MenuItem menuItemCreateMultiActivities;
        internal MenuItem menuItemCreateConsents;
        internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxCareLevel;
        internal Controls.Label LabelCareLevel;
        internal Controls.Label label3;
        private ColumnHeader columnHeaderCareLevel;
        private ColumnHeader columnHeaderHealthcarePerson;
        internal MenuItem menuItemAssignHealthcarePerson;
        private Controls.Label labelLastName;

        /// <summary>
        /// The logger is named after the declaring type, found through reflection, so the name
        /// stays right if the class is renamed.
        /// </summary>
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        #endregion

        #region Constructor

        /// <summary>
        /// InitializeComponent builds the control tree and wires every handler below, so nothing in
        /// this class reacts to input before it runs.
        /// </summary>
        public FindParentControl()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Goes through the same validation path as pressing Enter, so a click cannot start a
        /// search with invalid dates.
        /// </summary>
        private void ButtonSearch_Click(object sender, System.EventArgs e)
        {
            FireRequestPerformSearch();
        }

        #endregion

        #region Override methods

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // components owns errorProvider1 and guiValidatorFindParents, so they are released
            // only on an explicit Dispose and not when called from a finalizer.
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
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FindParentControl));
            this.contextMenu1 = new System.Windows.Forms.ContextMenu();
            this.menuItemOpen = new System.Windows.Forms.MenuItem();
            this.menuItemCreate = new System.Windows.Forms.MenuItem();
            this.menuItem2 = new System.Windows.Forms.MenuItem();
            this.menuItemCreateActivities = new System.Windows.Forms.MenuItem();
            this.menuItemCreateMultiActivities = new System.Windows.Forms.MenuItem();
            this.menuItemCreateConsents = new System.Windows.Forms.MenuItem();
            this.menuItemSeperator2 = new System.Windows.Forms.MenuItem();
            this.menuItemPrintJournal = new System.Windows.Forms.MenuItem();
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.menuItemMailMerge = new System.Windows.Forms.MenuItem();
            this.menuItemSendDigitalPost = new System.Windows.Forms.MenuItem();
            this.label5 = new System.Windows.Forms.Label();
            this.PanelTop = new System.Windows.Forms.Panel();
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.guiValidatorFindParents = new PrireRel.Controls.GUIValidator(this.components);
            this.cleverListViewResult = new PrireRel.ObdeRa.Controls.ListView();
            this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader3 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader4 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader5 = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderPregnancyDueDate = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderCareLevel = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderHealthcarePerson = new System.Windows.Forms.ColumnHeader();
            this.panelLow = new PrireRel.ObdeRa.Controls.Panel();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.panelTopCriteria = new PrireRel.ObdeRa.Controls.Panel();
            this.GroupBoxSearchCriterias = new PrireRel.ObdeRa.Controls.GroupBox();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.ComboBoxCareLevel = new PrireRel.ObdeRa.Controls.ComboBox();
            this.LabelCareLevel = new PrireRel.ObdeRa.Controls.Label();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.maskedTextBoxDeliveryDateTo = new PrireRel.ObdeRa.Controls.MaskedTextBox();
            this.maskedTextBoxDeliveryDateFrom = new PrireRel.ObdeRa.Controls.MaskedTextBox();
            this.label4 = new PrireRel.ObdeRa.Controls.Label();
            this.LabelAgeIntervalTo = new PrireRel.ObdeRa.Controls.Label();
            this.LabelAgeIntervalFrom = new PrireRel.ObdeRa.Controls.Label();
            this.maskedTextBoxAgeIntervalTo = new PrireRel.ObdeRa.Controls.MaskedTextBox();
            this.maskedTextBoxAgeIntervalFrom = new PrireRel.ObdeRa.Controls.MaskedTextBox();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxFirstName = new PrireRel.ObdeRa.Controls.TextBox();
            this.comboBoxHealthcarePerson = new PrireRel.ObdeRa.Controls.ComboBox();
            this.textBoxPhone = new PrireRel.ObdeRa.Controls.TextBox();
            this.comboBoxStatus = new PrireRel.ObdeRa.Controls.ComboBox();
            this.textBoxAddress = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxLastName = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxId = new PrireRel.ObdeRa.Controls.TextBox();
            this.ButtonNewSearch = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCreate = new PrireRel.ObdeRa.Controls.Button();
            this.buttonSearch = new PrireRel.ObdeRa.Controls.Button();
            this.label10 = new PrireRel.ObdeRa.Controls.Label();
            this.label11 = new PrireRel.ObdeRa.Controls.Label();
            this.labelPerson = new PrireRel.ObdeRa.Controls.Label();
            this.labelPhone = new PrireRel.ObdeRa.Controls.Label();
            this.labelStatus = new PrireRel.ObdeRa.Controls.Label();
            this.labelAddress = new PrireRel.ObdeRa.Controls.Label();
            this.labelLastName = new PrireRel.ObdeRa.Controls.Label();
            this.menuItemAssignHealthcarePerson = new System.Windows.Forms.MenuItem();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.panelLow.SuspendLayout();
            this.panelTopCriteria.SuspendLayout();
            this.GroupBoxSearchCriterias.SuspendLayout();
            this.SuspendLayout();
            // 
            // contextMenu1
            // 
            this.contextMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemOpen,
            this.menuItemCreate,
            this.menuItem2,
            this.menuItemCreateActivities,
            this.menuItemCreateMultiActivities,
            this.menuItemCreateConsents,
            this.menuItemAssignHealthcarePerson,
            this.menuItemSeperator2,
            this.menuItemPrintJournal,
            this.menuItem1,
            this.menuItemMailMerge,
            this.menuItemSendDigitalPost});
            this.contextMenu1.Popup += new System.EventHandler(this.contextMenu1_Popup);
            // 
            // menuItemOpen
            // 
            this.menuItemOpen.DefaultItem = true;
            this.menuItemOpen.Index = 0;
            this.menuItemOpen.Text = "&Åbn";
            // 
            // menuItemCreate
            // 
            this.menuItemCreate.Index = 1;
            this.menuItemCreate.Text = "&Opret";
            // 
            // menuItem2
            // 
            this.menuItem2.Index = 2;
            this.menuItem2.Text = "-";
            // 
            // menuItemCreateActivities
            // 
            this.menuItemCreateActivities.Index = 3;
            this.menuItemCreateActivities.Text = "Opret &aktivitet(er)";
            // 
            // menuItemCreateMultiActivities
            // 
            this.menuItemCreateMultiActivities.Index = 4;
            this.menuItemCreateMultiActivities.Text = "Opret &multiaktivitet";
            // 
            // menuItemCreateConsents
            // 
            this.menuItemCreateConsents.Index = 5;
            this.menuItemCreateConsents.Text = "Opret multisamtykke";
            // 
            // menuItemSeperator2
            // 
            this.menuItemSeperator2.Index = 7;
            this.menuItemSeperator2.Text = "-";
            // 
            // menuItemPrintJournal
            // 
            this.menuItemPrintJournal.Index = 8;
            this.menuItemPrintJournal.Text = "Udskriv journal";
            this.menuItemPrintJournal.Click += new System.EventHandler(this.menuItemPrintJournal_Click);
            // 
            // menuItem1
            // 
            this.menuItem1.Index = 9;
            this.menuItem1.Text = "Print liste";
            this.menuItem1.Click += new System.EventHandler(this.menuItem1_Click);
            // 
            // menuItemMailMerge
            // 
            this.menuItemMailMerge.Index = 10;
            this.menuItemMailMerge.Text = "Brevflet";
            this.menuItemMailMerge.Click += new System.EventHandler(this.menuItemMailMerge_Click);
            // 
            // menuItemSendDigitalPost
            // 
            this.menuItemSendDigitalPost.Index = 11;
            this.menuItemSendDigitalPost.Text = "Flet til Digital Post";
            this.menuItemSendDigitalPost.Click += new System.EventHandler(this.menuItemSendDigitalPost_Click);
            // 
            // label5
            // 
            this.label5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(204)))), ((int)(((byte)(188)))));
            this.label5.Dock = System.Windows.Forms.DockStyle.Top;
            this.label5.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.label5.ForeColor = System.Drawing.Color.White;
            this.label5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label5.Location = new System.Drawing.Point(0, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(620, 16);
            this.label5.TabIndex = 0;
            this.label5.Text = "SØG - FORÆLDRE";
            // 
            // PanelTop
            // 
            this.PanelTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.PanelTop.Location = new System.Drawing.Point(0, 16);
            this.PanelTop.Name = "PanelTop";
            this.PanelTop.Size = new System.Drawing.Size(620, 8);
            this.PanelTop.TabIndex = 19;
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            // 
            // guiValidatorFindParents
            // 
            this.guiValidatorFindParents.CurrentState = true;
            this.guiValidatorFindParents.SetFocusOnError = false;
            // 
            // cleverListViewResult
            // 
            this.cleverListViewResult.AllowColumnReorder = true;
            this.cleverListViewResult.AllowColumnSort = true;
            this.cleverListViewResult.AllowColumnToggling = false;
            this.cleverListViewResult.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.cleverListViewResult.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.cleverListViewResult.CheckChangeOnDoubleClick = true;
            this.cleverListViewResult.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("cleverListViewResult.CheckedDataObjects")));
            this.cleverListViewResult.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeader1,
            this.columnHeader2,
            this.columnHeader3,
            this.columnHeader4,
            this.columnHeader5,
            this.columnHeaderPregnancyDueDate,
            this.columnHeaderCareLevel,
            this.columnHeaderHealthcarePerson});
            this.cleverListViewResult.ConfigName = "ParentSearchResultView";
            this.cleverListViewResult.ContextMenu = this.contextMenu1;
            this.cleverListViewResult.DataList = null;
            this.cleverListViewResult.DefaultSortedColumnIndex = 0;
            this.cleverListViewResult.Dock = System.Windows.Forms.DockStyle.Fill;
            this.cleverListViewResult.EnableSearch = false;
            this.cleverListViewResult.FitToPage = false;
            this.cleverListViewResult.Font = new System.Drawing.Font("Verdana", 7F);
            this.cleverListViewResult.ForeColor = System.Drawing.Color.Black;
            this.cleverListViewResult.FullRowSelect = true;
            this.cleverListViewResult.GridLines = true;
            this.cleverListViewResult.HideSelection = false;
            this.cleverListViewResult.ListViewFormat = null;
            this.cleverListViewResult.Location = new System.Drawing.Point(0, 206);
            this.cleverListViewResult.Name = "cleverListViewResult";
            this.cleverListViewResult.SelectedDataObject = null;
            this.cleverListViewResult.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("cleverListViewResult.SelectedDataObjects")));
            this.cleverListViewResult.Size = new System.Drawing.Size(620, 207);
            this.cleverListViewResult.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.cleverListViewResult.StatusMessageHandler = null;
            this.cleverListViewResult.TabIndex = 18;
            this.cleverListViewResult.Title = "";
            this.cleverListViewResult.UseColoredList = false;
            this.cleverListViewResult.UseCompatibleStateImageBehavior = false;
            this.cleverListViewResult.View = System.Windows.Forms.View.Details;
            // 
            // columnHeader1
            // 
            this.columnHeader1.Text = "CPR/ID nr.";
            this.columnHeader1.Width = 82;
            // 
            // columnHeader2
            // 
            this.columnHeader2.Text = "Fornavn";
            this.columnHeader2.Width = 98;
            // 
            // columnHeader3
            // 
            this.columnHeader3.Text = "Efternavn";
            this.columnHeader3.Width = 105;
            // 
            // columnHeader4
            // 
            this.columnHeader4.Text = "Adresse";
            this.columnHeader4.Width = 192;
            // 
            // columnHeader5
            // 
            this.columnHeader5.Text = "Telefon";
            this.columnHeader5.Width = 102;
            // 
            // columnHeaderPregnancyDueDate
            // 
            this.columnHeaderPregnancyDueDate.Text = "Terminsdato";
            this.columnHeaderPregnancyDueDate.Width = 80;
            // 
            // columnHeaderCareLevel
            // 
            this.columnHeaderCareLevel.Text = "Omsorgsniveau";
            this.columnHeaderCareLevel.Width = 80;
            // 
            // columnHeaderHealthcarePerson
            // 
            this.columnHeaderHealthcarePerson.Text = "Sundhedsplejerske";
            this.columnHeaderHealthcarePerson.Width = 128;
            // 
            // panelLow
            // 
            this.panelLow.Controls.Add(this.buttonCancel);
            this.panelLow.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelLow.Location = new System.Drawing.Point(0, 413);
            this.panelLow.Name = "panelLow";
            this.panelLow.Size = new System.Drawing.Size(620, 32);
            this.panelLow.TabIndex = 3;
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCancel.Location = new System.Drawing.Point(540, 6);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(72, 20);
            this.buttonCancel.TabIndex = 28;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = false;
            // 
            // panelTopCriteria
            // 
            this.panelTopCriteria.Controls.Add(this.GroupBoxSearchCriterias);
            this.panelTopCriteria.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTopCriteria.Location = new System.Drawing.Point(0, 24);
            this.panelTopCriteria.Name = "panelTopCriteria";
            this.panelTopCriteria.Size = new System.Drawing.Size(620, 182);
            this.panelTopCriteria.TabIndex = 1;
            // 
            // GroupBoxSearchCriterias
            // 
            this.GroupBoxSearchCriterias.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.GroupBoxSearchCriterias.Controls.Add(this.label3);
            this.GroupBoxSearchCriterias.Controls.Add(this.ComboBoxCareLevel);
            this.GroupBoxSearchCriterias.Controls.Add(this.LabelCareLevel);
            this.GroupBoxSearchCriterias.Controls.Add(this.label2);
            this.GroupBoxSearchCriterias.Controls.Add(this.maskedTextBoxDeliveryDateTo);
            this.GroupBoxSearchCriterias.Controls.Add(this.maskedTextBoxDeliveryDateFrom);
            this.GroupBoxSearchCriterias.Controls.Add(this.label4);
            this.GroupBoxSearchCriterias.Controls.Add(this.LabelAgeIntervalTo);
            this.GroupBoxSearchCriterias.Controls.Add(this.LabelAgeIntervalFrom);
            this.GroupBoxSearchCriterias.Controls.Add(this.maskedTextBoxAgeIntervalTo);
            this.GroupBoxSearchCriterias.Controls.Add(this.maskedTextBoxAgeIntervalFrom);
            this.GroupBoxSearchCriterias.Controls.Add(this.label1);
            this.GroupBoxSearchCriterias.Controls.Add(this.textBoxFirstName);
            this.GroupBoxSearchCriterias.Controls.Add(this.comboBoxHealthcarePerson);
            this.GroupBoxSearchCriterias.Controls.Add(this.textBoxPhone);
            this.GroupBoxSearchCriterias.Controls.Add(this.comboBoxStatus);
            this.GroupBoxSearchCriterias.Controls.Add(this.textBoxAddress);
            this.GroupBoxSearchCriterias.Controls.Add(this.textBoxLastName);
            this.GroupBoxSearchCriterias.Controls.Add(this.textBoxId);
            this.GroupBoxSearchCriterias.Controls.Add(this.ButtonNewSearch);
            this.GroupBoxSearchCriterias.Controls.Add(this.buttonCreate);
            this.GroupBoxSearchCriterias.Controls.Add(this.buttonSearch);
            this.GroupBoxSearchCriterias.Controls.Add(this.label10);
            this.GroupBoxSearchCriterias.Controls.Add(this.label11);
            this.GroupBoxSearchCriterias.Controls.Add(this.labelPerson);
            this.GroupBoxSearchCriterias.Controls.Add(this.labelPhone);
            this.GroupBoxSearchCriterias.Controls.Add(this.labelStatus);
            this.GroupBoxSearchCriterias.Controls.Add(this.labelAddress);
            this.GroupBoxSearchCriterias.Controls.Add(this.labelLastName);
            this.GroupBoxSearchCriterias.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GroupBoxSearchCriterias.Location = new System.Drawing.Point(0, 0);
            this.GroupBoxSearchCriterias.Name = "GroupBoxSearchCriterias";
            this.GroupBoxSearchCriterias.Size = new System.Drawing.Size(620, 182);
            this.GroupBoxSearchCriterias.TabIndex = 11;
            this.GroupBoxSearchCriterias.TabStop = false;
            this.GroupBoxSearchCriterias.Text = "Søgekriterie";
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 7F);
            this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label3.Location = new System.Drawing.Point(395, 78);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(24, 16);
            this.label3.TabIndex = 31;
            this.label3.Text = "Fra";
            this.label3.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // ComboBoxCareLevel
            // 
            this.ComboBoxCareLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxCareLevel.Font = new System.Drawing.Font("Verdana", 7F);
            this.ComboBoxCareLevel.ItemHeight = 12;
            this.ComboBoxCareLevel.Location = new System.Drawing.Point(400, 100);
            this.ComboBoxCareLevel.MaxDropDownItems = 25;
            this.ComboBoxCareLevel.Name = "ComboBoxCareLevel";
            this.ComboBoxCareLevel.Size = new System.Drawing.Size(59, 19);
            this.ComboBoxCareLevel.TabIndex = 16;
            // 
            // LabelCareLevel
            // 
            this.LabelCareLevel.BackColor = System.Drawing.Color.Transparent;
            this.LabelCareLevel.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelCareLevel.ForeColor = System.Drawing.Color.Black;
            this.LabelCareLevel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelCareLevel.Location = new System.Drawing.Point(312, 104);
            this.LabelCareLevel.Name = "LabelCareLevel";
            this.LabelCareLevel.Size = new System.Drawing.Size(82, 16);
            this.LabelCareLevel.TabIndex = 29;
            this.LabelCareLevel.Text = "Omsorgsniveau";
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 7F);
            this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label2.Location = new System.Drawing.Point(505, 78);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(24, 16);
            this.label2.TabIndex = 28;
            this.label2.Text = "Til";
            this.label2.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // maskedTextBoxDeliveryDateTo
            // 
            this.maskedTextBoxDeliveryDateTo.Font = new System.Drawing.Font("Verdana", 7F);
            this.maskedTextBoxDeliveryDateTo.ForeColor = System.Drawing.SystemColors.WindowText;
            this.maskedTextBoxDeliveryDateTo.Location = new System.Drawing.Point(535, 76);
            this.maskedTextBoxDeliveryDateTo.Mask = "00/00/0000";
            this.maskedTextBoxDeliveryDateTo.Name = "maskedTextBoxDeliveryDateTo";
            this.maskedTextBoxDeliveryDateTo.Size = new System.Drawing.Size(74, 19);
            this.maskedTextBoxDeliveryDateTo.TabIndex = 15;
            this.maskedTextBoxDeliveryDateTo.ValidatingType = typeof(System.DateTime);
            this.maskedTextBoxDeliveryDateTo.Validating += new System.ComponentModel.CancelEventHandler(this.simpleDateTimePickerAgeIntervalTo_Validating);
            // 
            // maskedTextBoxDeliveryDateFrom
            // 
            this.maskedTextBoxDeliveryDateFrom.Font = new System.Drawing.Font("Verdana", 7F);
            this.maskedTextBoxDeliveryDateFrom.ForeColor = System.Drawing.SystemColors.WindowText;
            this.maskedTextBoxDeliveryDateFrom.Location = new System.Drawing.Point(425, 76);
            this.maskedTextBoxDeliveryDateFrom.Mask = "00/00/0000";
            this.maskedTextBoxDeliveryDateFrom.Name = "maskedTextBoxDeliveryDateFrom";
            this.maskedTextBoxDeliveryDateFrom.Size = new System.Drawing.Size(77, 19);
            this.maskedTextBoxDeliveryDateFrom.TabIndex = 14;
            this.maskedTextBoxDeliveryDateFrom.ValidatingType = typeof(System.DateTime);
            this.maskedTextBoxDeliveryDateFrom.Validating += new System.ComponentModel.CancelEventHandler(this.simpleDateTimePickerAgeIntervalFrom_Validating);
            // 
            // label4
            // 
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Verdana", 7F);
            this.label4.Location = new System.Drawing.Point(312, 78);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(96, 16);
            this.label4.TabIndex = 26;
            this.label4.Text = "Terminsdato";
            // 
            // LabelAgeIntervalTo
            // 
            this.LabelAgeIntervalTo.BackColor = System.Drawing.Color.Transparent;
            this.LabelAgeIntervalTo.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelAgeIntervalTo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelAgeIntervalTo.Location = new System.Drawing.Point(196, 154);
            this.LabelAgeIntervalTo.Name = "LabelAgeIntervalTo";
            this.LabelAgeIntervalTo.Size = new System.Drawing.Size(24, 16);
            this.LabelAgeIntervalTo.TabIndex = 23;
            this.LabelAgeIntervalTo.Text = "Til";
            this.LabelAgeIntervalTo.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // LabelAgeIntervalFrom
            // 
            this.LabelAgeIntervalFrom.BackColor = System.Drawing.Color.Transparent;
            this.LabelAgeIntervalFrom.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelAgeIntervalFrom.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelAgeIntervalFrom.Location = new System.Drawing.Point(87, 154);
            this.LabelAgeIntervalFrom.Name = "LabelAgeIntervalFrom";
            this.LabelAgeIntervalFrom.Size = new System.Drawing.Size(24, 16);
            this.LabelAgeIntervalFrom.TabIndex = 22;
            this.LabelAgeIntervalFrom.Text = "Fra";
            this.LabelAgeIntervalFrom.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // maskedTextBoxAgeIntervalTo
            // 
            this.maskedTextBoxAgeIntervalTo.Font = new System.Drawing.Font("Verdana", 7F);
            this.maskedTextBoxAgeIntervalTo.ForeColor = System.Drawing.SystemColors.WindowText;
            this.maskedTextBoxAgeIntervalTo.Location = new System.Drawing.Point(226, 150);
            this.maskedTextBoxAgeIntervalTo.Mask = "00/00/0000";
            this.maskedTextBoxAgeIntervalTo.Name = "maskedTextBoxAgeIntervalTo";
            this.maskedTextBoxAgeIntervalTo.Size = new System.Drawing.Size(74, 19);
            this.maskedTextBoxAgeIntervalTo.TabIndex = 11;
            this.maskedTextBoxAgeIntervalTo.ValidatingType = typeof(System.DateTime);
            this.maskedTextBoxAgeIntervalTo.Validating += new System.ComponentModel.CancelEventHandler(this.simpleDateTimePickerAgeIntervalTo_Validating);
            // 
            // maskedTextBoxAgeIntervalFrom
            // 
            this.maskedTextBoxAgeIntervalFrom.Font = new System.Drawing.Font("Verdana", 7F);
            this.maskedTextBoxAgeIntervalFrom.ForeColor = System.Drawing.SystemColors.WindowText;
            this.maskedTextBoxAgeIntervalFrom.Location = new System.Drawing.Point(116, 150);
            this.maskedTextBoxAgeIntervalFrom.Mask = "00/00/0000";
            this.maskedTextBoxAgeIntervalFrom.Name = "maskedTextBoxAgeIntervalFrom";
            this.maskedTextBoxAgeIntervalFrom.Size = new System.Drawing.Size(77, 19);
            this.maskedTextBoxAgeIntervalFrom.TabIndex = 10;
            this.maskedTextBoxAgeIntervalFrom.ValidatingType = typeof(System.DateTime);
            this.maskedTextBoxAgeIntervalFrom.Validating += new System.ComponentModel.CancelEventHandler(this.simpleDateTimePickerAgeIntervalFrom_Validating);
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.Location = new System.Drawing.Point(7, 154);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(83, 23);
            this.label1.TabIndex = 21;
            this.label1.Text = "Født i periode";
            // 
            // textBoxFirstName
            // 
            this.textBoxFirstName.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxFirstName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxFirstName.Location = new System.Drawing.Point(90, 52);
            this.textBoxFirstName.Name = "textBoxFirstName";
            this.textBoxFirstName.Size = new System.Drawing.Size(152, 19);
            this.textBoxFirstName.TabIndex = 3;
            // 
            // comboBoxHealthcarePerson
            // 
            this.comboBoxHealthcarePerson.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxHealthcarePerson.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxHealthcarePerson.ItemHeight = 12;
            this.comboBoxHealthcarePerson.Location = new System.Drawing.Point(400, 52);
            this.comboBoxHealthcarePerson.MaxDropDownItems = 25;
            this.comboBoxHealthcarePerson.Name = "comboBoxHealthcarePerson";
            this.comboBoxHealthcarePerson.Size = new System.Drawing.Size(209, 19);
            this.comboBoxHealthcarePerson.TabIndex = 13;
            // 
            // textBoxPhone
            // 
            this.textBoxPhone.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxPhone.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxPhone.Location = new System.Drawing.Point(90, 100);
            this.textBoxPhone.Name = "textBoxPhone";
            this.textBoxPhone.Size = new System.Drawing.Size(152, 19);
            this.textBoxPhone.TabIndex = 7;
            // 
            // comboBoxStatus
            // 
            this.comboBoxStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxStatus.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxStatus.ItemHeight = 12;
            this.comboBoxStatus.Location = new System.Drawing.Point(400, 28);
            this.comboBoxStatus.MaxDropDownItems = 25;
            this.comboBoxStatus.Name = "comboBoxStatus";
            this.comboBoxStatus.Size = new System.Drawing.Size(209, 19);
            this.comboBoxStatus.TabIndex = 12;
            // 
            // textBoxAddress
            // 
            this.textBoxAddress.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxAddress.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxAddress.Location = new System.Drawing.Point(90, 124);
            this.textBoxAddress.Name = "textBoxAddress";
            this.textBoxAddress.Size = new System.Drawing.Size(210, 19);
            this.textBoxAddress.TabIndex = 9;
            // 
            // textBoxLastName
            // 
            this.textBoxLastName.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxLastName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxLastName.Location = new System.Drawing.Point(90, 76);
            this.textBoxLastName.Name = "textBoxLastName";
            this.textBoxLastName.Size = new System.Drawing.Size(152, 19);
            this.textBoxLastName.TabIndex = 5;
            // 
            // textBoxId
            // 
            this.textBoxId.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxId.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxId.Location = new System.Drawing.Point(90, 28);
            this.textBoxId.Name = "textBoxId";
            this.textBoxId.Size = new System.Drawing.Size(88, 19);
            this.textBoxId.TabIndex = 1;
            // 
            // ButtonNewSearch
            // 
            this.ButtonNewSearch.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.ButtonNewSearch.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.ButtonNewSearch.DialogResult = System.Windows.Forms.DialogResult.None;
            this.ButtonNewSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.ButtonNewSearch.Location = new System.Drawing.Point(525, 150);
            this.ButtonNewSearch.Name = "ButtonNewSearch";
            this.ButtonNewSearch.Size = new System.Drawing.Size(84, 20);
            this.ButtonNewSearch.TabIndex = 117;
            this.ButtonNewSearch.Text = "&Ny søgning";
            this.ButtonNewSearch.UseVisualStyleBackColor = false;
            this.ButtonNewSearch.Click += new System.EventHandler(this.ButtonNewSearch_Click);
            // 
            // buttonCreate
            // 
            this.buttonCreate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCreate.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCreate.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCreate.Location = new System.Drawing.Point(525, 124);
            this.buttonCreate.Name = "buttonCreate";
            this.buttonCreate.Size = new System.Drawing.Size(84, 20);
            this.buttonCreate.TabIndex = 120;
            this.buttonCreate.Text = "&Opret";
            this.buttonCreate.UseVisualStyleBackColor = false;
            // 
            // buttonSearch
            // 
            this.buttonSearch.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonSearch.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonSearch.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSearch.Location = new System.Drawing.Point(435, 150);
            this.buttonSearch.Name = "buttonSearch";
            this.buttonSearch.Size = new System.Drawing.Size(84, 20);
            this.buttonSearch.TabIndex = 116;
            this.buttonSearch.Text = "&Søg";
            this.buttonSearch.UseVisualStyleBackColor = false;
            this.buttonSearch.Click += new System.EventHandler(this.ButtonSearch_Click);
            // 
            // label10
            // 
            this.label10.BackColor = System.Drawing.Color.Transparent;
            this.label10.Font = new System.Drawing.Font("Verdana", 7F);
            this.label10.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label10.Location = new System.Drawing.Point(7, 30);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(88, 16);
            this.label10.TabIndex = 0;
            this.label10.Text = "CPR/ID";
            // 
            // label11
            // 
            this.label11.BackColor = System.Drawing.Color.Transparent;
            this.label11.Font = new System.Drawing.Font("Verdana", 7F);
            this.label11.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label11.Location = new System.Drawing.Point(7, 54);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(88, 16);
            this.label11.TabIndex = 2;
            this.label11.Text = "Fornavn";
            // 
            // labelPerson
            // 
            this.labelPerson.BackColor = System.Drawing.Color.Transparent;
            this.labelPerson.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPerson.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPerson.Location = new System.Drawing.Point(312, 54);
            this.labelPerson.Name = "labelPerson";
            this.labelPerson.Size = new System.Drawing.Size(65, 16);
            this.labelPerson.TabIndex = 11;
            this.labelPerson.Text = "Fagperson";
            // 
            // labelPhone
            // 
            this.labelPhone.BackColor = System.Drawing.Color.Transparent;
            this.labelPhone.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPhone.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPhone.Location = new System.Drawing.Point(7, 104);
            this.labelPhone.Name = "labelPhone";
            this.labelPhone.Size = new System.Drawing.Size(88, 16);
            this.labelPhone.TabIndex = 6;
            this.labelPhone.Text = "Telefon";
            // 
            // labelStatus
            // 
            this.labelStatus.BackColor = System.Drawing.Color.Transparent;
            this.labelStatus.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelStatus.Location = new System.Drawing.Point(312, 30);
            this.labelStatus.Name = "labelStatus";
            this.labelStatus.Size = new System.Drawing.Size(65, 16);
            this.labelStatus.TabIndex = 10;
            this.labelStatus.Text = "Status";
            // 
            // labelAddress
            // 
            this.labelAddress.BackColor = System.Drawing.Color.Transparent;
            this.labelAddress.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAddress.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAddress.Location = new System.Drawing.Point(7, 128);
            this.labelAddress.Name = "labelAddress";
            this.labelAddress.Size = new System.Drawing.Size(65, 16);
            this.labelAddress.TabIndex = 8;
            this.labelAddress.Text = "Adresse";
            // 
            // labelLastName
            // 
            this.labelLastName.BackColor = System.Drawing.Color.Transparent;
            this.labelLastName.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelLastName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelLastName.Location = new System.Drawing.Point(7, 78);
            this.labelLastName.Name = "labelLastName";
            this.labelLastName.Size = new System.Drawing.Size(88, 16);
            this.labelLastName.TabIndex = 4;
            this.labelLastName.Text = "Efternavn";
            // 
            // menuItemAssignHealthcarePerson
            // 
            this.menuItemAssignHealthcarePerson.Index = 6;
            this.menuItemAssignHealthcarePerson.Text = "Angiv su&ndhedsplejerske";
            // 
            // FindParentControl
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.cleverListViewResult);
            this.Controls.Add(this.panelLow);
            this.Controls.Add(this.panelTopCriteria);
            this.Controls.Add(this.PanelTop);
            this.Controls.Add(this.label5);
            this.Name = "FindParentControl";
            this.Size = new System.Drawing.Size(620, 445);
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.panelLow.ResumeLayout(false);
            this.panelTopCriteria.ResumeLayout(false);
            this.GroupBoxSearchCriterias.ResumeLayout(false);
            this.GroupBoxSearchCriterias.PerformLayout();
            this.ResumeLayout(false);

        }
        #endregion

        #region Process Dialog Key
        /// <summary>
        /// Enter starts a search only when the result list does not have focus, so Enter inside the
        /// list is left to its own handling. The key is still passed to the base class in both
        /// cases, so default dialog handling runs after the search request.
        /// </summary>
        protected override bool ProcessDialogKey(Keys keyData)
        {
            //special handling in FindParent for the following keystroke combos;
            // Search on Enter
            if (keyData == Keys.Return && !cleverListViewResult.Focused) { FireRequestPerformSearch(); }
            // allow all other key combos to be processed normally
            return base.ProcessDialogKey(keyData);
        }


        #endregion

        #endregion
        #region Menu Item Handlers

        /// <summary>
        /// Prints the whole result list under the title "Relationssøgning"; the two flags are
        /// passed through to the list view's own Print.
        /// </summary>
        private void menuItem1_Click(object sender, System.EventArgs e)
        {
            cleverListViewResult.Print("", "Relationssøgning", true, true);
        }

        /// <summary>
        /// Raised with null EventArgs, so handlers must not read e.
        /// </summary>
        public event EventHandler MailMerge;
        private void menuItemMailMerge_Click(object sender, EventArgs e)
        {
            // With no subscriber, choosing the menu item does nothing.
            if (MailMerge != null)
                MailMerge(this, null);
        }

        #endregion

        #region Events


        #region Search Control Events

        /// <summary>
        /// The search control requests to perform search
        /// </summary>
        public event EventHandler RequestPerformSearch;
        #endregion

        #region Button Clicked Event

        /// <summary>
        /// Puts every criterion back to its initial state and empties the results. Setting
        /// SelectedIndex to 0 requires each combo box to hold at least one item, or an
        /// ArgumentOutOfRangeException is thrown. Focus then returns to the ID box.
        /// </summary>
        private void ButtonNewSearch_Click(object sender, System.EventArgs e)
        {
            textBoxAddress.Text = "";
            textBoxFirstName.Text = "";
            textBoxId.Text = "";
            textBoxPhone.Text = "";
            textBoxLastName.Text = "";
            maskedTextBoxAgeIntervalFrom.Text = "";
            maskedTextBoxAgeIntervalTo.Text = "";
            maskedTextBoxDeliveryDateFrom.Text = "";
            maskedTextBoxDeliveryDateTo.Text = "";
            comboBoxHealthcarePerson.SelectedIndex = 0;
            comboBoxStatus.SelectedIndex = 0;
            ComboBoxCareLevel.SelectedIndex = 0;
            cleverListViewResult.Items.Clear();
            textBoxId.Select();
        }

        /// <summary>
        /// Open and create-activities need a selected row, so they are enabled again on every
        /// popup. The other items stay enabled even with no selection.
        /// </summary>
        private void contextMenu1_Popup(object sender, System.EventArgs e)
        {
            menuItemOpen.Enabled = cleverListViewResult.SelectedItems.Count > 0;
            menuItemCreateActivities.Enabled = cleverListViewResult.SelectedItems.Count > 0;
        }

        #endregion

        /// <summary>
        /// Used by both "from" date boxes. With prompts and literals excluded, an untouched box
        /// reads as an empty string, so an empty field passes. With them included, "00/00/0000" is
        /// parsed as a DateTime. If ValidateText returns null, Cancel keeps focus in the box and
        /// the error text is shown.
        /// </summary>
        private void simpleDateTimePickerAgeIntervalFrom_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            MaskedTextBox maskedTextBox = (MaskedTextBox)sender;
            maskedTextBox.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals;
            string text = maskedTextBox.Text.Trim();
            maskedTextBox.TextMaskFormat = MaskFormat.IncludePromptAndLiterals;
            if (!text.Equals(""))
            {
                maskedTextBox.TextMaskFormat = MaskFormat.IncludePromptAndLiterals;
                e.Cancel = null == maskedTextBox.ValidateText();
            }

            if (e.Cancel)
            {
                errorProvider1.SetError(sender as Control, "Datoen skal skrives i formatet dd-MM-yyyy.");

            }
            else
                errorProvider1.SetError(sender as Control, "");
        }

        /// <summary>
        /// Used by both "to" date boxes. A "to" box holding a date that cannot be parsed fails
        /// validation. So does one that is earlier than its paired "from" date. Any other case
        /// clears the error.
        /// </summary>
        private void simpleDateTimePickerAgeIntervalTo_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            MaskedTextBox maskedTextBoxThis = (MaskedTextBox)sender;
            maskedTextBoxThis.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals;
            var error = "";
            if (!maskedTextBoxThis.Text.Trim().Equals(""))
            {
                maskedTextBoxThis.TextMaskFormat = MaskFormat.IncludePromptAndLiterals;
                var value = maskedTextBoxThis.ValidateText();
                e.Cancel = null == value;

                if (e.Cancel)
                {
                    error = "Datoen skal skrives i formatet dd-MM-yyyy.";
                }
                else
                {
                    // The pairing is found by reference: the age "to" box pairs with the age
                    // "from" box, and the delivery "to" box with the delivery "from" box.
                    MaskedTextBox maskedTextBoxOtherThis = null;
                    if (sender.Equals(maskedTextBoxAgeIntervalTo))
                        maskedTextBoxOtherThis = maskedTextBoxAgeIntervalFrom;
                    if (sender.Equals(maskedTextBoxDeliveryDateTo))
                        maskedTextBoxOtherThis = maskedTextBoxDeliveryDateFrom;


                    // The comparison runs only when the paired "from" box has text and parses.
                    // Otherwise the "to" date is accepted on its own.
                    if (maskedTextBoxOtherThis != null &&
                        !maskedTextBoxOtherThis.Text.Trim().Equals(""))
                    {
                        DateTime thisDateTime = (DateTime)value;
                        value = maskedTextBoxOtherThis.ValidateText();
                        if (value != null)
                        {
                            //i.e. compare to value of "from" field.
                            DateTime otherDateTime = (DateTime)value;
                            // If the "to" date is one day earlier than the "from" date, CompareTo
                            // returns a negative value and validation fails. Equal dates pass.
                            if (thisDateTime.CompareTo(otherDateTime) < 0)
                            {
                                error = "Fra-dato må ikke være senere end til-dato.";
                                e.Cancel = true;
                            }
                        }
                    }
                }
            }

            if (e.Cancel)
            {
                errorProvider1.SetError(sender as Control, error);

            }
            else
                errorProvider1.SetError(sender as Control, "");
        }

        /// <summary>
        /// Both checks must pass. ValidateChildren raises Validating on every child again, so the
        /// "from"/"to" comparison is rechecked at search time even if only the "from" box was
        /// edited afterwards.
        /// </summary>
        private bool IsSearchOptionsValid
        {
            get
            {
                // Validation with guiValidator
                if (guiValidatorFindParents.IsValid(true) == false)
                    return false;

                if (this.ValidateChildren() == false)
                    return false;

                return true;
            }
        }

        /// <summary>
        /// RequestPerformSearch is invoked without a null check, so a subscriber has to be attached
        /// before a search can be triggered. Both arguments are null.
        /// </summary>
        private void FireRequestPerformSearch()
        {
            // Validate
            if (IsSearchOptionsValid)
            {
                // Fire event
                RequestPerformSearch(null, null);
            }
        }


        /// <summary>
        /// Only the selected rows whose data object is a ParentObject are passed on to
        /// PrintHelper.PrintJournal.
        /// </summary>
        private void menuItemPrintJournal_Click(object sender, EventArgs e)
        {
            var selectedParentsData = cleverListViewResult.SelectedObjectsOfType<PrireRel.ObdeRa.Parent.DL.ParentObject>();
            PrintHelper.PrintJournal(selectedParentsData);
        }

        /// <summary>
        /// Follows the same pattern as MailMerge: it passes null EventArgs and does nothing without
        /// a subscriber.
        /// </summary>
        public event EventHandler SendDigitalPost;
        private void menuItemSendDigitalPost_Click(object sender, EventArgs e)
        {
            if (SendDigitalPost != null)
                SendDigitalPost(this, null);
        }


        #endregion

    }
}
