/*
 * A search panel for child records: the user enters criteria, and the control raises events that a
 * host handles to run the search, fill CleverListViewResult and carry out export, mail merge or
 * digital-post actions. A search is requested from the Search button, or from Enter when the
 * result list does not have focus, and only after guiValidatorFindChild and ValidateChildren both
 * pass. Three trios of checkboxes (sex, active/passive, archived) act as radio groups through
 * SimulateRadioButtonLogic; each handler detaches itself while it updates its trio. The two masked
 * birth-date boxes check their format and their order on Validating and report problems through
 * errorProvider1. The constructor must call InitializeComponent before init, because init hooks
 * events on controls that InitializeComponent creates.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Print;

namespace PrireRel.ObdeRa.Child.UI.FindChild
{
	/// <summary>
	/// Summary description for ctrlFindChild.
	/// </summary>
	public class ctrlFindChild : System.Windows.Forms.UserControl
	{
		#region GUI
		private System.Windows.Forms.Label label1;
		internal System.Windows.Forms.Panel PanelTop;
		internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxSearchCriterias;
		internal PrireRel.ObdeRa.Controls.Label Label5;
		internal PrireRel.ObdeRa.Controls.Label Label4;
		internal PrireRel.ObdeRa.Controls.Label Label3;
		internal PrireRel.ObdeRa.Controls.Label Label2;
		internal PrireRel.ObdeRa.Controls.Button ButtonNewSearch;
		internal PrireRel.ObdeRa.Controls.Button ButtonSearch;
		internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxStatus;
		internal PrireRel.ObdeRa.Controls.TextBox TextBoxChildSurname;
		internal PrireRel.ObdeRa.Controls.TextBox TextBoxChildFirstname;
		internal PrireRel.ObdeRa.Controls.TextBox TextBoxChildCPR;
		internal PrireRel.ObdeRa.Controls.TabControl TabControlSearch;
		internal System.Windows.Forms.TabPage TabPageAdvancedCriteria;
		internal PrireRel.ObdeRa.Controls.Panel Panel1;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxDistrict;
		internal PrireRel.ObdeRa.Controls.Label Label12;
		internal PrireRel.ObdeRa.Controls.Label Label11;
		internal System.Windows.Forms.TabPage TabPageBelongsTo;
		internal System.Windows.Forms.TabPage TabPageAddress;
		internal System.Windows.Forms.TabPage TabPageFooPerson;
		internal System.Windows.Forms.TabPage TabPageActivity;
		internal PrireRel.ObdeRa.Controls.Panel PanelResult;
		internal PrireRel.ObdeRa.Controls.ListView CleverListViewResult;
		internal PrireRel.ObdeRa.Controls.Label LabelAgeIntervalFrom;
		internal PrireRel.ObdeRa.Controls.Label LabelAgeIntervalTo;
		internal System.Windows.Forms.Label label15;
		private PrireRel.ObdeRa.Controls.Panel panel2;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxNoActivityAfterDate;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxActivityType;
		private PrireRel.ObdeRa.Controls.Label labelFindChildrenWOActType;
		private PrireRel.ObdeRa.Controls.Label labelAddress;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxAddress;
		private PrireRel.ObdeRa.Controls.Label labelHealthCarePerson;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxHealthCarePerson;
		private PrireRel.ObdeRa.Controls.GroupBoxPanel groupBoxActivities;
		private PrireRel.ObdeRa.Controls.GroupBoxPanel groupBoxAddress;
		private PrireRel.ObdeRa.Controls.GroupBoxPanel groupBoxBelongsTo;
		private PrireRel.ObdeRa.Controls.GroupBoxPanel groupBoxPerson;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxSchools;
		private PrireRel.ObdeRa.Controls.Label labelSchool;
		internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerActivitiesAfterDate;
		private PrireRel.ObdeRa.Controls.Label labelInstitution;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxInstitutions;
		internal PrireRel.ObdeRa.Controls.Label labelLocalArea;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxLocalArea;
		private PrireRel.ObdeRa.Controls.Label label6;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxZipCode;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxNoGroup;
		private System.Windows.Forms.ColumnHeader columnHeader1;
		private System.Windows.Forms.ColumnHeader columnHeader2;
		private System.Windows.Forms.ColumnHeader columnHeader3;
		private System.Windows.Forms.ColumnHeader columnHeader4;
		private System.Windows.Forms.ColumnHeader columnHeaderPhone;
		private System.Windows.Forms.ColumnHeader columnHeaderPerson;
		internal PrireRel.ObdeRa.Controls.MaskedTextBox maskedTextBoxAgeIntervalFrom;
		internal PrireRel.ObdeRa.Controls.MaskedTextBox maskedTextBoxAgeIntervalTo;
		internal System.Windows.Forms.ContextMenu contextMenu1;
		internal System.Windows.Forms.MenuItem menuItemPrintFullList;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxClassLevel;
		private PrireRel.ObdeRa.Controls.Label labelClassLevel;
		private PrireRel.ObdeRa.Controls.Label labelClassBranch;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxClassBranch;
		/// <summary>
		/// Marks textBoxClassLevel as number-only and is the first check in IsSearchOptionsValid.
		/// </summary>
		private PrireRel.Controls.GUIValidator guiValidatorFindChild;
		internal MenuItem menuItemCreateStatistics;
		internal System.Windows.Forms.MenuItem menuItemPrintJournal;
		internal MenuItem menuItemMailMerge;
		/// <summary>
		/// The sex, active/passive and archived filters form trios, each with an "Alle" box;
		/// SimulateRadioButtonLogic keeps exactly one box per trio checked.
		/// </summary>
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxFilterPassive;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxFilterArchived;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxFilterNotArchived;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxFilterActive;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxFilterBoys;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxFilterGirls;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxBothSexes;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxBothActivePassive;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxBothArchivedNotArchived;
		internal System.Windows.Forms.MenuItem menuItem1;
		internal System.Windows.Forms.MenuItem menuItemCreateActivities;
		internal System.Windows.Forms.MenuItem menuItemSeperator2;
		internal System.Windows.Forms.MenuItem menuItemOpen;
		internal System.Windows.Forms.MenuItem menuItemExport;
		internal System.Windows.Forms.MenuItem menuItemCreateMultiActivities;
		/// <summary>
		/// Shows the date-format and date-order messages next to the two masked date boxes.
		/// </summary>
		private System.Windows.Forms.ErrorProvider errorProvider1;
		internal PrireRel.ObdeRa.Controls.Button buttonCreate;
		internal PrireRel.ObdeRa.Controls.Button buttonCancel;
		internal PrireRel.ObdeRa.Controls.Panel panelLow;
		internal System.Windows.Forms.MenuItem menuItemCreate;
		private System.Windows.Forms.ColumnHeader columnHeaderLocalarea;
		private System.Windows.Forms.ColumnHeader columnHeaderDistrict;
		private System.Windows.Forms.ColumnHeader columnHeaderFamilyCategory;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxCalledName;
		internal PrireRel.ObdeRa.Controls.Label label7;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxFamilyCategory;
		internal PrireRel.ObdeRa.Controls.Label label8;
		private Controls.Label label9;
		internal Controls.ComboBox comboBoxActivityStatus;
		private System.Windows.Forms.ColumnHeader columnHeaderZip;
		private System.Windows.Forms.ColumnHeader columnHeaderLatestActivity;
		internal MenuItem menuItemSendDigital;
		internal MenuItem menuItemCreateConsents;
		internal Controls.TextBox textBoxPhone;
		private Controls.Label label10;
		internal System.Windows.Forms.MenuItem menuItemAssignHealthcarePerson;

		#endregion GUI

		private System.ComponentModel.IContainer components;

		/// <summary>
		/// Raised when the statistics menu item is clicked, through menuItemSeperator2_Click.
		/// </summary>
		public event EventHandler ExportToStatistics;

		/// <summary>
		/// The host performs the actual search; this control raises the event only when
		/// IsSearchOptionsValid is true.
		/// </summary>
		public event EventHandler RequestPerformSearch;

		/// <summary>
		/// Forwards comboBoxLocalArea selection changes, with the combo box as sender.
		/// </summary>
		internal event EventHandler LocalAreaChanged;

		public ctrlFindChild()
		{
			InitializeComponent();
			init();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// The components container owns the validator and the error provider created in
			// InitializeComponent.
			if (disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		#region Designer generated stuff

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlFindChild));
			this.label1 = new System.Windows.Forms.Label();
			this.PanelTop = new System.Windows.Forms.Panel();
			this.contextMenu1 = new System.Windows.Forms.ContextMenu();
			this.menuItemOpen = new System.Windows.Forms.MenuItem();
			this.menuItemCreate = new System.Windows.Forms.MenuItem();
			this.menuItemSeperator2 = new System.Windows.Forms.MenuItem();
			this.menuItemCreateActivities = new System.Windows.Forms.MenuItem();
			this.menuItemCreateMultiActivities = new System.Windows.Forms.MenuItem();
			this.menuItemCreateConsents = new System.Windows.Forms.MenuItem();
			this.menuItemCreateStatistics = new System.Windows.Forms.MenuItem();
			this.menuItemExport = new System.Windows.Forms.MenuItem();
			this.menuItem1 = new System.Windows.Forms.MenuItem();
			this.menuItemPrintJournal = new System.Windows.Forms.MenuItem();
			this.menuItemPrintFullList = new System.Windows.Forms.MenuItem();
			this.menuItemMailMerge = new System.Windows.Forms.MenuItem();
			this.menuItemSendDigital = new System.Windows.Forms.MenuItem();
			this.guiValidatorFindChild = new PrireRel.Controls.GUIValidator(this.components);
			this.textBoxClassLevel = new PrireRel.ObdeRa.Controls.TextBox();
			this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
			this.PanelResult = new PrireRel.ObdeRa.Controls.Panel();
			this.panel2 = new PrireRel.ObdeRa.Controls.Panel();
			this.CleverListViewResult = new PrireRel.ObdeRa.Controls.ListView();
			this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader3 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader4 = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderPhone = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderPerson = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderLocalarea = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderDistrict = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderFamilyCategory = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderZip = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderLatestActivity = new System.Windows.Forms.ColumnHeader();
			this.panelLow = new PrireRel.ObdeRa.Controls.Panel();
			this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
			this.label15 = new System.Windows.Forms.Label();
			this.TabControlSearch = new PrireRel.ObdeRa.Controls.TabControl();
			this.TabPageAdvancedCriteria = new System.Windows.Forms.TabPage();
			this.Panel1 = new PrireRel.ObdeRa.Controls.Panel();
			this.maskedTextBoxAgeIntervalTo = new PrireRel.ObdeRa.Controls.MaskedTextBox();
			this.maskedTextBoxAgeIntervalFrom = new PrireRel.ObdeRa.Controls.MaskedTextBox();
			this.checkBoxNoGroup = new PrireRel.ObdeRa.Controls.CheckBox();
			this.comboBoxLocalArea = new PrireRel.ObdeRa.Controls.ComboBox();
			this.labelLocalArea = new PrireRel.ObdeRa.Controls.Label();
			this.LabelAgeIntervalFrom = new PrireRel.ObdeRa.Controls.Label();
			this.LabelAgeIntervalTo = new PrireRel.ObdeRa.Controls.Label();
			this.comboBoxDistrict = new PrireRel.ObdeRa.Controls.ComboBox();
			this.Label12 = new PrireRel.ObdeRa.Controls.Label();
			this.Label11 = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxBothSexes = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxFilterGirls = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxFilterBoys = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxFilterActive = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxBothActivePassive = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxFilterPassive = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxBothArchivedNotArchived = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxFilterNotArchived = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxFilterArchived = new PrireRel.ObdeRa.Controls.CheckBox();
			this.TabPageBelongsTo = new System.Windows.Forms.TabPage();
			this.groupBoxBelongsTo = new PrireRel.ObdeRa.Controls.GroupBoxPanel();
			this.comboBoxInstitutions = new PrireRel.ObdeRa.Controls.ComboBox();
			this.labelInstitution = new PrireRel.ObdeRa.Controls.Label();
			this.labelSchool = new PrireRel.ObdeRa.Controls.Label();
			this.comboBoxSchools = new PrireRel.ObdeRa.Controls.ComboBox();
			this.labelClassLevel = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxClassBranch = new PrireRel.ObdeRa.Controls.TextBox();
			this.labelClassBranch = new PrireRel.ObdeRa.Controls.Label();
			this.TabPageAddress = new System.Windows.Forms.TabPage();
			this.groupBoxAddress = new PrireRel.ObdeRa.Controls.GroupBoxPanel();
			this.textBoxPhone = new PrireRel.ObdeRa.Controls.TextBox();
			this.label10 = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxZipCode = new PrireRel.ObdeRa.Controls.TextBox();
			this.label6 = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxAddress = new PrireRel.ObdeRa.Controls.TextBox();
			this.labelAddress = new PrireRel.ObdeRa.Controls.Label();
			this.TabPageFooPerson = new System.Windows.Forms.TabPage();
			this.groupBoxPerson = new PrireRel.ObdeRa.Controls.GroupBoxPanel();
			this.labelHealthCarePerson = new PrireRel.ObdeRa.Controls.Label();
			this.comboBoxHealthCarePerson = new PrireRel.ObdeRa.Controls.ComboBox();
			this.TabPageActivity = new System.Windows.Forms.TabPage();
			this.groupBoxActivities = new PrireRel.ObdeRa.Controls.GroupBoxPanel();
			this.comboBoxActivityStatus = new PrireRel.ObdeRa.Controls.ComboBox();
			this.label9 = new PrireRel.ObdeRa.Controls.Label();
			this.labelFindChildrenWOActType = new PrireRel.ObdeRa.Controls.Label();
			this.comboBoxActivityType = new PrireRel.ObdeRa.Controls.ComboBox();
			this.dateTimePickerActivitiesAfterDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
			this.checkBoxNoActivityAfterDate = new PrireRel.ObdeRa.Controls.CheckBox();
			this.GroupBoxSearchCriterias = new PrireRel.ObdeRa.Controls.GroupBox();
			this.comboBoxFamilyCategory = new PrireRel.ObdeRa.Controls.ComboBox();
			this.label8 = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxCalledName = new PrireRel.ObdeRa.Controls.TextBox();
			this.label7 = new PrireRel.ObdeRa.Controls.Label();
			this.ButtonNewSearch = new PrireRel.ObdeRa.Controls.Button();
			this.buttonCreate = new PrireRel.ObdeRa.Controls.Button();
			this.ButtonSearch = new PrireRel.ObdeRa.Controls.Button();
			this.ComboBoxStatus = new PrireRel.ObdeRa.Controls.ComboBox();
			this.Label5 = new PrireRel.ObdeRa.Controls.Label();
			this.TextBoxChildSurname = new PrireRel.ObdeRa.Controls.TextBox();
			this.TextBoxChildFirstname = new PrireRel.ObdeRa.Controls.TextBox();
			this.TextBoxChildCPR = new PrireRel.ObdeRa.Controls.TextBox();
			this.Label4 = new PrireRel.ObdeRa.Controls.Label();
			this.Label3 = new PrireRel.ObdeRa.Controls.Label();
			this.Label2 = new PrireRel.ObdeRa.Controls.Label();
			this.menuItemAssignHealthcarePerson = new System.Windows.Forms.MenuItem();
			((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
			this.PanelResult.SuspendLayout();
			this.panel2.SuspendLayout();
			this.panelLow.SuspendLayout();
			this.TabControlSearch.SuspendLayout();
			this.TabPageAdvancedCriteria.SuspendLayout();
			this.Panel1.SuspendLayout();
			this.TabPageBelongsTo.SuspendLayout();
			this.groupBoxBelongsTo.SuspendLayout();
			this.TabPageAddress.SuspendLayout();
			this.groupBoxAddress.SuspendLayout();
			this.TabPageFooPerson.SuspendLayout();
			this.groupBoxPerson.SuspendLayout();
			this.TabPageActivity.SuspendLayout();
			this.groupBoxActivities.SuspendLayout();
			this.GroupBoxSearchCriterias.SuspendLayout();
			this.SuspendLayout();
			// 
			// label1
			// 
			this.label1.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(115)), ((System.Byte)(204)), ((System.Byte)(188)));
			this.label1.Dock = System.Windows.Forms.DockStyle.Top;
			this.label1.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
			this.label1.ForeColor = System.Drawing.Color.White;
			this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label1.Location = new System.Drawing.Point(0, 0);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(840, 16);
			this.label1.TabIndex = 0;
			this.label1.Text = "SØG - BØRN";
			// 
			// PanelTop
			// 
			this.PanelTop.Dock = System.Windows.Forms.DockStyle.Top;
			this.PanelTop.Location = new System.Drawing.Point(0, 16);
			this.PanelTop.Name = "PanelTop";
			this.PanelTop.Size = new System.Drawing.Size(840, 8);
			this.PanelTop.TabIndex = 1;
			// 
			// contextMenu1
			// 
			this.contextMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemOpen,
            this.menuItemCreate,
            this.menuItemSeperator2,
            this.menuItemCreateActivities,
            this.menuItemCreateMultiActivities,
            this.menuItemCreateConsents,
            this.menuItemCreateStatistics,
            this.menuItemExport,
            this.menuItemAssignHealthcarePerson,
            this.menuItem1,
            this.menuItemPrintJournal,
            this.menuItemPrintFullList,
            this.menuItemMailMerge,
            this.menuItemSendDigital});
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
			// menuItemSeperator2
			// 
			this.menuItemSeperator2.Index = 2;
			this.menuItemSeperator2.Text = "-";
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
			this.menuItemCreateConsents.Text = "Opret m&ultisamtykke";
			// 
			// menuItemCreateStatistics
			// 
			this.menuItemCreateStatistics.Index = 6;
			this.menuItemCreateStatistics.Text = "&Statistik udtræk";
			this.menuItemCreateStatistics.Click += new System.EventHandler(this.menuItemSeperator2_Click);
			// 
			// menuItemExport
			// 
			this.menuItemExport.Index = 7;
			this.menuItemExport.Text = "&Eksporter";
			// 
			// menuItem1
			// 
			this.menuItem1.Index = 9;
			this.menuItem1.Text = "-";
			// 
			// menuItemPrintJournal
			// 
			this.menuItemPrintJournal.Index = 10;
			this.menuItemPrintJournal.Text = "Udskriv &journal";
			this.menuItemPrintJournal.Click += new System.EventHandler(this.menuItem4_Click);
			// 
			// menuItemPrintFullList
			// 
			this.menuItemPrintFullList.Index = 11;
			this.menuItemPrintFullList.Text = "Udskriv &liste";
			this.menuItemPrintFullList.Click += new System.EventHandler(this.menuItem1_Click);
			// 
			// menuItemMailMerge
			// 
			this.menuItemMailMerge.Index = 12;
			this.menuItemMailMerge.Text = "&Brevflet";
			this.menuItemMailMerge.Click += new System.EventHandler(this.menuItem2_Click);
			// 
			// menuItemSendDigital
			// 
			this.menuItemSendDigital.Index = 13;
			this.menuItemSendDigital.Text = "&Flet til Digital Post";
			this.menuItemSendDigital.Click += new System.EventHandler(this.MenuItemSendDigital_Click);
			// 
			// guiValidatorFindChild
			// 
			this.guiValidatorFindChild.CurrentState = true;
			this.guiValidatorFindChild.SetFocusOnError = false;
			// 
			// textBoxClassLevel
			// 
			this.textBoxClassLevel.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxClassLevel.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.guiValidatorFindChild.SetHandleTextChanged(this.textBoxClassLevel, true);
			this.guiValidatorFindChild.SetIsNumber(this.textBoxClassLevel, true);
			this.textBoxClassLevel.Location = new System.Drawing.Point(128, 43);
			this.textBoxClassLevel.Name = "textBoxClassLevel";
			this.textBoxClassLevel.Size = new System.Drawing.Size(40, 19);
			this.textBoxClassLevel.TabIndex = 3;
			// 
			// errorProvider1
			// 
			this.errorProvider1.ContainerControl = this;
			this.errorProvider1.Icon = ((System.Drawing.Icon)(resources.GetObject("errorProvider1.Icon")));
			// 
			// PanelResult
			// 
			this.PanelResult.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(248)), ((System.Byte)(254)), ((System.Byte)(245)));
			this.PanelResult.Controls.Add(this.panel2);
			this.PanelResult.Controls.Add(this.label15);
			this.PanelResult.Dock = System.Windows.Forms.DockStyle.Fill;
			this.PanelResult.Location = new System.Drawing.Point(0, 281);
			this.PanelResult.Name = "PanelResult";
			this.PanelResult.Padding = new System.Windows.Forms.Padding(0, 8, 0, 0);
			this.PanelResult.Size = new System.Drawing.Size(840, 299);
			this.PanelResult.TabIndex = 4;
			// 
			// panel2
			// 
			this.panel2.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(248)), ((System.Byte)(254)), ((System.Byte)(245)));
			this.panel2.Controls.Add(this.CleverListViewResult);
			this.panel2.Controls.Add(this.panelLow);
			this.panel2.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel2.Location = new System.Drawing.Point(0, 23);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(840, 276);
			this.panel2.TabIndex = 7;
			// 
			// CleverListViewResult
			// 
			this.CleverListViewResult.AllowColumnReorder = true;
			this.CleverListViewResult.AllowColumnSort = true;
			this.CleverListViewResult.AllowColumnToggling = false;
			this.CleverListViewResult.AltColor1 = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
			this.CleverListViewResult.AltColor2 = System.Drawing.Color.FromArgb(((System.Byte)(223)), ((System.Byte)(242)), ((System.Byte)(219)));
			this.CleverListViewResult.CheckChangeOnDoubleClick = true;
			this.CleverListViewResult.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("CleverListViewResult.CheckedDataObjects")));
			this.CleverListViewResult.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeader1,
            this.columnHeader2,
            this.columnHeader3,
            this.columnHeader4,
            this.columnHeaderPhone,
            this.columnHeaderPerson,
            this.columnHeaderLocalarea,
            this.columnHeaderDistrict,
            this.columnHeaderFamilyCategory,
            this.columnHeaderZip,
            this.columnHeaderLatestActivity});
			this.CleverListViewResult.ConfigName = "FindChild";
			this.CleverListViewResult.ContextMenu = this.contextMenu1;
			this.CleverListViewResult.DataList = null;
			this.CleverListViewResult.DefaultSortedColumnIndex = 0;
			this.CleverListViewResult.Dock = System.Windows.Forms.DockStyle.Fill;
			this.CleverListViewResult.EnableSearch = false;
			this.CleverListViewResult.FitToPage = false;
			this.CleverListViewResult.Font = new System.Drawing.Font("Verdana", 7F);
			this.CleverListViewResult.ForeColor = System.Drawing.Color.Black;
			this.CleverListViewResult.FullRowSelect = true;
			this.CleverListViewResult.GridLines = true;
			this.CleverListViewResult.HideSelection = false;
			this.CleverListViewResult.ListViewFormat = null;
			this.CleverListViewResult.Location = new System.Drawing.Point(0, 0);
			this.CleverListViewResult.Name = "CleverListViewResult";
			this.CleverListViewResult.SelectedDataObject = null;
			this.CleverListViewResult.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("CleverListViewResult.SelectedDataObjects")));
			this.CleverListViewResult.Size = new System.Drawing.Size(840, 244);
			this.CleverListViewResult.Sorting = System.Windows.Forms.SortOrder.Ascending;
			this.CleverListViewResult.StatusMessageHandler = null;
			this.CleverListViewResult.TabIndex = 0;
			this.CleverListViewResult.Title = "";
			this.CleverListViewResult.UseColoredList = false;
			this.CleverListViewResult.UseCompatibleStateImageBehavior = false;
			this.CleverListViewResult.View = System.Windows.Forms.View.Details;
			// 
			// columnHeader1
			// 
			this.columnHeader1.Text = "CPR-nr.";
			this.columnHeader1.Width = 96;
			// 
			// columnHeader2
			// 
			this.columnHeader2.Text = "Fornavn";
			this.columnHeader2.Width = 133;
			// 
			// columnHeader3
			// 
			this.columnHeader3.Text = "Efternavn";
			this.columnHeader3.Width = 117;
			// 
			// columnHeader4
			// 
			this.columnHeader4.Text = "Adresse";
			this.columnHeader4.Width = 126;
			// 
			// columnHeaderPhone
			// 
			this.columnHeaderPhone.Text = "Telefon";
			this.columnHeaderPhone.Width = 128;
			// 
			// columnHeaderPerson
			// 
			this.columnHeaderPerson.Text = "Fagperson";
			this.columnHeaderPerson.Width = 128;
			// 
			// columnHeaderLocalarea
			// 
			this.columnHeaderLocalarea.Text = "Lokalområde";
			this.columnHeaderLocalarea.Width = 128;
			// 
			// columnHeaderDistrict
			// 
			this.columnHeaderDistrict.Text = "Distrikt";
			this.columnHeaderDistrict.Width = 128;
			// 
			// columnHeaderFamilyCategory
			// 
			this.columnHeaderFamilyCategory.Text = "Kategori";
			this.columnHeaderFamilyCategory.Width = 128;
			// 
			// columnHeaderZip
			// 
			this.columnHeaderZip.Text = "Postnummer";
			this.columnHeaderZip.Width = 70;
			// 
			// columnHeaderLatestActivity
			// 
			this.columnHeaderLatestActivity.Text = "Seneste aftale";
			this.columnHeaderLatestActivity.Width = 120;
			// 
			// panelLow
			// 
			this.panelLow.Controls.Add(this.buttonCancel);
			this.panelLow.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panelLow.Location = new System.Drawing.Point(0, 244);
			this.panelLow.Name = "panelLow";
			this.panelLow.Size = new System.Drawing.Size(840, 32);
			this.panelLow.TabIndex = 4;
			// 
			// buttonCancel
			// 
			this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right))));
			this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonCancel.Location = new System.Drawing.Point(760, 6);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(72, 20);
			this.buttonCancel.TabIndex = 28;
			this.buttonCancel.Text = "&Annuller";
			this.buttonCancel.UseVisualStyleBackColor = false;
			// 
			// label15
			// 
			this.label15.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(115)), ((System.Byte)(204)), ((System.Byte)(188)));
			this.label15.Dock = System.Windows.Forms.DockStyle.Top;
			this.label15.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
			this.label15.ForeColor = System.Drawing.Color.White;
			this.label15.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label15.Location = new System.Drawing.Point(0, 8);
			this.label15.Name = "label15";
			this.label15.Size = new System.Drawing.Size(840, 15);
			this.label15.TabIndex = 1;
			this.label15.Text = "RESULTAT";
			// 
			// TabControlSearch
			// 
			this.TabControlSearch.AllowCloseTabs = false;
			this.TabControlSearch.AllowTabReordering = false;
			this.TabControlSearch.Controls.Add(this.TabPageAdvancedCriteria);
			this.TabControlSearch.Controls.Add(this.TabPageBelongsTo);
			this.TabControlSearch.Controls.Add(this.TabPageAddress);
			this.TabControlSearch.Controls.Add(this.TabPageFooPerson);
			this.TabControlSearch.Controls.Add(this.TabPageActivity);
			this.TabControlSearch.Dock = System.Windows.Forms.DockStyle.Top;
			this.TabControlSearch.ItemSize = new System.Drawing.Size(124, 21);
			this.TabControlSearch.Location = new System.Drawing.Point(0, 153);
			this.TabControlSearch.Name = "TabControlSearch";
			this.TabControlSearch.SelectedIndex = 0;
			this.TabControlSearch.Size = new System.Drawing.Size(840, 128);
			this.TabControlSearch.SwitchPageViaKeyboard = true;
			this.TabControlSearch.TabIndex = 3;
			this.TabControlSearch.TabStop = false;
			// 
			// TabPageAdvancedCriteria
			// 
			this.TabPageAdvancedCriteria.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
			this.TabPageAdvancedCriteria.Controls.Add(this.Panel1);
			this.TabPageAdvancedCriteria.Location = new System.Drawing.Point(4, 25);
			this.TabPageAdvancedCriteria.Name = "TabPageAdvancedCriteria";
			this.TabPageAdvancedCriteria.Size = new System.Drawing.Size(832, 99);
			this.TabPageAdvancedCriteria.TabIndex = 0;
			this.TabPageAdvancedCriteria.Text = "Avanceret søgning";
			// 
			// Panel1
			// 
			this.Panel1.BackColor = System.Drawing.Color.Transparent;
			this.Panel1.Controls.Add(this.maskedTextBoxAgeIntervalTo);
			this.Panel1.Controls.Add(this.maskedTextBoxAgeIntervalFrom);
			this.Panel1.Controls.Add(this.checkBoxNoGroup);
			this.Panel1.Controls.Add(this.comboBoxLocalArea);
			this.Panel1.Controls.Add(this.labelLocalArea);
			this.Panel1.Controls.Add(this.LabelAgeIntervalFrom);
			this.Panel1.Controls.Add(this.LabelAgeIntervalTo);
			this.Panel1.Controls.Add(this.comboBoxDistrict);
			this.Panel1.Controls.Add(this.Label12);
			this.Panel1.Controls.Add(this.Label11);
			this.Panel1.Controls.Add(this.checkBoxBothSexes);
			this.Panel1.Controls.Add(this.checkBoxFilterGirls);
			this.Panel1.Controls.Add(this.checkBoxFilterBoys);
			this.Panel1.Controls.Add(this.checkBoxFilterActive);
			this.Panel1.Controls.Add(this.checkBoxBothActivePassive);
			this.Panel1.Controls.Add(this.checkBoxFilterPassive);
			this.Panel1.Controls.Add(this.checkBoxBothArchivedNotArchived);
			this.Panel1.Controls.Add(this.checkBoxFilterNotArchived);
			this.Panel1.Controls.Add(this.checkBoxFilterArchived);
			this.Panel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.Panel1.Location = new System.Drawing.Point(0, 0);
			this.Panel1.Name = "Panel1";
			this.Panel1.Padding = new System.Windows.Forms.Padding(0, 4, 0, 0);
			this.Panel1.Size = new System.Drawing.Size(832, 99);
			this.Panel1.TabIndex = 0;
			// 
			// maskedTextBoxAgeIntervalTo
			// 
			this.maskedTextBoxAgeIntervalTo.BackColor = System.Drawing.SystemColors.Window;
			this.maskedTextBoxAgeIntervalTo.Font = new System.Drawing.Font("Verdana", 7F);
			this.maskedTextBoxAgeIntervalTo.ForeColor = System.Drawing.SystemColors.WindowText;
			this.maskedTextBoxAgeIntervalTo.Location = new System.Drawing.Point(232, 72);
			this.maskedTextBoxAgeIntervalTo.Mask = "00/00/0000";
			this.maskedTextBoxAgeIntervalTo.Name = "maskedTextBoxAgeIntervalTo";
			this.maskedTextBoxAgeIntervalTo.Size = new System.Drawing.Size(76, 19);
			this.maskedTextBoxAgeIntervalTo.TabIndex = 8;
			this.maskedTextBoxAgeIntervalTo.Text = "26102005";
			this.maskedTextBoxAgeIntervalTo.ValidatingType = typeof(System.DateTime);
			this.maskedTextBoxAgeIntervalTo.Validating += new System.ComponentModel.CancelEventHandler(this.simpleDateTimePickerAgeIntervalTo_Validating);
			// 
			// maskedTextBoxAgeIntervalFrom
			// 
			this.maskedTextBoxAgeIntervalFrom.BackColor = System.Drawing.SystemColors.Window;
			this.maskedTextBoxAgeIntervalFrom.Font = new System.Drawing.Font("Verdana", 7F);
			this.maskedTextBoxAgeIntervalFrom.ForeColor = System.Drawing.SystemColors.WindowText;
			this.maskedTextBoxAgeIntervalFrom.Location = new System.Drawing.Point(125, 72);
			this.maskedTextBoxAgeIntervalFrom.Mask = "00/00/0000";
			this.maskedTextBoxAgeIntervalFrom.Name = "maskedTextBoxAgeIntervalFrom";
			this.maskedTextBoxAgeIntervalFrom.Size = new System.Drawing.Size(75, 19);
			this.maskedTextBoxAgeIntervalFrom.TabIndex = 6;
			this.maskedTextBoxAgeIntervalFrom.Text = "26102005";
			this.maskedTextBoxAgeIntervalFrom.ValidatingType = typeof(System.DateTime);
			this.maskedTextBoxAgeIntervalFrom.Validating += new System.ComponentModel.CancelEventHandler(this.simpleDateTimePickerAgeIntervalFrom_Validating);
			// 
			// checkBoxNoGroup
			// 
			this.checkBoxNoGroup.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxNoGroup.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxNoGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxNoGroup.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxNoGroup.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxNoGroup.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxNoGroup.Location = new System.Drawing.Point(422, 75);
			this.checkBoxNoGroup.Name = "checkBoxNoGroup";
			this.checkBoxNoGroup.Size = new System.Drawing.Size(185, 16);
			this.checkBoxNoGroup.TabIndex = 500;
			this.checkBoxNoGroup.Text = "Uden gruppe tilknytning";
			this.checkBoxNoGroup.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxNoGroup.UseVisualStyleBackColor = false;
			this.checkBoxNoGroup.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// comboBoxLocalArea
			// 
			this.comboBoxLocalArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxLocalArea.DropDownWidth = 168;
			this.comboBoxLocalArea.Font = new System.Drawing.Font("Verdana", 7F);
			this.comboBoxLocalArea.ItemHeight = 12;
			this.comboBoxLocalArea.Items.AddRange(new object[] {
            "K-LANG",
            "J-LO",
            "Mc Einar"});
			this.comboBoxLocalArea.Location = new System.Drawing.Point(100, 8);
			this.comboBoxLocalArea.MaxDropDownItems = 25;
			this.comboBoxLocalArea.Name = "comboBoxLocalArea";
			this.comboBoxLocalArea.Size = new System.Drawing.Size(208, 19);
			this.comboBoxLocalArea.TabIndex = 1;
			// 
			// labelLocalArea
			// 
			this.labelLocalArea.BackColor = System.Drawing.Color.Transparent;
			this.labelLocalArea.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelLocalArea.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelLocalArea.Location = new System.Drawing.Point(8, 11);
			this.labelLocalArea.Name = "labelLocalArea";
			this.labelLocalArea.Size = new System.Drawing.Size(80, 16);
			this.labelLocalArea.TabIndex = 0;
			this.labelLocalArea.Text = "Lokalområde";
			// 
			// LabelAgeIntervalFrom
			// 
			this.LabelAgeIntervalFrom.BackColor = System.Drawing.Color.Transparent;
			this.LabelAgeIntervalFrom.Font = new System.Drawing.Font("Verdana", 7F);
			this.LabelAgeIntervalFrom.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.LabelAgeIntervalFrom.Location = new System.Drawing.Point(96, 75);
			this.LabelAgeIntervalFrom.Name = "LabelAgeIntervalFrom";
			this.LabelAgeIntervalFrom.Size = new System.Drawing.Size(24, 16);
			this.LabelAgeIntervalFrom.TabIndex = 5;
			this.LabelAgeIntervalFrom.Text = "Fra";
			this.LabelAgeIntervalFrom.TextAlign = System.Drawing.ContentAlignment.TopRight;
			// 
			// LabelAgeIntervalTo
			// 
			this.LabelAgeIntervalTo.BackColor = System.Drawing.Color.Transparent;
			this.LabelAgeIntervalTo.Font = new System.Drawing.Font("Verdana", 7F);
			this.LabelAgeIntervalTo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.LabelAgeIntervalTo.Location = new System.Drawing.Point(206, 75);
			this.LabelAgeIntervalTo.Name = "LabelAgeIntervalTo";
			this.LabelAgeIntervalTo.Size = new System.Drawing.Size(24, 16);
			this.LabelAgeIntervalTo.TabIndex = 7;
			this.LabelAgeIntervalTo.Text = "Til";
			this.LabelAgeIntervalTo.TextAlign = System.Drawing.ContentAlignment.TopRight;
			// 
			// comboBoxDistrict
			// 
			this.comboBoxDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxDistrict.DropDownWidth = 168;
			this.comboBoxDistrict.Font = new System.Drawing.Font("Verdana", 7F);
			this.comboBoxDistrict.ItemHeight = 12;
			this.comboBoxDistrict.Items.AddRange(new object[] {
            "K-LANG",
            "J-LO",
            "Mc Einar"});
			this.comboBoxDistrict.Location = new System.Drawing.Point(100, 41);
			this.comboBoxDistrict.MaxDropDownItems = 25;
			this.comboBoxDistrict.Name = "comboBoxDistrict";
			this.comboBoxDistrict.Size = new System.Drawing.Size(208, 19);
			this.comboBoxDistrict.TabIndex = 3;
			// 
			// Label12
			// 
			this.Label12.BackColor = System.Drawing.Color.Transparent;
			this.Label12.Font = new System.Drawing.Font("Verdana", 7F);
			this.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.Label12.Location = new System.Drawing.Point(8, 75);
			this.Label12.Name = "Label12";
			this.Label12.Size = new System.Drawing.Size(88, 16);
			this.Label12.TabIndex = 4;
			this.Label12.Text = "Født i perioden";
			// 
			// Label11
			// 
			this.Label11.BackColor = System.Drawing.Color.Transparent;
			this.Label11.Font = new System.Drawing.Font("Verdana", 7F);
			this.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.Label11.Location = new System.Drawing.Point(8, 43);
			this.Label11.Name = "Label11";
			this.Label11.Size = new System.Drawing.Size(80, 16);
			this.Label11.TabIndex = 2;
			this.Label11.Text = "Distrikt";
			// 
			// checkBoxBothSexes
			// 
			this.checkBoxBothSexes.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxBothSexes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxBothSexes.Checked = true;
			this.checkBoxBothSexes.CheckState = System.Windows.Forms.CheckState.Checked;
			this.checkBoxBothSexes.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxBothSexes.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxBothSexes.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxBothSexes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxBothSexes.Location = new System.Drawing.Point(355, 8);
			this.checkBoxBothSexes.Name = "checkBoxBothSexes";
			this.checkBoxBothSexes.Size = new System.Drawing.Size(48, 16);
			this.checkBoxBothSexes.TabIndex = 9;
			this.checkBoxBothSexes.Text = "Alle";
			this.checkBoxBothSexes.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxBothSexes.UseVisualStyleBackColor = false;
			this.checkBoxBothSexes.Value = PrireRel.ObdeRa.Framework.choices.yes;
			this.checkBoxBothSexes.CheckedChanged += new System.EventHandler(this.checkBoxSex_CheckedChanged);
			// 
			// checkBoxFilterGirls
			// 
			this.checkBoxFilterGirls.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxFilterGirls.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxFilterGirls.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxFilterGirls.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxFilterGirls.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxFilterGirls.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxFilterGirls.Location = new System.Drawing.Point(339, 24);
			this.checkBoxFilterGirls.Name = "checkBoxFilterGirls";
			this.checkBoxFilterGirls.Size = new System.Drawing.Size(64, 16);
			this.checkBoxFilterGirls.TabIndex = 9;
			this.checkBoxFilterGirls.Text = "Piger";
			this.checkBoxFilterGirls.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxFilterGirls.UseVisualStyleBackColor = false;
			this.checkBoxFilterGirls.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxFilterGirls.CheckedChanged += new System.EventHandler(this.checkBoxSex_CheckedChanged);
			// 
			// checkBoxFilterBoys
			// 
			this.checkBoxFilterBoys.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxFilterBoys.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxFilterBoys.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxFilterBoys.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxFilterBoys.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxFilterBoys.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxFilterBoys.Location = new System.Drawing.Point(339, 40);
			this.checkBoxFilterBoys.Name = "checkBoxFilterBoys";
			this.checkBoxFilterBoys.Size = new System.Drawing.Size(64, 16);
			this.checkBoxFilterBoys.TabIndex = 10;
			this.checkBoxFilterBoys.Text = "Drenge";
			this.checkBoxFilterBoys.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxFilterBoys.UseVisualStyleBackColor = false;
			this.checkBoxFilterBoys.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxFilterBoys.CheckedChanged += new System.EventHandler(this.checkBoxSex_CheckedChanged);
			// 
			// checkBoxFilterActive
			// 
			this.checkBoxFilterActive.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxFilterActive.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxFilterActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxFilterActive.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxFilterActive.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxFilterActive.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxFilterActive.Location = new System.Drawing.Point(551, 24);
			this.checkBoxFilterActive.Name = "checkBoxFilterActive";
			this.checkBoxFilterActive.Size = new System.Drawing.Size(56, 16);
			this.checkBoxFilterActive.TabIndex = 70;
			this.checkBoxFilterActive.Text = "Aktive";
			this.checkBoxFilterActive.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxFilterActive.UseVisualStyleBackColor = false;
			this.checkBoxFilterActive.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxFilterActive.CheckedChanged += new System.EventHandler(this.checkBoxPassive_CheckedChanged);
			// 
			// checkBoxBothActivePassive
			// 
			this.checkBoxBothActivePassive.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxBothActivePassive.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxBothActivePassive.Checked = true;
			this.checkBoxBothActivePassive.CheckState = System.Windows.Forms.CheckState.Checked;
			this.checkBoxBothActivePassive.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxBothActivePassive.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxBothActivePassive.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxBothActivePassive.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxBothActivePassive.Location = new System.Drawing.Point(561, 8);
			this.checkBoxBothActivePassive.Name = "checkBoxBothActivePassive";
			this.checkBoxBothActivePassive.Size = new System.Drawing.Size(46, 16);
			this.checkBoxBothActivePassive.TabIndex = 60;
			this.checkBoxBothActivePassive.Text = "Alle";
			this.checkBoxBothActivePassive.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxBothActivePassive.UseVisualStyleBackColor = false;
			this.checkBoxBothActivePassive.Value = PrireRel.ObdeRa.Framework.choices.yes;
			this.checkBoxBothActivePassive.CheckedChanged += new System.EventHandler(this.checkBoxPassive_CheckedChanged);
			// 
			// checkBoxFilterPassive
			// 
			this.checkBoxFilterPassive.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxFilterPassive.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxFilterPassive.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxFilterPassive.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxFilterPassive.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxFilterPassive.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxFilterPassive.Location = new System.Drawing.Point(541, 40);
			this.checkBoxFilterPassive.Name = "checkBoxFilterPassive";
			this.checkBoxFilterPassive.Size = new System.Drawing.Size(66, 16);
			this.checkBoxFilterPassive.TabIndex = 80;
			this.checkBoxFilterPassive.Text = "Passive";
			this.checkBoxFilterPassive.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxFilterPassive.UseVisualStyleBackColor = false;
			this.checkBoxFilterPassive.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxFilterPassive.CheckedChanged += new System.EventHandler(this.checkBoxPassive_CheckedChanged);
			// 
			// checkBoxBothArchivedNotArchived
			// 
			this.checkBoxBothArchivedNotArchived.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxBothArchivedNotArchived.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxBothArchivedNotArchived.Checked = true;
			this.checkBoxBothArchivedNotArchived.CheckState = System.Windows.Forms.CheckState.Checked;
			this.checkBoxBothArchivedNotArchived.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxBothArchivedNotArchived.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxBothArchivedNotArchived.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxBothArchivedNotArchived.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxBothArchivedNotArchived.Location = new System.Drawing.Point(478, 8);
			this.checkBoxBothArchivedNotArchived.Name = "checkBoxBothArchivedNotArchived";
			this.checkBoxBothArchivedNotArchived.Size = new System.Drawing.Size(45, 16);
			this.checkBoxBothArchivedNotArchived.TabIndex = 30;
			this.checkBoxBothArchivedNotArchived.Text = "Alle";
			this.checkBoxBothArchivedNotArchived.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxBothArchivedNotArchived.UseVisualStyleBackColor = false;
			this.checkBoxBothArchivedNotArchived.Value = PrireRel.ObdeRa.Framework.choices.yes;
			this.checkBoxBothArchivedNotArchived.CheckedChanged += new System.EventHandler(this.CheckBoxArchivedCheckedChanged);
			// 
			// checkBoxFilterNotArchived
			// 
			this.checkBoxFilterNotArchived.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxFilterNotArchived.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxFilterNotArchived.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxFilterNotArchived.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxFilterNotArchived.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxFilterNotArchived.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxFilterNotArchived.Location = new System.Drawing.Point(409, 40);
			this.checkBoxFilterNotArchived.Name = "checkBoxFilterNotArchived";
			this.checkBoxFilterNotArchived.Size = new System.Drawing.Size(114, 16);
			this.checkBoxFilterNotArchived.TabIndex = 50;
			this.checkBoxFilterNotArchived.Text = "Ikke-arkiverede";
			this.checkBoxFilterNotArchived.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxFilterNotArchived.UseVisualStyleBackColor = false;
			this.checkBoxFilterNotArchived.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxFilterNotArchived.CheckedChanged += new System.EventHandler(this.CheckBoxArchivedCheckedChanged);
			// 
			// checkBoxFilterArchived
			// 
			this.checkBoxFilterArchived.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxFilterArchived.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxFilterArchived.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxFilterArchived.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxFilterArchived.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxFilterArchived.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxFilterArchived.Location = new System.Drawing.Point(451, 24);
			this.checkBoxFilterArchived.Name = "checkBoxFilterArchived";
			this.checkBoxFilterArchived.Size = new System.Drawing.Size(72, 16);
			this.checkBoxFilterArchived.TabIndex = 40;
			this.checkBoxFilterArchived.Text = "Arkiverede";
			this.checkBoxFilterArchived.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxFilterArchived.UseVisualStyleBackColor = false;
			this.checkBoxFilterArchived.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxFilterArchived.CheckedChanged += new System.EventHandler(this.CheckBoxArchivedCheckedChanged);
			// 
			// TabPageBelongsTo
			// 
			this.TabPageBelongsTo.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
			this.TabPageBelongsTo.Controls.Add(this.groupBoxBelongsTo);
			this.TabPageBelongsTo.Location = new System.Drawing.Point(4, 25);
			this.TabPageBelongsTo.Name = "TabPageBelongsTo";
			this.TabPageBelongsTo.Size = new System.Drawing.Size(832, 99);
			this.TabPageBelongsTo.TabIndex = 1;
			this.TabPageBelongsTo.Text = "Tilhører";
			this.TabPageBelongsTo.Visible = false;
			// 
			// groupBoxBelongsTo
			// 
			this.groupBoxBelongsTo.BackColor = System.Drawing.Color.Transparent;
			this.groupBoxBelongsTo.Controls.Add(this.textBoxClassLevel);
			this.groupBoxBelongsTo.Controls.Add(this.comboBoxInstitutions);
			this.groupBoxBelongsTo.Controls.Add(this.labelInstitution);
			this.groupBoxBelongsTo.Controls.Add(this.labelSchool);
			this.groupBoxBelongsTo.Controls.Add(this.comboBoxSchools);
			this.groupBoxBelongsTo.Controls.Add(this.labelClassLevel);
			this.groupBoxBelongsTo.Controls.Add(this.textBoxClassBranch);
			this.groupBoxBelongsTo.Controls.Add(this.labelClassBranch);
			this.groupBoxBelongsTo.Dock = System.Windows.Forms.DockStyle.Fill;
			this.groupBoxBelongsTo.Font = new System.Drawing.Font("Verdana", 7F);
			this.groupBoxBelongsTo.Location = new System.Drawing.Point(0, 0);
			this.groupBoxBelongsTo.Name = "groupBoxBelongsTo";
			this.groupBoxBelongsTo.Size = new System.Drawing.Size(832, 99);
			this.groupBoxBelongsTo.TabIndex = 0;
			// 
			// comboBoxInstitutions
			// 
			this.comboBoxInstitutions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxInstitutions.Font = new System.Drawing.Font("Verdana", 7F);
			this.comboBoxInstitutions.ItemHeight = 12;
			this.comboBoxInstitutions.Location = new System.Drawing.Point(128, 72);
			this.comboBoxInstitutions.MaxDropDownItems = 25;
			this.comboBoxInstitutions.Name = "comboBoxInstitutions";
			this.comboBoxInstitutions.Size = new System.Drawing.Size(232, 19);
			this.comboBoxInstitutions.TabIndex = 7;
			// 
			// labelInstitution
			// 
			this.labelInstitution.BackColor = System.Drawing.Color.Transparent;
			this.labelInstitution.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelInstitution.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelInstitution.Location = new System.Drawing.Point(8, 75);
			this.labelInstitution.Name = "labelInstitution";
			this.labelInstitution.Size = new System.Drawing.Size(100, 23);
			this.labelInstitution.TabIndex = 6;
			this.labelInstitution.Text = "Institution";
			// 
			// labelSchool
			// 
			this.labelSchool.BackColor = System.Drawing.Color.Transparent;
			this.labelSchool.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelSchool.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelSchool.Location = new System.Drawing.Point(8, 18);
			this.labelSchool.Name = "labelSchool";
			this.labelSchool.Size = new System.Drawing.Size(100, 16);
			this.labelSchool.TabIndex = 0;
			this.labelSchool.Text = "Skole";
			// 
			// comboBoxSchools
			// 
			this.comboBoxSchools.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxSchools.Font = new System.Drawing.Font("Verdana", 7F);
			this.comboBoxSchools.ItemHeight = 12;
			this.comboBoxSchools.Location = new System.Drawing.Point(128, 16);
			this.comboBoxSchools.MaxDropDownItems = 25;
			this.comboBoxSchools.Name = "comboBoxSchools";
			this.comboBoxSchools.Size = new System.Drawing.Size(232, 19);
			this.comboBoxSchools.TabIndex = 1;
			// 
			// labelClassLevel
			// 
			this.labelClassLevel.BackColor = System.Drawing.Color.Transparent;
			this.labelClassLevel.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelClassLevel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelClassLevel.Location = new System.Drawing.Point(8, 46);
			this.labelClassLevel.Name = "labelClassLevel";
			this.labelClassLevel.Size = new System.Drawing.Size(100, 16);
			this.labelClassLevel.TabIndex = 2;
			this.labelClassLevel.Text = "Klassetrin";
			// 
			// textBoxClassBranch
			// 
			this.textBoxClassBranch.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxClassBranch.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxClassBranch.Location = new System.Drawing.Point(320, 43);
			this.textBoxClassBranch.Name = "textBoxClassBranch";
			this.textBoxClassBranch.Size = new System.Drawing.Size(40, 19);
			this.textBoxClassBranch.TabIndex = 5;
			// 
			// labelClassBranch
			// 
			this.labelClassBranch.BackColor = System.Drawing.Color.Transparent;
			this.labelClassBranch.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelClassBranch.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelClassBranch.Location = new System.Drawing.Point(262, 46);
			this.labelClassBranch.Name = "labelClassBranch";
			this.labelClassBranch.Size = new System.Drawing.Size(56, 16);
			this.labelClassBranch.TabIndex = 4;
			this.labelClassBranch.Text = "Klassegren";
			// 
			// TabPageAddress
			// 
			this.TabPageAddress.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
			this.TabPageAddress.Controls.Add(this.groupBoxAddress);
			this.TabPageAddress.Location = new System.Drawing.Point(4, 25);
			this.TabPageAddress.Name = "TabPageAddress";
			this.TabPageAddress.Size = new System.Drawing.Size(832, 99);
			this.TabPageAddress.TabIndex = 2;
			this.TabPageAddress.Text = "Adresse";
			this.TabPageAddress.Visible = false;
			// 
			// groupBoxAddress
			// 
			this.groupBoxAddress.BackColor = System.Drawing.Color.Transparent;
			this.groupBoxAddress.Controls.Add(this.textBoxPhone);
			this.groupBoxAddress.Controls.Add(this.label10);
			this.groupBoxAddress.Controls.Add(this.textBoxZipCode);
			this.groupBoxAddress.Controls.Add(this.label6);
			this.groupBoxAddress.Controls.Add(this.textBoxAddress);
			this.groupBoxAddress.Controls.Add(this.labelAddress);
			this.groupBoxAddress.Dock = System.Windows.Forms.DockStyle.Fill;
			this.groupBoxAddress.Font = new System.Drawing.Font("Verdana", 7F);
			this.groupBoxAddress.Location = new System.Drawing.Point(0, 0);
			this.groupBoxAddress.Name = "groupBoxAddress";
			this.groupBoxAddress.Size = new System.Drawing.Size(832, 99);
			this.groupBoxAddress.TabIndex = 0;
			// 
			// textBoxPhone
			// 
			this.textBoxPhone.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxPhone.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxPhone.Location = new System.Drawing.Point(72, 66);
			this.textBoxPhone.Name = "textBoxPhone";
			this.textBoxPhone.Size = new System.Drawing.Size(100, 19);
			this.textBoxPhone.TabIndex = 5;
			// 
			// label10
			// 
			this.label10.BackColor = System.Drawing.Color.Transparent;
			this.label10.Font = new System.Drawing.Font("Verdana", 7F);
			this.label10.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label10.Location = new System.Drawing.Point(8, 69);
			this.label10.Name = "label10";
			this.label10.Size = new System.Drawing.Size(56, 23);
			this.label10.TabIndex = 4;
			this.label10.Text = "Telefon";
			// 
			// textBoxZipCode
			// 
			this.textBoxZipCode.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxZipCode.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxZipCode.Location = new System.Drawing.Point(72, 41);
			this.textBoxZipCode.Name = "textBoxZipCode";
			this.textBoxZipCode.Size = new System.Drawing.Size(48, 19);
			this.textBoxZipCode.TabIndex = 3;
			// 
			// label6
			// 
			this.label6.BackColor = System.Drawing.Color.Transparent;
			this.label6.Font = new System.Drawing.Font("Verdana", 7F);
			this.label6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label6.Location = new System.Drawing.Point(8, 43);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(56, 23);
			this.label6.TabIndex = 2;
			this.label6.Text = "Postnr.";
			// 
			// textBoxAddress
			// 
			this.textBoxAddress.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxAddress.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxAddress.Location = new System.Drawing.Point(72, 16);
			this.textBoxAddress.Name = "textBoxAddress";
			this.textBoxAddress.Size = new System.Drawing.Size(424, 19);
			this.textBoxAddress.TabIndex = 1;
			// 
			// labelAddress
			// 
			this.labelAddress.BackColor = System.Drawing.Color.Transparent;
			this.labelAddress.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelAddress.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelAddress.Location = new System.Drawing.Point(8, 18);
			this.labelAddress.Name = "labelAddress";
			this.labelAddress.Size = new System.Drawing.Size(56, 23);
			this.labelAddress.TabIndex = 0;
			this.labelAddress.Text = "Adresse";
			// 
			// TabPageFooPerson
			// 
			this.TabPageFooPerson.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
			this.TabPageFooPerson.Controls.Add(this.groupBoxPerson);
			this.TabPageFooPerson.Location = new System.Drawing.Point(4, 25);
			this.TabPageFooPerson.Name = "TabPageFooPerson";
			this.TabPageFooPerson.Size = new System.Drawing.Size(832, 99);
			this.TabPageFooPerson.TabIndex = 3;
			this.TabPageFooPerson.Text = "Fagperson";
			this.TabPageFooPerson.Visible = false;
			// 
			// groupBoxPerson
			// 
			this.groupBoxPerson.BackColor = System.Drawing.Color.Transparent;
			this.groupBoxPerson.Controls.Add(this.labelHealthCarePerson);
			this.groupBoxPerson.Controls.Add(this.comboBoxHealthCarePerson);
			this.groupBoxPerson.Dock = System.Windows.Forms.DockStyle.Fill;
			this.groupBoxPerson.Font = new System.Drawing.Font("Verdana", 7F);
			this.groupBoxPerson.Location = new System.Drawing.Point(0, 0);
			this.groupBoxPerson.Name = "groupBoxPerson";
			this.groupBoxPerson.Size = new System.Drawing.Size(832, 99);
			this.groupBoxPerson.TabIndex = 0;
			// 
			// labelHealthCarePerson
			// 
			this.labelHealthCarePerson.BackColor = System.Drawing.Color.Transparent;
			this.labelHealthCarePerson.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelHealthCarePerson.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelHealthCarePerson.Location = new System.Drawing.Point(8, 12);
			this.labelHealthCarePerson.Name = "labelHealthCarePerson";
			this.labelHealthCarePerson.Size = new System.Drawing.Size(100, 23);
			this.labelHealthCarePerson.TabIndex = 0;
			this.labelHealthCarePerson.Text = "Fagperson";
			// 
			// comboBoxHealthCarePerson
			// 
			this.comboBoxHealthCarePerson.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxHealthCarePerson.Font = new System.Drawing.Font("Verdana", 7F);
			this.comboBoxHealthCarePerson.ItemHeight = 12;
			this.comboBoxHealthCarePerson.Location = new System.Drawing.Point(128, 16);
			this.comboBoxHealthCarePerson.MaxDropDownItems = 25;
			this.comboBoxHealthCarePerson.Name = "comboBoxHealthCarePerson";
			this.comboBoxHealthCarePerson.Size = new System.Drawing.Size(264, 19);
			this.comboBoxHealthCarePerson.TabIndex = 1;
			// 
			// TabPageActivity
			// 
			this.TabPageActivity.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
			this.TabPageActivity.Controls.Add(this.groupBoxActivities);
			this.TabPageActivity.Location = new System.Drawing.Point(4, 25);
			this.TabPageActivity.Name = "TabPageActivity";
			this.TabPageActivity.Size = new System.Drawing.Size(832, 99);
			this.TabPageActivity.TabIndex = 4;
			this.TabPageActivity.Text = "Aktiviteter";
			this.TabPageActivity.Visible = false;
			// 
			// groupBoxActivities
			// 
			this.groupBoxActivities.BackColor = System.Drawing.Color.Transparent;
			this.groupBoxActivities.Controls.Add(this.comboBoxActivityStatus);
			this.groupBoxActivities.Controls.Add(this.label9);
			this.groupBoxActivities.Controls.Add(this.labelFindChildrenWOActType);
			this.groupBoxActivities.Controls.Add(this.comboBoxActivityType);
			this.groupBoxActivities.Controls.Add(this.dateTimePickerActivitiesAfterDate);
			this.groupBoxActivities.Controls.Add(this.checkBoxNoActivityAfterDate);
			this.groupBoxActivities.Dock = System.Windows.Forms.DockStyle.Fill;
			this.groupBoxActivities.Font = new System.Drawing.Font("Verdana", 7F);
			this.groupBoxActivities.Location = new System.Drawing.Point(0, 0);
			this.groupBoxActivities.Name = "groupBoxActivities";
			this.groupBoxActivities.Size = new System.Drawing.Size(832, 99);
			this.groupBoxActivities.TabIndex = 0;
			// 
			// comboBoxActivityStatus
			// 
			this.comboBoxActivityStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxActivityStatus.Font = new System.Drawing.Font("Verdana", 7F);
			this.comboBoxActivityStatus.ItemHeight = 12;
			this.comboBoxActivityStatus.Location = new System.Drawing.Point(210, 70);
			this.comboBoxActivityStatus.MaxDropDownItems = 25;
			this.comboBoxActivityStatus.Name = "comboBoxActivityStatus";
			this.comboBoxActivityStatus.Size = new System.Drawing.Size(208, 19);
			this.comboBoxActivityStatus.TabIndex = 5;
			// 
			// label9
			// 
			this.label9.BackColor = System.Drawing.Color.Transparent;
			this.label9.Font = new System.Drawing.Font("Verdana", 7F);
			this.label9.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label9.Location = new System.Drawing.Point(8, 73);
			this.label9.Name = "label9";
			this.label9.Size = new System.Drawing.Size(199, 16);
			this.label9.TabIndex = 4;
			this.label9.Text = "Med aktivitetsstatus";
			this.label9.Click += new System.EventHandler(this.label9_Click);
			// 
			// labelFindChildrenWOActType
			// 
			this.labelFindChildrenWOActType.BackColor = System.Drawing.Color.Transparent;
			this.labelFindChildrenWOActType.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelFindChildrenWOActType.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelFindChildrenWOActType.Location = new System.Drawing.Point(8, 47);
			this.labelFindChildrenWOActType.Name = "labelFindChildrenWOActType";
			this.labelFindChildrenWOActType.Size = new System.Drawing.Size(199, 16);
			this.labelFindChildrenWOActType.TabIndex = 2;
			this.labelFindChildrenWOActType.Text = "Med aktivitets type";
			// 
			// comboBoxActivityType
			// 
			this.comboBoxActivityType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxActivityType.Font = new System.Drawing.Font("Verdana", 7F);
			this.comboBoxActivityType.ItemHeight = 12;
			this.comboBoxActivityType.Location = new System.Drawing.Point(210, 44);
			this.comboBoxActivityType.MaxDropDownItems = 25;
			this.comboBoxActivityType.Name = "comboBoxActivityType";
			this.comboBoxActivityType.Size = new System.Drawing.Size(208, 19);
			this.comboBoxActivityType.TabIndex = 3;
			// 
			// dateTimePickerActivitiesAfterDate
			// 
			this.dateTimePickerActivitiesAfterDate.CalendarForeColor = System.Drawing.Color.LightGreen;
			this.dateTimePickerActivitiesAfterDate.CalendarMonthBackground = System.Drawing.Color.White;
			this.dateTimePickerActivitiesAfterDate.CalendarTitleBackColor = System.Drawing.Color.Green;
			this.dateTimePickerActivitiesAfterDate.CalendarTitleForeColor = System.Drawing.Color.Black;
			this.dateTimePickerActivitiesAfterDate.Enabled = false;
			this.dateTimePickerActivitiesAfterDate.Format = System.Windows.Forms.DateTimePickerFormat.Short;
			this.dateTimePickerActivitiesAfterDate.Location = new System.Drawing.Point(210, 16);
			this.dateTimePickerActivitiesAfterDate.Name = "dateTimePickerActivitiesAfterDate";
			this.dateTimePickerActivitiesAfterDate.Size = new System.Drawing.Size(106, 19);
			this.dateTimePickerActivitiesAfterDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
			this.dateTimePickerActivitiesAfterDate.TabIndex = 1;
			// 
			// checkBoxNoActivityAfterDate
			// 
			this.checkBoxNoActivityAfterDate.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxNoActivityAfterDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxNoActivityAfterDate.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxNoActivityAfterDate.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxNoActivityAfterDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxNoActivityAfterDate.Location = new System.Drawing.Point(11, 13);
			this.checkBoxNoActivityAfterDate.Name = "checkBoxNoActivityAfterDate";
			this.checkBoxNoActivityAfterDate.Size = new System.Drawing.Size(196, 24);
			this.checkBoxNoActivityAfterDate.TabIndex = 0;
			this.checkBoxNoActivityAfterDate.Text = "Børn med aktiviteter efter dato";
			this.checkBoxNoActivityAfterDate.UseVisualStyleBackColor = false;
			this.checkBoxNoActivityAfterDate.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxNoActivityAfterDate.CheckedChanged += new System.EventHandler(this.checkBoxNoActivityAfterDate_CheckedChanged);
			// 
			// GroupBoxSearchCriterias
			// 
			this.GroupBoxSearchCriterias.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.GroupBoxSearchCriterias.Controls.Add(this.comboBoxFamilyCategory);
			this.GroupBoxSearchCriterias.Controls.Add(this.label8);
			this.GroupBoxSearchCriterias.Controls.Add(this.textBoxCalledName);
			this.GroupBoxSearchCriterias.Controls.Add(this.label7);
			this.GroupBoxSearchCriterias.Controls.Add(this.ButtonNewSearch);
			this.GroupBoxSearchCriterias.Controls.Add(this.buttonCreate);
			this.GroupBoxSearchCriterias.Controls.Add(this.ButtonSearch);
			this.GroupBoxSearchCriterias.Controls.Add(this.ComboBoxStatus);
			this.GroupBoxSearchCriterias.Controls.Add(this.Label5);
			this.GroupBoxSearchCriterias.Controls.Add(this.TextBoxChildSurname);
			this.GroupBoxSearchCriterias.Controls.Add(this.TextBoxChildFirstname);
			this.GroupBoxSearchCriterias.Controls.Add(this.TextBoxChildCPR);
			this.GroupBoxSearchCriterias.Controls.Add(this.Label4);
			this.GroupBoxSearchCriterias.Controls.Add(this.Label3);
			this.GroupBoxSearchCriterias.Controls.Add(this.Label2);
			this.GroupBoxSearchCriterias.Dock = System.Windows.Forms.DockStyle.Top;
			this.GroupBoxSearchCriterias.Location = new System.Drawing.Point(0, 24);
			this.GroupBoxSearchCriterias.Name = "GroupBoxSearchCriterias";
			this.GroupBoxSearchCriterias.Size = new System.Drawing.Size(840, 129);
			this.GroupBoxSearchCriterias.TabIndex = 2;
			this.GroupBoxSearchCriterias.TabStop = false;
			this.GroupBoxSearchCriterias.Text = "Søgekriterie";
			// 
			// comboBoxFamilyCategory
			// 
			this.comboBoxFamilyCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxFamilyCategory.DropDownWidth = 168;
			this.comboBoxFamilyCategory.Font = new System.Drawing.Font("Verdana", 7F);
			this.comboBoxFamilyCategory.ItemHeight = 12;
			this.comboBoxFamilyCategory.Items.AddRange(new object[] {
            "K-LANG",
            "J-LO",
            "Mc Einar"});
			this.comboBoxFamilyCategory.Location = new System.Drawing.Point(413, 54);
			this.comboBoxFamilyCategory.MaxDropDownItems = 25;
			this.comboBoxFamilyCategory.Name = "comboBoxFamilyCategory";
			this.comboBoxFamilyCategory.Size = new System.Drawing.Size(168, 19);
			this.comboBoxFamilyCategory.TabIndex = 20;
			// 
			// label8
			// 
			this.label8.BackColor = System.Drawing.Color.Transparent;
			this.label8.Font = new System.Drawing.Font("Verdana", 7F);
			this.label8.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label8.Location = new System.Drawing.Point(314, 57);
			this.label8.Name = "label8";
			this.label8.Size = new System.Drawing.Size(104, 16);
			this.label8.TabIndex = 22;
			this.label8.Text = "Kategori";
			// 
			// textBoxCalledName
			// 
			this.textBoxCalledName.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxCalledName.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxCalledName.Location = new System.Drawing.Point(112, 74);
			this.textBoxCalledName.Name = "textBoxCalledName";
			this.textBoxCalledName.Size = new System.Drawing.Size(168, 19);
			this.textBoxCalledName.TabIndex = 4;
			// 
			// label7
			// 
			this.label7.BackColor = System.Drawing.Color.Transparent;
			this.label7.Font = new System.Drawing.Font("Verdana", 7F);
			this.label7.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label7.Location = new System.Drawing.Point(16, 76);
			this.label7.Name = "label7";
			this.label7.Size = new System.Drawing.Size(104, 16);
			this.label7.TabIndex = 21;
			this.label7.Text = "Kaldenavn";
			// 
			// ButtonNewSearch
			// 
			this.ButtonNewSearch.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right))));
			this.ButtonNewSearch.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
			this.ButtonNewSearch.DialogResult = System.Windows.Forms.DialogResult.None;
			this.ButtonNewSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.ButtonNewSearch.Location = new System.Drawing.Point(744, 97);
			this.ButtonNewSearch.Name = "ButtonNewSearch";
			this.ButtonNewSearch.Size = new System.Drawing.Size(88, 20);
			this.ButtonNewSearch.TabIndex = 40;
			this.ButtonNewSearch.Text = "&Ny søgning";
			this.ButtonNewSearch.UseVisualStyleBackColor = false;
			this.ButtonNewSearch.Click += new System.EventHandler(this.ButtonNewSearch_Click);
			// 
			// buttonCreate
			// 
			this.buttonCreate.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right))));
			this.buttonCreate.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
			this.buttonCreate.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonCreate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonCreate.Location = new System.Drawing.Point(744, 71);
			this.buttonCreate.Name = "buttonCreate";
			this.buttonCreate.Size = new System.Drawing.Size(88, 20);
			this.buttonCreate.TabIndex = 50;
			this.buttonCreate.Text = "&Opret";
			this.buttonCreate.UseVisualStyleBackColor = false;
			// 
			// ButtonSearch
			// 
			this.ButtonSearch.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right))));
			this.ButtonSearch.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
			this.ButtonSearch.DialogResult = System.Windows.Forms.DialogResult.None;
			this.ButtonSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.ButtonSearch.Location = new System.Drawing.Point(650, 97);
			this.ButtonSearch.Name = "ButtonSearch";
			this.ButtonSearch.Size = new System.Drawing.Size(88, 20);
			this.ButtonSearch.TabIndex = 30;
			this.ButtonSearch.Text = "&Søg";
			this.ButtonSearch.UseVisualStyleBackColor = false;
			this.ButtonSearch.Click += new System.EventHandler(this.ButtonSearch_Click);
			// 
			// ComboBoxStatus
			// 
			this.ComboBoxStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.ComboBoxStatus.DropDownWidth = 168;
			this.ComboBoxStatus.Font = new System.Drawing.Font("Verdana", 7F);
			this.ComboBoxStatus.ItemHeight = 12;
			this.ComboBoxStatus.Items.AddRange(new object[] {
            "K-LANG",
            "J-LO",
            "Mc Einar"});
			this.ComboBoxStatus.Location = new System.Drawing.Point(413, 26);
			this.ComboBoxStatus.MaxDropDownItems = 25;
			this.ComboBoxStatus.Name = "ComboBoxStatus";
			this.ComboBoxStatus.Size = new System.Drawing.Size(168, 19);
			this.ComboBoxStatus.TabIndex = 7;
			// 
			// Label5
			// 
			this.Label5.BackColor = System.Drawing.Color.Transparent;
			this.Label5.Font = new System.Drawing.Font("Verdana", 7F);
			this.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.Label5.Location = new System.Drawing.Point(315, 28);
			this.Label5.Name = "Label5";
			this.Label5.Size = new System.Drawing.Size(104, 16);
			this.Label5.TabIndex = 6;
			this.Label5.Text = "Status";
			// 
			// TextBoxChildSurname
			// 
			this.TextBoxChildSurname.Font = new System.Drawing.Font("Verdana", 7F);
			this.TextBoxChildSurname.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.TextBoxChildSurname.Location = new System.Drawing.Point(112, 99);
			this.TextBoxChildSurname.Name = "TextBoxChildSurname";
			this.TextBoxChildSurname.Size = new System.Drawing.Size(168, 19);
			this.TextBoxChildSurname.TabIndex = 5;
			// 
			// TextBoxChildFirstname
			// 
			this.TextBoxChildFirstname.Font = new System.Drawing.Font("Verdana", 7F);
			this.TextBoxChildFirstname.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.TextBoxChildFirstname.Location = new System.Drawing.Point(112, 50);
			this.TextBoxChildFirstname.Name = "TextBoxChildFirstname";
			this.TextBoxChildFirstname.Size = new System.Drawing.Size(168, 19);
			this.TextBoxChildFirstname.TabIndex = 3;
			// 
			// TextBoxChildCPR
			// 
			this.TextBoxChildCPR.Font = new System.Drawing.Font("Verdana", 7F);
			this.TextBoxChildCPR.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.TextBoxChildCPR.Location = new System.Drawing.Point(112, 26);
			this.TextBoxChildCPR.Name = "TextBoxChildCPR";
			this.TextBoxChildCPR.Size = new System.Drawing.Size(168, 19);
			this.TextBoxChildCPR.TabIndex = 1;
			// 
			// Label4
			// 
			this.Label4.BackColor = System.Drawing.Color.Transparent;
			this.Label4.Font = new System.Drawing.Font("Verdana", 7F);
			this.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.Label4.Location = new System.Drawing.Point(16, 100);
			this.Label4.Name = "Label4";
			this.Label4.Size = new System.Drawing.Size(104, 16);
			this.Label4.TabIndex = 4;
			this.Label4.Text = "Efternavn";
			// 
			// Label3
			// 
			this.Label3.BackColor = System.Drawing.Color.Transparent;
			this.Label3.Font = new System.Drawing.Font("Verdana", 7F);
			this.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.Label3.Location = new System.Drawing.Point(16, 52);
			this.Label3.Name = "Label3";
			this.Label3.Size = new System.Drawing.Size(104, 16);
			this.Label3.TabIndex = 2;
			this.Label3.Text = "Fornavn";
			// 
			// Label2
			// 
			this.Label2.BackColor = System.Drawing.Color.Transparent;
			this.Label2.Font = new System.Drawing.Font("Verdana", 7F);
			this.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.Label2.Location = new System.Drawing.Point(16, 30);
			this.Label2.Name = "Label2";
			this.Label2.Size = new System.Drawing.Size(90, 16);
			this.Label2.TabIndex = 0;
			this.Label2.Text = "CPR-nr.";
			// 
			// menuItemAssignHealthcarePerson
			// 
			this.menuItemAssignHealthcarePerson.Index = 8;
			this.menuItemAssignHealthcarePerson.Text = "Angiv su&ndhedsplejerske";
			// 
			// ctrlFindChild
			// 
			this.BackColor = System.Drawing.Color.White;
			this.Controls.Add(this.PanelResult);
			this.Controls.Add(this.TabControlSearch);
			this.Controls.Add(this.GroupBoxSearchCriterias);
			this.Controls.Add(this.PanelTop);
			this.Controls.Add(this.label1);
			this.Name = "ctrlFindChild";
			this.Size = new System.Drawing.Size(840, 580);
			((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
			this.PanelResult.ResumeLayout(false);
			this.panel2.ResumeLayout(false);
			this.panelLow.ResumeLayout(false);
			this.TabControlSearch.ResumeLayout(false);
			this.TabPageAdvancedCriteria.ResumeLayout(false);
			this.Panel1.ResumeLayout(false);
			this.Panel1.PerformLayout();
			this.TabPageBelongsTo.ResumeLayout(false);
			this.groupBoxBelongsTo.ResumeLayout(false);
			this.groupBoxBelongsTo.PerformLayout();
			this.TabPageAddress.ResumeLayout(false);
			this.groupBoxAddress.ResumeLayout(false);
			this.groupBoxAddress.PerformLayout();
			this.TabPageFooPerson.ResumeLayout(false);
			this.groupBoxPerson.ResumeLayout(false);
			this.TabPageActivity.ResumeLayout(false);
			this.groupBoxActivities.ResumeLayout(false);
			this.GroupBoxSearchCriterias.ResumeLayout(false);
			this.GroupBoxSearchCriterias.PerformLayout();
			this.ResumeLayout(false);
		}
		#endregion Designer generated stuff

		/// <summary>
		/// Completes the setup that the designer does not do and must run after
		/// InitializeComponent.
		/// </summary>
		private void init()
		{
			// Subscribed once so the first resize can put focus in the CPR box; the handler then
			// unsubscribes itself.
			this.SizeChanged += new System.EventHandler(this.ctrlFindChild_SizeChanged);
			this.comboBoxLocalArea.SelectedIndexChanged += new System.EventHandler(this.comboBoxLocalArea_SelectedIndexChanged);
			// Aligns the three activity inputs with the unchecked activity checkbox at startup, so
			// the two combo boxes start disabled like the date picker.
			checkBoxNoActivityAfterDate_CheckedChanged(null, null);
		}

		/// <summary>
		/// True only when both checks pass; the validator runs first, so when it fails,
		/// ValidateChildren is not called.
		/// </summary>
		private bool IsSearchOptionsValid
		{
			get
			{
				if (!guiValidatorFindChild.IsValid(true))
				{
					return false;
				}
				// Fires Validating on the child controls, which includes the two masked date
				// handlers; either one setting Cancel makes this false.
				if (!this.ValidateChildren())
				{
					return false;
				}
				return true;
			}
		}

		private void FireRequestPerformSearch()
		{
			if (IsSearchOptionsValid)
			{
				this.RequestPerformSearch(null, null);
			}
		}

		/// <summary>
		/// When the result list has focus, Enter does not start a search; either way the key still
		/// passes to the base class.
		/// </summary>
		protected override bool ProcessDialogKey(Keys keyData)
		{
			if (keyData == Keys.Enter)
			{
				if (!CleverListViewResult.Focused)
				{
					FireRequestPerformSearch();
				}
			}
			return base.ProcessDialogKey(keyData);
		}

		private void ButtonSearch_Click(object sender, System.EventArgs e)
		{
			FireRequestPerformSearch();
		}

		/// <summary>
		/// The date picker and both activity combo boxes are usable only while the checkbox is
		/// checked.
		/// </summary>
		private void checkBoxNoActivityAfterDate_CheckedChanged(object sender, System.EventArgs e)
		{
			dateTimePickerActivitiesAfterDate.Enabled = checkBoxNoActivityAfterDate.Checked;
			comboBoxActivityStatus.Enabled = checkBoxNoActivityAfterDate.Checked;
			comboBoxActivityType.Enabled = checkBoxNoActivityAfterDate.Checked;
		}

		/// <summary>
		/// Resets every criterion to its start state, clears the results and returns focus to the
		/// CPR box.
		/// </summary>
		internal void ButtonNewSearch_Click(object sender, EventArgs e)
		{
			CleverListViewResult.Items.Clear();
			textBoxAddress.Text = "";
			textBoxPhone.Text = string.Empty;
			maskedTextBoxAgeIntervalFrom.Text = "";
			maskedTextBoxAgeIntervalTo.Text = "";
			TextBoxChildCPR.Text = "";
			TextBoxChildFirstname.Text = "";
			textBoxCalledName.Text = "";
			TextBoxChildSurname.Text = "";
			textBoxZipCode.Text = "";
			comboBoxSchools.SelectedValue = "-1";
			comboBoxInstitutions.SelectedValue = "-1";
			ComboBoxStatus.SelectedIndex = 0;
			comboBoxFamilyCategory.SelectedIndex = 0;
			comboBoxLocalArea.SelectedIndex = 0;
			checkBoxBothSexes.Checked = true;
			checkBoxBothActivePassive.Checked = true;
			textBoxClassBranch.Text = string.Empty;
			textBoxClassLevel.Text = string.Empty;
			comboBoxHealthCarePerson.SelectedIndex = 0;
			// Order matters. Unchecking "Alle" while both siblings are unchecked makes the handler
			// re-check it. Checking "Not archived" afterwards clears "Alle" and "Archived", which
			// leaves only "Not archived" set.
			checkBoxBothArchivedNotArchived.Checked = false;
			checkBoxFilterArchived.Checked = false;
			checkBoxFilterNotArchived.Checked = true;
			checkBoxNoActivityAfterDate.Checked = false;
			checkBoxNoGroup.Checked = false;
			dateTimePickerActivitiesAfterDate.Value = System.DateTime.Today;
			comboBoxActivityType.SelectedIndex = 0;
			comboBoxActivityStatus.SelectedIndex = 0;
			TextBoxChildCPR.Select();
		}

		/// <summary>
		/// Prints all rows of the result list under a fixed title.
		/// </summary>
		private void menuItem1_Click(object sender, System.EventArgs e)
		{
			CleverListViewResult.Print("", "Søgeliste på børn", true, true);
		}

		/// <summary>
		/// Loaded once for the type through ConfigFactory using GeneralConfig.ConfigID.
		/// </summary>
		private static GeneralConfig generalConfig = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);

		/// <summary>
		/// Prints journals only for the selected rows whose data object is a ChildObject.
		/// </summary>
		private void menuItem4_Click(object sender, System.EventArgs e)
		{
			PrintHelper.PrintJournal(CleverListViewResult.SelectedObjectsOfType<ChildObject>());
		}


		/// <summary>
		/// Runs a single time. Removing a freshly created delegate works because delegate equality
		/// compares the target and the method.
		/// </summary>
		private void ctrlFindChild_SizeChanged(object sender, System.EventArgs e)
		{
			TextBoxChildCPR.Select();
			this.SizeChanged -= new System.EventHandler(this.ctrlFindChild_SizeChanged);
		}

		private void comboBoxLocalArea_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			if (LocalAreaChanged != null)
				LocalAreaChanged(sender, e);
		}

		private void contextMenu1_Popup(object sender, System.EventArgs e)
		{
		}

		/// <summary>
		/// Despite its name, this is wired to the statistics menu item, not to the separator.
		/// </summary>
		private void menuItemSeperator2_Click(object sender, System.EventArgs e)
		{
			if (ExportToStatistics != null)
			{
				ExportToStatistics(sender, e);
			}
		}

		/// <summary>
		/// Detaches all three handlers so that the Checked changes made by SimulateRadioButtonLogic
		/// do not re-enter this method, then reattaches them.
		/// </summary>
		private void checkBoxSex_CheckedChanged(object sender, EventArgs e)
		{
			this.checkBoxBothSexes.CheckedChanged -= checkBoxSex_CheckedChanged;
			this.checkBoxFilterBoys.CheckedChanged -= checkBoxSex_CheckedChanged;
			this.checkBoxFilterGirls.CheckedChanged -= checkBoxSex_CheckedChanged;

			SimulateRadioButtonLogic((PrireRel.ObdeRa.Controls.CheckBox)sender, checkBoxBothSexes, checkBoxFilterBoys, checkBoxFilterGirls);

			this.checkBoxBothSexes.CheckedChanged += checkBoxSex_CheckedChanged;
			this.checkBoxFilterBoys.CheckedChanged += checkBoxSex_CheckedChanged;
			this.checkBoxFilterGirls.CheckedChanged += checkBoxSex_CheckedChanged;
		}

		/// <summary>
		/// Same pattern as the sex trio, applied to the active/passive boxes.
		/// </summary>
		private void checkBoxPassive_CheckedChanged(object sender, EventArgs e)
		{
			this.checkBoxFilterPassive.CheckedChanged -= checkBoxPassive_CheckedChanged;
			this.checkBoxFilterActive.CheckedChanged -= checkBoxPassive_CheckedChanged;
			this.checkBoxBothActivePassive.CheckedChanged -= checkBoxPassive_CheckedChanged;

			SimulateRadioButtonLogic((PrireRel.ObdeRa.Controls.CheckBox)sender, checkBoxBothActivePassive, checkBoxFilterActive, checkBoxFilterPassive);

			this.checkBoxFilterPassive.CheckedChanged += checkBoxPassive_CheckedChanged;
			this.checkBoxFilterActive.CheckedChanged += checkBoxPassive_CheckedChanged;
			this.checkBoxBothActivePassive.CheckedChanged += checkBoxPassive_CheckedChanged;
		}

		/// <summary>
		/// Same pattern, applied to the archived/not-archived boxes.
		/// </summary>
		private void CheckBoxArchivedCheckedChanged(object sender, EventArgs e)
		{
			this.checkBoxFilterArchived.CheckedChanged -= this.CheckBoxArchivedCheckedChanged;
			this.checkBoxFilterNotArchived.CheckedChanged -= this.CheckBoxArchivedCheckedChanged;
			this.checkBoxBothArchivedNotArchived.CheckedChanged -= this.CheckBoxArchivedCheckedChanged;

			SimulateRadioButtonLogic((PrireRel.ObdeRa.Controls.CheckBox)sender, checkBoxBothArchivedNotArchived, checkBoxFilterArchived, checkBoxFilterNotArchived);

			this.checkBoxFilterArchived.CheckedChanged += this.CheckBoxArchivedCheckedChanged;
			this.checkBoxFilterNotArchived.CheckedChanged += this.CheckBoxArchivedCheckedChanged;
			this.checkBoxBothArchivedNotArchived.CheckedChanged += this.CheckBoxArchivedCheckedChanged;
		}

		public event EventHandler MailMerge;
		/// <summary>
		/// Raised from the mail-merge menu item, with this control as sender and null arguments.
		/// </summary>
		private void menuItem2_Click(object sender, EventArgs e)
		{
			if (MailMerge != null)
				MailMerge(this, null);
		}

		/// <summary>
		/// An empty box is accepted. Anything else must convert to the ValidatingType DateTime, or
		/// focus stays here with an error.
		/// </summary>
		private void simpleDateTimePickerAgeIntervalFrom_Validating(object sender, CancelEventArgs e)
		{
			PrireRel.ObdeRa.Controls.MaskedTextBox mtbox = (PrireRel.ObdeRa.Controls.MaskedTextBox)sender;
			// Literals and prompts are excluded for this read, so an untouched "00/00/0000" mask
			// reads as an empty string.
			mtbox.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals;
			string all = mtbox.Text.Trim();
			mtbox.TextMaskFormat = MaskFormat.IncludePromptAndLiterals;

			if (!all.Equals(""))
			{
				mtbox.TextMaskFormat = MaskFormat.IncludePromptAndLiterals;
				// ValidateText returns null when the text cannot be converted to DateTime; that
				// cancels validation.
				e.Cancel = (mtbox.ValidateText() == null);
			}


			if (e.Cancel)
				errorProvider1.SetError(sender as Control, "Datoen skal skrives i formatet dd-MM-yyyy.");
			else
				errorProvider1.SetError(sender as Control, "");
		}

		/// <summary>
		/// Checks the format like the From box. When both boxes hold valid dates, it also rejects a
		/// To date earlier than the From date.
		/// </summary>
		private void simpleDateTimePickerAgeIntervalTo_Validating(object sender, CancelEventArgs e)
		{
			PrireRel.ObdeRa.Controls.MaskedTextBox mtbox = (PrireRel.ObdeRa.Controls.MaskedTextBox)sender;
			mtbox.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals;
			string msg = "";

			// An empty To box skips every check and clears the error.
			if (!mtbox.Text.Trim().Equals(""))
			{
				mtbox.TextMaskFormat = MaskFormat.IncludePromptAndLiterals;
				object okToVal = mtbox.ValidateText();
				e.Cancel = (okToVal == null);

				if (e.Cancel)
				{
					msg = "Datoen skal skrives i formatet dd-MM-yyyy.";
				}
				else
				{
					// The order check runs only when From has text and its ValidateText also
					// succeeds; otherwise only the format of To is checked.
					if (!maskedTextBoxAgeIntervalFrom.Text.Trim().Equals(""))
					{
						DateTime toDate = (DateTime)okToVal;
						okToVal = maskedTextBoxAgeIntervalFrom.ValidateText();
						if (okToVal != null)
						{
							DateTime fromDate = (DateTime)okToVal;
							// Example: From 10 May 2020 and To 1 May 2020 gives a negative
							// CompareTo, so the order message is shown and validation is
							// cancelled.
							if (toDate.CompareTo(fromDate) < 0)
							{
								msg = "Fra-dato må ikke være senere end til-dato.";
								e.Cancel = true;
							}
						}
					}
				}
			}
			if (e.Cancel)
				errorProvider1.SetError(sender as Control, msg);
			else
				errorProvider1.SetError(sender as Control, "");
		}

		/// <summary>
		/// cb1 is the "Alle" box of the trio, and current is the box that just changed. When
		/// current is not one of the three, nothing happens.
		/// </summary>
		private void SimulateRadioButtonLogic(PrireRel.ObdeRa.Controls.CheckBox current, PrireRel.ObdeRa.Controls.CheckBox cb1, PrireRel.ObdeRa.Controls.CheckBox cb2, PrireRel.ObdeRa.Controls.CheckBox cb3)
		{
			// A newly checked box clears the other two. Example: checking "Drenge" while "Alle" is
			// set clears "Alle" and "Piger".
			if (current.Checked == true)
			{
				if (current == cb1)
				{
					cb2.Checked = false;
					cb3.Checked = false;
				}
				else if (current == cb2)
				{
					cb1.Checked = false;
					cb3.Checked = false;
				}
				else if (current == cb3)
				{
					cb1.Checked = false;
					cb2.Checked = false;
				}
			}
			else
			{
				// Unchecking the only checked box re-checks it, so the trio never ends up with no
				// selection.
				if (current == cb1 && !cb2.Checked && !cb3.Checked)
				{
					cb1.Checked = true;
				}
				else if (current == cb2 && !cb1.Checked && !cb3.Checked)
				{
					cb2.Checked = true;
				}
				else if (current == cb3 && !cb1.Checked && !cb2.Checked)
				{
					cb3.Checked = true;
				}
			}
		}

		private void label9_Click(object sender, EventArgs e)
		{
		}

		/// <summary>
		/// Raised from the digital-post menu item, with this control as sender and null arguments.
		/// </summary>
		public event EventHandler SendDigitalPost;
		private void MenuItemSendDigital_Click(object sender, EventArgs e)
		{
			if (SendDigitalPost != null)
				SendDigitalPost(this, null);
		}

	}
}
