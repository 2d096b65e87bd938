/*
 * Hosts a main window that shows whichever user control is put in its view port, framed by an info
 * panel at the top, a left command menu and, in the journal context, a footer with approval
 * details and buttons. Callers set CurrentContext to pick which panels show, then size the window
 * with SetFormSize, which pads the requested client area with the sizes of those panels.
 * CurrentContext, ShowJournalVersionInfo, SetFormSize and the Resize event (hooked on Load) all
 * rerun one layout routine that places the panels by hand from ClientSize and the context. A
 * drop-down of journal dates wraps each ResultItem, and picking an entry raises
 * JournalViewDateChanged with that item.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Xml.Serialization;
using System.Runtime.Serialization;

using PrireRel.CybeTor.Controls.Menu;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Framework.ContextWrappers.BlankContext
{
	/// <summary>
	/// The UIP mainframe window.
	/// </summary>
	public class MainFrame : ContextWrapperWindowBase
	{
		private PrireRel.Controls.GroupBox patientInfoGroupBox;
		private PrireRel.Controls.GroupBox operatorGroupBox;
		private PrireRel.Controls.Panel panelLHSmenu;
		private System.Windows.Forms.Label patientNameLabel;
		private System.Windows.Forms.Label cprLabel;
		private System.Windows.Forms.Label studLabel;
		private System.Windows.Forms.Label rolleLabel;
		private System.Windows.Forms.Label stopLabel1;
		private System.Windows.Forms.Label stopLabel2;
		private System.Windows.Forms.Label patientNameDisplay;
		private System.Windows.Forms.Label cprDisplay;
		private System.Windows.Forms.Label studentLable;
		private System.Windows.Forms.Label rolleDisplay;
		private PrireRel.Controls.Panel viewPortPanel;
		private System.Windows.Forms.Label stopLabel4;
		private System.Windows.Forms.Label stopLabel3;
		private PrireRel.Controls.Panel infoPanel;
		private PrireRel.CybeTor.Controls.Menu.LeftMenu leftMenu1;
		private System.Windows.Forms.MainMenu mainMenu1;
		private System.Windows.Forms.MenuItem fileMenu;
		private System.Windows.Forms.MenuItem visMenu;
		private System.Windows.Forms.MenuItem vinMenu;
		private System.Windows.Forms.MenuItem helpMenu;
		private PrireRel.CybeTor.Controls.TSEPJButton tsepjDateButton;
		/// <summary>
		/// Backing value for CurrentContext; it starts as Patient in the constructor and decides
		/// both the layout and how SetFormSize pads sizes.
		/// </summary>
		private enumUIPContext _enmCurrentContext;		
		private PrireRel.Controls.Panel panelTitleBar;
		
		private PrireRel.CybeTor.Controls.ApprovedHeaderLable headerLable;

		private const int CONST_INFO_PANEL_TOP = 8; // specifies the notused height of the patient info panel - used for calculation of correct height.
		/// <summary>
		/// Width kept for the journal date filter panel; the journal layout subtracts it from the
		/// info panel width before splitting the rest between the two group boxes.
		/// </summary>
		private const int CONST_JOURNAL_INFO_PANEL_FIXED_WIDTH = 350;

		private PrireRel.Controls.Panel journalFilterDatePanel;
		private PrireRel.Controls.DateTimePicker dateTimePicker1;
		private PrireRel.Controls.ComboBox comboBoxJournalViewDate;
		private System.Windows.Forms.Label label2;
		private PrireRel.Controls.Panel panelFooter;
		private ctrlApprovedInfo ctrlFooterApprovedInfo;
		private PrireRel.Controls.Panel panelFooterButtons;
		internal PrireRel.CybeTor.Controls.TSMenuItemButton tsmibGodkend;
		internal PrireRel.CybeTor.Controls.TSMenuItemButton tsmibLuk;
		internal PrireRel.CybeTor.Controls.TSMenuItemButton tsMenuItemSave;

		/// <summary>
		/// Values behind the Show... properties below; of these, only ShowUserInfo also applies its
		/// value to a control when set.
		/// </summary>
		private bool _boolShowUserInfo = false;
		private bool _boolShowPatientInfo = false;
		private bool _boolShowLHSMenu = false;
		private bool _boolShowFooterButtons = false;
		private bool _boolShowJournalEditInfo = false;

		/// <summary>
		/// Mirrored into headerLable.Approved by IsApproved, so the flag and the header stay in
		/// step as long as changes go through that property.
		/// </summary>
		private bool _boolIsApproved = false;

        public delegate void JournalViewDateChangedDelegate(ResultItem resultItem);

        public event JournalViewDateChangedDelegate JournalViewDateChanged;

        /// <summary>
        /// Drop-down entry carrying a ResultItem; the combo box shows each entry through ToString,
        /// so the list text is the item's documented date in day-month-year and 24-hour time form.
        /// </summary>
        public class ComboBoxJournalViewDateItem
        {
            private const string CONST_DATETIME_FORMAT = "dd-MM-yyyy HH:mm:ss";

            public ResultItem ResultItem { get; set; }

            public ComboBoxJournalViewDateItem(ResultItem resultItem)
            {
                ResultItem = resultItem;
            }

            public override string ToString()
            {
                // Both ResultItem and its Status are dereferenced here, so every item added to the
                // list needs them set.
                return ResultItem.Status.Documented.Date.ToString(CONST_DATETIME_FORMAT);
            }
        }

        /// <summary>
        /// Runs on every selection change, including ones made in code through
        /// ComboBoxJournalViewDateSelectedResultItem. The cast expects every entry to be a
        /// ComboBoxJournalViewDateItem, which holds while items are added only through
        /// AddResultToJournalListBox.
        /// </summary>
        private void comboBoxJournalViewDate_SelectedIndexChanged(object sender, EventArgs e)
        {
            ComboBoxJournalViewDateItem selectedItem = (ComboBoxJournalViewDateItem)comboBoxJournalViewDate.SelectedItem;

            if (JournalViewDateChanged != null)
            {
                JournalViewDateChanged(selectedItem.ResultItem);
            }
        }


        private System.ComponentModel.IContainer components;

		public MainFrame()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();			
			// Manual start position makes the Top and Left assignments take effect, placing the
			// window at the screen's top-left corner.
			StartPosition = FormStartPosition.Manual;
			this.Top = 0;	
			this.Left = 0;
			this.DockPadding.Bottom = 0;
			this.DockPadding.Left = 1;
			this.DockPadding.Right = 0;	
			this.DockPadding.Top = 4;
            // Matches the Patient context the designer gave the header label; assigned to the
            // field, so no layout runs yet.
            _enmCurrentContext = enumUIPContext.Patient;
            // Subscribed after InitializeComponent, so designer setup cannot raise
            // JournalViewDateChanged.
            comboBoxJournalViewDate.SelectedIndexChanged += new System.EventHandler(this.comboBoxJournalViewDate_SelectedIndexChanged);
        }		

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// components holds only designer-created components such as the main menu; the base
			// Form disposes the child controls.
			if (disposing)
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MainFrame));
            this.mainMenu1 = new System.Windows.Forms.MainMenu(this.components);
            this.fileMenu = new System.Windows.Forms.MenuItem();
            this.visMenu = new System.Windows.Forms.MenuItem();
            this.vinMenu = new System.Windows.Forms.MenuItem();
            this.helpMenu = new System.Windows.Forms.MenuItem();
            this.patientInfoGroupBox = new PrireRel.Controls.GroupBox();
            this.patientNameLabel = new System.Windows.Forms.Label();
            this.cprLabel = new System.Windows.Forms.Label();
            this.stopLabel3 = new System.Windows.Forms.Label();
            this.stopLabel4 = new System.Windows.Forms.Label();
            this.patientNameDisplay = new System.Windows.Forms.Label();
            this.cprDisplay = new System.Windows.Forms.Label();
            this.panelLHSmenu = new PrireRel.Controls.Panel();
            this.leftMenu1 = new PrireRel.CybeTor.Controls.Menu.LeftMenu();
            this.operatorGroupBox = new PrireRel.Controls.GroupBox();
            this.studLabel = new System.Windows.Forms.Label();
            this.rolleLabel = new System.Windows.Forms.Label();
            this.stopLabel1 = new System.Windows.Forms.Label();
            this.stopLabel2 = new System.Windows.Forms.Label();
            this.studentLable = new System.Windows.Forms.Label();
            this.rolleDisplay = new System.Windows.Forms.Label();
            this.infoPanel = new PrireRel.Controls.Panel();
            this.journalFilterDatePanel = new PrireRel.Controls.Panel();
            this.comboBoxJournalViewDate = new PrireRel.Controls.ComboBox();
            this.dateTimePicker1 = new PrireRel.Controls.DateTimePicker();
            this.label2 = new System.Windows.Forms.Label();
            this.panelTitleBar = new PrireRel.Controls.Panel();
            this.headerLable = new PrireRel.CybeTor.Controls.ApprovedHeaderLable();
            this.tsepjDateButton = new PrireRel.CybeTor.Controls.TSEPJButton();
            this.viewPortPanel = new PrireRel.Controls.Panel();
            this.panelFooter = new PrireRel.Controls.Panel();
            this.ctrlFooterApprovedInfo = new ctrlApprovedInfo();
            this.panelFooterButtons = new PrireRel.Controls.Panel();
            this.tsMenuItemSave = new PrireRel.CybeTor.Controls.TSMenuItemButton();
            this.tsmibGodkend = new PrireRel.CybeTor.Controls.TSMenuItemButton();
            this.tsmibLuk = new PrireRel.CybeTor.Controls.TSMenuItemButton();
            this.patientInfoGroupBox.SuspendLayout();
            this.panelLHSmenu.SuspendLayout();
            this.operatorGroupBox.SuspendLayout();
            this.infoPanel.SuspendLayout();
            this.journalFilterDatePanel.SuspendLayout();
            this.panelTitleBar.SuspendLayout();
            this.panelFooter.SuspendLayout();
            this.panelFooterButtons.SuspendLayout();
            this.SuspendLayout();
            // 
            // mainMenu1
            // 
            this.mainMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.fileMenu,
            this.visMenu,
            this.vinMenu,
            this.helpMenu});
            // 
            // fileMenu
            // 
            this.fileMenu.Index = 0;
            this.fileMenu.Text = "Fil";
            // 
            // visMenu
            // 
            this.visMenu.Index = 1;
            this.visMenu.Text = "Vis";
            // 
            // vinMenu
            // 
            this.vinMenu.Index = 2;
            this.vinMenu.Text = "Vinduer";
            // 
            // helpMenu
            // 
            this.helpMenu.Index = 3;
            this.helpMenu.Text = "Hjælp";
            // 
            // patientInfoGroupBox
            // 
            this.patientInfoGroupBox.BackColor = System.Drawing.Color.White;
            this.patientInfoGroupBox.Controls.Add(this.patientNameLabel);
            this.patientInfoGroupBox.Controls.Add(this.cprLabel);
            this.patientInfoGroupBox.Controls.Add(this.stopLabel3);
            this.patientInfoGroupBox.Controls.Add(this.stopLabel4);
            this.patientInfoGroupBox.Controls.Add(this.patientNameDisplay);
            this.patientInfoGroupBox.Controls.Add(this.cprDisplay);
            this.patientInfoGroupBox.Location = new System.Drawing.Point(0, 8);
            this.patientInfoGroupBox.Name = "patientInfoGroupBox";
            this.patientInfoGroupBox.Size = new System.Drawing.Size(284, 57);
            this.patientInfoGroupBox.TabIndex = 1;
            this.patientInfoGroupBox.TabStop = false;
            this.patientInfoGroupBox.Text = "Patient info";
            // 
            // patientNameLabel
            // 
            this.patientNameLabel.AutoSize = true;
            this.patientNameLabel.BackColor = System.Drawing.Color.Transparent;
            this.patientNameLabel.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.patientNameLabel.Location = new System.Drawing.Point(16, 20);
            this.patientNameLabel.Name = "patientNameLabel";
            this.patientNameLabel.Size = new System.Drawing.Size(89, 13);
            this.patientNameLabel.TabIndex = 0;
            this.patientNameLabel.Text = "Patient navn";
            // 
            // cprLabel
            // 
            this.cprLabel.AutoSize = true;
            this.cprLabel.BackColor = System.Drawing.Color.Transparent;
            this.cprLabel.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cprLabel.Location = new System.Drawing.Point(16, 36);
            this.cprLabel.Name = "cprLabel";
            this.cprLabel.Size = new System.Drawing.Size(53, 13);
            this.cprLabel.TabIndex = 1;
            this.cprLabel.Text = "CPR nr.";
            // 
            // stopLabel3
            // 
            this.stopLabel3.BackColor = System.Drawing.Color.Transparent;
            this.stopLabel3.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.stopLabel3.Location = new System.Drawing.Point(100, 36);
            this.stopLabel3.Name = "stopLabel3";
            this.stopLabel3.Size = new System.Drawing.Size(9, 12);
            this.stopLabel3.TabIndex = 5;
            this.stopLabel3.Text = ":";
            // 
            // stopLabel4
            // 
            this.stopLabel4.BackColor = System.Drawing.Color.Transparent;
            this.stopLabel4.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.stopLabel4.Location = new System.Drawing.Point(100, 20);
            this.stopLabel4.Name = "stopLabel4";
            this.stopLabel4.Size = new System.Drawing.Size(9, 12);
            this.stopLabel4.TabIndex = 4;
            this.stopLabel4.Text = ":";
            // 
            // patientNameDisplay
            // 
            this.patientNameDisplay.AutoSize = true;
            this.patientNameDisplay.BackColor = System.Drawing.Color.Transparent;
            this.patientNameDisplay.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.patientNameDisplay.Location = new System.Drawing.Point(108, 20);
            this.patientNameDisplay.Name = "patientNameDisplay";
            this.patientNameDisplay.Size = new System.Drawing.Size(152, 13);
            this.patientNameDisplay.TabIndex = 1;
            this.patientNameDisplay.Text = "Peter Petersen";
            // 
            // cprDisplay
            // 
            this.cprDisplay.AutoSize = true;
            this.cprDisplay.BackColor = System.Drawing.Color.Transparent;
            this.cprDisplay.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cprDisplay.Location = new System.Drawing.Point(108, 36);
            this.cprDisplay.Name = "cprDisplay";
            this.cprDisplay.Size = new System.Drawing.Size(82, 13);
            this.cprDisplay.TabIndex = 2;
            this.cprDisplay.Text = "000000-0000";
            // 
            // panelLHSmenu
            // 
            this.panelLHSmenu.Controls.Add(this.leftMenu1);
            this.panelLHSmenu.Location = new System.Drawing.Point(10, 26);
            this.panelLHSmenu.Name = "panelLHSmenu";
            this.panelLHSmenu.Size = new System.Drawing.Size(128, 670);
            this.panelLHSmenu.TabIndex = 2;
            // 
            // leftMenu1
            // 
            this.leftMenu1.Location = new System.Drawing.Point(0, 0);
            this.leftMenu1.Name = "leftMenu1";
            this.leftMenu1.Size = new System.Drawing.Size(128, 21);
            this.leftMenu1.TabIndex = 0;
            this.leftMenu1.TabStop = false;
            this.leftMenu1.Title = null;
            // 
            // operatorGroupBox
            // 
            this.operatorGroupBox.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.operatorGroupBox.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(225)))), ((int)(((byte)(240)))), ((int)(((byte)(253)))));
            this.operatorGroupBox.Controls.Add(this.studLabel);
            this.operatorGroupBox.Controls.Add(this.rolleLabel);
            this.operatorGroupBox.Controls.Add(this.stopLabel1);
            this.operatorGroupBox.Controls.Add(this.stopLabel2);
            this.operatorGroupBox.Controls.Add(this.studentLable);
            this.operatorGroupBox.Controls.Add(this.rolleDisplay);
            this.operatorGroupBox.Location = new System.Drawing.Point(488, 8);
            this.operatorGroupBox.Name = "operatorGroupBox";
            this.operatorGroupBox.Size = new System.Drawing.Size(408, 57);
            this.operatorGroupBox.TabIndex = 3;
            this.operatorGroupBox.TabStop = false;
            this.operatorGroupBox.Text = "Bruger info";
            // 
            // studLabel
            // 
            this.studLabel.AutoSize = true;
            this.studLabel.BackColor = System.Drawing.Color.Transparent;
            this.studLabel.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.studLabel.Location = new System.Drawing.Point(16, 20);
            this.studLabel.Name = "studLabel";
            this.studLabel.Size = new System.Drawing.Size(70, 13);
            this.studLabel.TabIndex = 1;
            this.studLabel.Text = "Bruger ID";
            // 
            // rolleLabel
            // 
            this.rolleLabel.AutoSize = true;
            this.rolleLabel.BackColor = System.Drawing.Color.Transparent;
            this.rolleLabel.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.rolleLabel.Location = new System.Drawing.Point(16, 36);
            this.rolleLabel.Name = "rolleLabel";
            this.rolleLabel.Size = new System.Drawing.Size(39, 13);
            this.rolleLabel.TabIndex = 1;
            this.rolleLabel.Text = "Rolle";
            // 
            // stopLabel1
            // 
            this.stopLabel1.BackColor = System.Drawing.Color.Transparent;
            this.stopLabel1.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.stopLabel1.Location = new System.Drawing.Point(138, 20);
            this.stopLabel1.Name = "stopLabel1";
            this.stopLabel1.Size = new System.Drawing.Size(9, 12);
            this.stopLabel1.TabIndex = 2;
            this.stopLabel1.Text = ":";
            // 
            // stopLabel2
            // 
            this.stopLabel2.BackColor = System.Drawing.Color.Transparent;
            this.stopLabel2.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.stopLabel2.Location = new System.Drawing.Point(138, 36);
            this.stopLabel2.Name = "stopLabel2";
            this.stopLabel2.Size = new System.Drawing.Size(9, 12);
            this.stopLabel2.TabIndex = 3;
            this.stopLabel2.Text = ":";
            // 
            // studentLable
            // 
            this.studentLable.AutoSize = true;
            this.studentLable.BackColor = System.Drawing.Color.Transparent;
            this.studentLable.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.studentLable.Location = new System.Drawing.Point(146, 20);
            this.studentLable.Name = "studentLable";
            this.studentLable.Size = new System.Drawing.Size(166, 13);
            this.studentLable.TabIndex = 2;
            this.studentLable.Text = "Anne Andersen";
            // 
            // rolleDisplay
            // 
            this.rolleDisplay.AutoSize = true;
            this.rolleDisplay.BackColor = System.Drawing.Color.Transparent;
            this.rolleDisplay.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.rolleDisplay.Location = new System.Drawing.Point(146, 36);
            this.rolleDisplay.Name = "rolleDisplay";
            this.rolleDisplay.Size = new System.Drawing.Size(46, 13);
            this.rolleDisplay.TabIndex = 3;
            this.rolleDisplay.Text = "Bla bla";
            // 
            // infoPanel
            // 
            this.infoPanel.Controls.Add(this.operatorGroupBox);
            this.infoPanel.Controls.Add(this.journalFilterDatePanel);
            this.infoPanel.Controls.Add(this.panelTitleBar);
            this.infoPanel.Controls.Add(this.tsepjDateButton);
            this.infoPanel.Controls.Add(this.patientInfoGroupBox);
            this.infoPanel.Location = new System.Drawing.Point(128, 0);
            this.infoPanel.Name = "infoPanel";
            this.infoPanel.Padding = new System.Windows.Forms.Padding(4, 0, 0, 0);
            this.infoPanel.Size = new System.Drawing.Size(888, 80);
            this.infoPanel.TabIndex = 4;
            // 
            // journalFilterDatePanel
            // 
            this.journalFilterDatePanel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(225)))), ((int)(((byte)(240)))), ((int)(((byte)(253)))));
            this.journalFilterDatePanel.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.journalFilterDatePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.journalFilterDatePanel.Controls.Add(this.comboBoxJournalViewDate);
            this.journalFilterDatePanel.Controls.Add(this.dateTimePicker1);
            this.journalFilterDatePanel.Controls.Add(this.label2);
            this.journalFilterDatePanel.Location = new System.Drawing.Point(212, 26);
            this.journalFilterDatePanel.Name = "journalFilterDatePanel";
            this.journalFilterDatePanel.Size = new System.Drawing.Size(CONST_JOURNAL_INFO_PANEL_FIXED_WIDTH, 39);
            this.journalFilterDatePanel.TabIndex = 0;
            // 
            // comboBoxJournalViewDate
            // 
            this.comboBoxJournalViewDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxJournalViewDate.Font = new System.Drawing.Font("Verdana", 8F);
            this.comboBoxJournalViewDate.Location = new System.Drawing.Point(164, 10);
            this.comboBoxJournalViewDate.MaxDropDownItems = 25;
            this.comboBoxJournalViewDate.Name = "comboBoxJournalViewDate";
            this.comboBoxJournalViewDate.Size = new System.Drawing.Size(182, 21);
            this.comboBoxJournalViewDate.TabIndex = 5;
            // 
            // dateTimePicker1
            // 
            this.dateTimePicker1.CalendarForeColor = System.Drawing.Color.Black;
            this.dateTimePicker1.CalendarMonthBackground = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.dateTimePicker1.CalendarTitleBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.dateTimePicker1.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePicker1.CustomFormat = "dd-MM-yyyy HH:mm:ss";
            this.dateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom;
            this.dateTimePicker1.Location = new System.Drawing.Point(164, 10);
            this.dateTimePicker1.Name = "dateTimePicker1";
            this.dateTimePicker1.Size = new System.Drawing.Size(182, 20);
            this.dateTimePicker1.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Traditional;
            this.dateTimePicker1.TabIndex = 4;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(4, 12);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(165, 13);
            this.label2.TabIndex = 3;
            this.label2.Text = "Vis Journalside fra dato:";
            // 
            // panelTitleBar
            // 
            this.panelTitleBar.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.panelTitleBar.Controls.Add(this.headerLable);
            this.panelTitleBar.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelTitleBar.Location = new System.Drawing.Point(4, 64);
            this.panelTitleBar.Name = "panelTitleBar";
            this.panelTitleBar.Size = new System.Drawing.Size(884, 16);
            this.panelTitleBar.TabIndex = 5;
            // 
            // headerLable
            // 
            this.headerLable.Approved = false;
            this.headerLable.BackColor = System.Drawing.Color.Transparent;
            this.headerLable.Dock = System.Windows.Forms.DockStyle.Fill;
            this.headerLable.Font = new System.Drawing.Font("Verdana", 8F);
            this.headerLable.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.headerLable.Location = new System.Drawing.Point(0, 0);
            this.headerLable.Name = "headerLable";
            this.headerLable.Size = new System.Drawing.Size(884, 16);
            this.headerLable.TabIndex = 0;
            this.headerLable.Text = "Ikke godkendt";
            this.headerLable.UIPContext = PrireRel.CybeTor.Framework.enumUIPContext.Patient;
            // 
            // tsepjDateButton
            // 
            this.tsepjDateButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.tsepjDateButton.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.tsepjDateButton.BackgroundBottomColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tsepjDateButton.BackgroundGradientBottomColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tsepjDateButton.BackgroundGradientTopColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tsepjDateButton.BackgroundTopColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tsepjDateButton.BorderBottomColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.tsepjDateButton.BorderGradientBottomColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.tsepjDateButton.BorderGradientTopColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.tsepjDateButton.BorderTopColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.tsepjDateButton.DefaultBorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.tsepjDateButton.DialogResult = System.Windows.Forms.DialogResult.None;
            this.tsepjDateButton.DisabledFontColor = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(79)))), ((int)(((byte)(0)))));
            this.tsepjDateButton.DisabledGradientBottomColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tsepjDateButton.DisabledGradientTopColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tsepjDateButton.DisabledTopColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tsepjDateButton.DisbaledBottomColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tsepjDateButton.Enabled = false;
            this.tsepjDateButton.Font = new System.Drawing.Font("Tahoma", 10F, System.Drawing.FontStyle.Bold);
            this.tsepjDateButton.FontColor = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(79)))), ((int)(((byte)(0)))));
            this.tsepjDateButton.Location = new System.Drawing.Point(656, 4);
            this.tsepjDateButton.MouseDownFontColor = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(79)))), ((int)(((byte)(0)))));
            this.tsepjDateButton.MouseUpFontColor = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(79)))), ((int)(((byte)(0)))));
            this.tsepjDateButton.Name = "tsepjDateButton";
            this.tsepjDateButton.PressedFontColor = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(79)))), ((int)(((byte)(0)))));
            this.tsepjDateButton.Size = new System.Drawing.Size(232, 18);
            this.tsepjDateButton.TabIndex = 4;
            this.tsepjDateButton.Text = "tsepjButton1";
            this.tsepjDateButton.UseVisualStyleBackColor = false;
            // 
            // viewPortPanel
            // 
            this.viewPortPanel.Location = new System.Drawing.Point(182, 104);
            this.viewPortPanel.Name = "viewPortPanel";
            this.viewPortPanel.Size = new System.Drawing.Size(834, 584);
            this.viewPortPanel.TabIndex = 5;
            // 
            // panelFooter
            // 
            this.panelFooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelFooter.Controls.Add(this.ctrlFooterApprovedInfo);
            this.panelFooter.Controls.Add(this.panelFooterButtons);
            this.panelFooter.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelFooter.Location = new System.Drawing.Point(0, 702);
            this.panelFooter.Name = "panelFooter";
            this.panelFooter.Size = new System.Drawing.Size(1016, 39);
            this.panelFooter.TabIndex = 6;
            // 
            // ctrlFooterApprovedInfo
            // 
            this.ctrlFooterApprovedInfo.ApprovedBy = null;
            this.ctrlFooterApprovedInfo.ApprovedDate = global::PrireRel.CybeTor.Properties.Resources.VASSchemaclose;
            this.ctrlFooterApprovedInfo.Behandler = null;
            this.ctrlFooterApprovedInfo.Comments = null;
            this.ctrlFooterApprovedInfo.CorrectedDate = global::PrireRel.CybeTor.Properties.Resources.VASSchemaclose;
            this.ctrlFooterApprovedInfo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ctrlFooterApprovedInfo.Location = new System.Drawing.Point(0, 0);
            this.ctrlFooterApprovedInfo.Name = "ctrlFooterApprovedInfo";
            this.ctrlFooterApprovedInfo.Size = new System.Drawing.Size(744, 39);
            this.ctrlFooterApprovedInfo.TabIndex = 1;
            // 
            // panelFooterButtons
            // 
            this.panelFooterButtons.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(225)))), ((int)(((byte)(240)))), ((int)(((byte)(253)))));
            this.panelFooterButtons.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.panelFooterButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelFooterButtons.Controls.Add(this.tsMenuItemSave);
            this.panelFooterButtons.Controls.Add(this.tsmibGodkend);
            this.panelFooterButtons.Controls.Add(this.tsmibLuk);
            this.panelFooterButtons.Dock = System.Windows.Forms.DockStyle.Right;
            this.panelFooterButtons.Location = new System.Drawing.Point(744, 0);
            this.panelFooterButtons.Name = "panelFooterButtons";
            this.panelFooterButtons.Size = new System.Drawing.Size(272, 39);
            this.panelFooterButtons.TabIndex = 2;
            // 
            // tsMenuItemSave
            // 
            this.tsMenuItemSave.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.tsMenuItemSave.CommandItem = null;
            this.tsMenuItemSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.tsMenuItemSave.HAlignment = System.Drawing.ContentAlignment.MiddleRight;
            this.tsMenuItemSave.Location = new System.Drawing.Point(95, 9);
            this.tsMenuItemSave.Name = "tsMenuItemSave";
            this.tsMenuItemSave.Size = new System.Drawing.Size(84, 20);
            this.tsMenuItemSave.TabIndex = 1;
            this.tsMenuItemSave.Text = "&Gem";
            this.tsMenuItemSave.UseVisualStyleBackColor = false;
            // 
            // tsmibGodkend
            // 
            this.tsmibGodkend.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.tsmibGodkend.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.tsmibGodkend.CommandItem = null;
            this.tsmibGodkend.DialogResult = System.Windows.Forms.DialogResult.None;
            this.tsmibGodkend.HAlignment = System.Drawing.ContentAlignment.MiddleRight;
            this.tsmibGodkend.Location = new System.Drawing.Point(184, 9);
            this.tsmibGodkend.Name = "tsmibGodkend";
            this.tsmibGodkend.Size = new System.Drawing.Size(84, 20);
            this.tsmibGodkend.TabIndex = 0;
            this.tsmibGodkend.Text = "Godkend";
            this.tsmibGodkend.UseVisualStyleBackColor = false;
            // 
            // tsmibLuk
            // 
            this.tsmibLuk.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.tsmibLuk.CommandItem = null;
            this.tsmibLuk.DialogResult = System.Windows.Forms.DialogResult.None;
            this.tsmibLuk.HAlignment = System.Drawing.ContentAlignment.MiddleRight;
            this.tsmibLuk.Location = new System.Drawing.Point(5, 9);
            this.tsmibLuk.Name = "tsmibLuk";
            this.tsmibLuk.Size = new System.Drawing.Size(84, 20);
            this.tsmibLuk.TabIndex = 0;
            this.tsmibLuk.Text = "&Luk";
            this.tsmibLuk.UseVisualStyleBackColor = false;
            // 
            // MainFrame
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.ClientSize = new System.Drawing.Size(1016, 741);
            this.Controls.Add(this.panelFooter);
            this.Controls.Add(this.viewPortPanel);
            this.Controls.Add(this.infoPanel);
            this.Controls.Add(this.panelLHSmenu);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "MainFrame";
            this.Text = "MainFrame";
            this.Load += new System.EventHandler(this.PatientMainFrameWnd_Load);
            this.patientInfoGroupBox.ResumeLayout(false);
            this.patientInfoGroupBox.PerformLayout();
            this.panelLHSmenu.ResumeLayout(false);
            this.operatorGroupBox.ResumeLayout(false);
            this.operatorGroupBox.PerformLayout();
            this.infoPanel.ResumeLayout(false);
            this.journalFilterDatePanel.ResumeLayout(false);
            this.journalFilterDatePanel.PerformLayout();
            this.panelTitleBar.ResumeLayout(false);
            this.panelFooter.ResumeLayout(false);
            this.panelFooterButtons.ResumeLayout(false);
            this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Called from Load; once Resize is hooked here, the event drives layout from then on,
		/// while the setters call the layout routine directly at any time.
		/// </summary>
		private void InitMenu()
		{		
			leftMenu1.Title = "";      
			this.Resize += new EventHandler(PatientMainFrameWnd_Resize);
			leftMenu1.AdjustSize();
		}

		private void PatientMainFrameWnd_Load(object sender, System.EventArgs e)
		{
			InitMenu();
		}

		public string UIPTitle
		{
			get
			{
				return headerLable.Text;
			}
			set
			{
				headerLable.Text = value;
			}
		}

		/// <summary>
		/// Determines whether to display information about user in information panel.
		/// </summary>
		public bool ShowUserInfo
		{
			get
			{
				return _boolShowUserInfo;
			}
			set
			{
				// The visibility applies straight away, but a later CurrentContext assignment
				// overrides it, because that setter shows or hides the operator box by context.
				_boolShowUserInfo = value;
				operatorGroupBox.Visible = value;
			}
		}

		/// <summary>
		/// Determines whether to show patient information in information panel.
		/// </summary>
		public bool ShowPatientInfo
		{
			get
			{
				return _boolShowPatientInfo;
			}
			set
			{
				_boolShowPatientInfo = value;
			}
		}

        public bool ShowJournalVersionInfo
        {
            get
            {
                // WinForms reports effective visibility, so this reads false while the form itself
                // is hidden, even after true was set.
                return journalFilterDatePanel.Visible;
            }
            set
            {
                journalFilterDatePanel.Visible = value;
                // Reruns the layout; the handler ignores its null arguments.
                PatientMainFrameWnd_Resize(null, null);
            }
        }

		/// <summary>
		/// Controls visables of left-hand-side menu.
		/// </summary>
		public bool ShowLHSMenu
		{
			get
			{
				return _boolShowLHSMenu;
			}
			set
			{
				_boolShowLHSMenu = value;
			}
		}		

		/// <summary>
		/// Gets/sets the visibility of the buttons in the footer.
		/// </summary>
		public bool ShowFooterButtons
		{
			get
			{
				return _boolShowFooterButtons;
			}
			set
			{
				_boolShowFooterButtons = value;
			}
		}

		/// <summary>
		/// Gets/sets the visibility of the JournalEdit info panel.
		/// </summary>
		public bool ShowJournalEditInfo
		{
			get
			{
				return _boolShowJournalEditInfo;
			}
			set
			{
				_boolShowJournalEditInfo = value;
			}
		}

		public bool ShowApprovedInfoFooter
		{
			get
			{
				return ctrlFooterApprovedInfo.Visible;
			}
			set
			{
				// Hides only the approval details control; the footer panel around it and its
				// buttons keep the visibility CurrentContext gave them.
				ctrlFooterApprovedInfo.Visible = value;
			}
		}

		/// <summary>
		/// Sets the controls that needs to be seen in relation to the current context
		/// </summary>
		public enumUIPContext CurrentContext
		{
			set
			{
				// The header and the backing field change first because the layout call at the end
				// reads the context through the getter.
				headerLable.UIPContext = value;
				_enmCurrentContext = value;

				Menu = null; //bc. some classes as SedlerJournalOversigt.cs calls ref to mainmenu etc.

				// PatientJournal shows both info boxes, the date filter and the footer and hides
				// the left menu. Every other context hides those four and the title bar, leaving
				// the left menu's visibility as it was.
				if (value == enumUIPContext.PatientJournal)
				{
					patientInfoGroupBox.Visible = true; // show pt. info always in journal!!
					operatorGroupBox.Visible = true;    // show user info always in journal!!
					journalFilterDatePanel.Visible = true; // show Journalside fra filter always in journal!!
					panelFooter.Visible = true;			//used for displaying the "godkendt" collage
					panelLHSmenu.Visible = false;
				}
				else
				{
					patientInfoGroupBox.Visible = false; // hide info in other context contexts!!
					operatorGroupBox.Visible = false;    // hide info in other context contexts!!
					journalFilterDatePanel.Visible = false; // hide Journalside fra filter in other context contexts!!
					panelFooter.Visible = false;		//used for displaying the "godkendt" collage
					panelTitleBar.Visible = false;
				}

				PatientMainFrameWnd_Resize(null, null);
			}
			get
			{
				return _enmCurrentContext;
			}

		}

		/// <summary>
		/// Sets the name to display in the field for patient name in the information
		/// panel.
		/// </summary>
		public string PatientName
		{
			set
			{
				patientNameDisplay.Text = value;
			}
			get
			{
				return patientNameDisplay.Text;
			}
		}

		/// <summary>
		/// Sets the CPR to display in the field for patient CPR number in the 
		/// information panel.
		/// </summary>
		public string CPRNo
		{
			set
			{
				// The stored text is the formatted string, so the getter returns the formatted
				// form rather than the value passed in.
				cprDisplay.Text = PrireRel.Framework.Formatter.MassageCPRString(value);
			}
			get
			{
				return cprDisplay.Text;
			}
		}

		/// <summary>
		/// Sets the text in the title bar for the main window.
		/// </summary>
		public string WindowTitle
		{
			set
			{
				this.Text = value;
			}
			get
			{
				return this.Text;
			}
		}
		
		/// <summary>
		/// Gets or sets the date to display in the top right corner
		/// </summary>
		public string DateString
		{
			set
			{
				tsepjDateButton.Text = value;
			}
			get
			{
				return tsepjDateButton.Text;
			}
		}

		/// <summary>
		/// Gets or set the name to display informations about the user in
		/// information panel. 
		/// </summary>
		public string UserName
		{
			get
			{
				return studentLable.Text;
			}
			set
			{
				studentLable.Text = value;
			}
		}
				
		/// <summary>
		/// Gets or set the name of role to display informations 
		/// in information panel.
		/// </summary>
		public string UserRolle
		{
			get
			{
				return rolleDisplay.Text;
			}
			set
			{
				rolleDisplay.Text = value;
			}
		}

		/// <summary>
		/// Gets or sets the value that determines whether the action has
		/// been approved.
		/// </summary>
		public bool IsApproved
		{
			set
			{
				_boolIsApproved = value;
				headerLable.Approved = _boolIsApproved;
			}
			get
			{
				return _boolIsApproved;
			}
		}

		/// <summary>
		/// Gets or sets the text for the comment field in the footer of the
		/// patient journal context.
		/// </summary>
		public string InfoComments
		{
			set
			{
				ctrlFooterApprovedInfo.Comments = value;
			}
			get
			{
				return ctrlFooterApprovedInfo.Comments;
			}
		}

		public string InfoBehandler
		{
			set
			{
				ctrlFooterApprovedInfo.Behandler = value;
			}
			get
			{
				return ctrlFooterApprovedInfo.Behandler;
			}
		}

		/// <summary>
		/// Gets or sets the text for the approved by field in the footer of the
		/// patient journal context.
		/// </summary>
		public string InfoApprovedBy
		{
			set
			{
				ctrlFooterApprovedInfo.ApprovedBy = value;
			}
			get
			{
				return ctrlFooterApprovedInfo.ApprovedBy;
			}
		}

		/// <summary>
		/// Gets or sets the text for the corrected date field in the footer of the
		/// patient journal context.
		/// </summary>
		public string InfoCorrectedDate
		{
			set
			{
				ctrlFooterApprovedInfo.CorrectedDate = value;
			}
			get
			{
				return ctrlFooterApprovedInfo.CorrectedDate;
			}
		}

		/// <summary>
		/// Gets or sets the text for the approved date field in the footer of the
		/// patient journal context.
		/// </summary>
		public string InfoApprovedDate
		{
			set
			{
				ctrlFooterApprovedInfo.ApprovedDate = value;
			}
			get
			{
				return ctrlFooterApprovedInfo.ApprovedDate;
			}
		}

        public ResultItem ComboBoxJournalViewDateSelectedResultItem
        {
            set
            {
                // Matches by == on the ResultItem. Selecting a match raises JournalViewDateChanged
                // through the selection handler when the index changes. With no match the current
                // selection stays.
                foreach (ComboBoxJournalViewDateItem item in comboBoxJournalViewDate.Items)
                {
                    if (item.ResultItem == value)
                    {
                        comboBoxJournalViewDate.SelectedItem = item;
                        return;
                    }
                }
            }
            get
            {
                // Null when nothing is selected, for example right after ClearJournalListBox.
                return comboBoxJournalViewDate.SelectedItem == null ? null : ((ComboBoxJournalViewDateItem)comboBoxJournalViewDate.SelectedItem).ResultItem;
            }
        }

        public bool IsJournalVersionListBoxEnabled
        {
            get
            {
                return comboBoxJournalViewDate.Enabled;
            }
            set
            {
                comboBoxJournalViewDate.Enabled = value;
            }
        }

	    /// <summary>
	    /// Every public Add... method funnels here: the command is wrapped in a TSMenuItem tagged
	    /// with its menu section and handed to the left menu together with onTop.
	    /// </summary>
	    private void AddMenuItem(ICommand cmd, bool onTop, ItemType menuItemType)
	    {
		    CybeTor.Controls.Menu.TSMenuItem item = new CybeTor.Controls.Menu.TSMenuItem(cmd);
		    item.MenuType = menuItemType;
		    leftMenu1.AddMenuItem(item, onTop);
	    }
        public void DisplayInViewPort(UserControl ctrl)
        {
            // Controls.Clear removes the previous view without disposing it, so whoever created it
            // stays responsible for disposing it.
            viewPortPanel.Controls.Clear();
            viewPortPanel.Controls.Add(ctrl);
        }

		/// <summary>
		/// The overloads without onTop pass false.
		/// </summary>
		public void AddMiddleMenuItem(ICommand mi)
		{
			AddMiddleMenuItem(mi, false);
		}

		public void AddMiddleMenuItem(ICommand mi, bool onTop)
		{
            AddMenuItem(mi, onTop, ItemType.MidMenu);
		}

		public void AddTopMenuItem(ICommand mi)
		{
			AddTopMenuItem(mi, false);
		}

		public void AddTopMenuItem(ICommand mi, bool onTop)
		{
            AddMenuItem(mi, onTop, ItemType.TopMenu);
		}

		public void AddDynamicMenuItems(ICommand[] dmis)
		{
			// A null array adds nothing; entries go in array order, each with onTop false.
			if (dmis != null)
			{
				for (int i = 0; i < dmis.Length; i++)
				{
					AddMenuItem(dmis[i], false, ItemType.BottomMenu);
				}
			}
		}

		public void AddPageMenuItem(ICommand pmi)
		{
			AddMenuItem(pmi, false, ItemType.FourthMenuType);
		}

		public void ClearInfo()
		{
			ctrlFooterApprovedInfo.Clear();
		}		

        public void AddResultToJournalListBox(ResultItem resultItem)
        {
            // The wrapper keeps the original ResultItem reference, which the selection property
            // later compares against.
            comboBoxJournalViewDate.Items.Add(new ComboBoxJournalViewDateItem(resultItem));
        }

        public void ClearJournalListBox()
        {
            comboBoxJournalViewDate.Items.Clear();
        }

		/// <summary>
		/// Clamps def into min..max, turns min and max into window limits and sets the client area
		/// to def, each padded for the current context, so CurrentContext has to be set first.
		/// Example in the Patient context with designer sizes: def 600x400, min 800x500, max empty
		/// gives def 800x500 and a client area of 928x580.
		/// </summary>
		public void SetFormSize(Size def, Size min, Size max) 
		{
			this.SuspendLayout();
			// An empty Size skips that limit. Assigning ClientSize and then reading Size back
			// turns the padded client limit into an outer size including border and caption, which
			// is what MinimumSize takes.
			if (!min.IsEmpty)
			{
				// This is because SetClientSizeCore doesn't work. It should, but doesn't... Bug somewhere?
				ClientSize = AddBorderSizesBasedOnContext(min, this.CurrentContext); MinimumSize = Size;

				if (def.Width < min.Width) 
					def.Width = min.Width;

				if (def.Height < min.Height) 
					def.Height = min.Height;
			}

			if (!max.IsEmpty)
			{
				// This is because SetClientSizeCore doesn't work. It should, but doesn't... Bug somewhere?
				ClientSize = AddBorderSizesBasedOnContext(max, this.CurrentContext); MaximumSize = Size;

				if (def.Width > max.Width) 
					def.Width = max.Width;

				if (def.Height > max.Height) 
					def.Height = max.Height;
			}

			// Equal limits give a fixed border. Two empty Sizes are also equal, so passing both
			// empty yields FixedSingle.
			if( min.Equals(max) )
				FormBorderStyle = FormBorderStyle.FixedSingle;
			else
				FormBorderStyle = FormBorderStyle.Sizable;

			// This is because SetClientSizeCore doesn't work. It should, but doesn't... Bug somewhere?
			ClientSize = AddBorderSizesBasedOnContext(def, this.CurrentContext);           
			this.ResumeLayout();

			// Runs the layout directly, because the Resize event may not have been hooked yet.
			PatientMainFrameWnd_Resize(null, null);
		}

		/// <summary>
		/// Some control might not be visible in the given context therefore we have
		/// to calculate the size accordingly.
		/// </summary>
		/// <param name="sz"></param>
		private Size AddBorderSizesBasedOnContext(Size sz, enumUIPContext context)
		{
			// With designer sizes (info panel 80 high, menu 128 wide), 800x600 becomes 928x680 in
			// Patient or User, and 800x639 in PatientJournal when the left menu and footer report
			// hidden; any other context returns sz unchanged.
			int width = sz.Width;
			int height = sz.Height;

			switch (context)
			{
				// Patient falls through to User, so both contexts add the info panel height and the
				// left menu width.
				case enumUIPContext.Patient:	
					
				case enumUIPContext.User:
					height = height + infoPanel.Height;				
					// Only the journal hides the left menu, so these contexts always add its
					// width; its Visible stays false until the window is shown.
					width = width + panelLHSmenu.Width;
					break;
				case enumUIPContext.PatientJournal:
					height = height + infoPanel.Height;				
					if (panelLHSmenu.Visible)
						width = width + panelLHSmenu.Width;										
					if (panelFooter.Visible)
						height = height + panelFooter.Height;
					break;
				default:
					break;
			}

			sz.Width = width;
			sz.Height = height;

			return sz;
		}

		/// <summary>
		/// Called when the client window is resized.
		/// </summary>
		private void PatientMainFrameWnd_Resize(object sender, EventArgs e)
		{
			// This base layout runs in every context: the left menu is pinned to the top-left at
			// 128 wide before the view port is placed beside it.
			panelLHSmenu.Width = 128;
			panelLHSmenu.Top = 0;
			panelLHSmenu.Left = 0;

			infoPanel.Top = 0;		

			// The patient and user contexts keep the view port beside the left menu and below the
			// info panel, as their sizing reserves; the other contexts reserve no room for them.
			bool besidePanels = this.CurrentContext == enumUIPContext.Patient || this.CurrentContext == enumUIPContext.User;
			// Example for Patient with a 1016x741 client: the view port sits at 128,80 with size
			// 888x661.
			viewPortPanel.Left = besidePanels ? panelLHSmenu.Width : 0;		
			viewPortPanel.Top = besidePanels ? infoPanel.Height : 0;
			viewPortPanel.Width = ClientSize.Width - viewPortPanel.Left;
			viewPortPanel.Height = ClientSize.Height - viewPortPanel.Top;

			// Only the journal context lays out the side panels. In every other context the view
			// port keeps the area set above.
			if (this.CurrentContext == enumUIPContext.PatientJournal)
			{				
				// The journal collapses the left menu to zero width, so the info panel and view
				// port start at the left edge.
				panelLHSmenu.Width = 0;
				panelLHSmenu.Top = 0;
				panelLHSmenu.Left = 0;

				infoPanel.Top = 0;
				viewPortPanel.Top = infoPanel.Height;		
						
				infoPanel.Width = ClientSize.Width - panelLHSmenu.Width;
				infoPanel.Left = panelLHSmenu.Width;
				
				viewPortPanel.Left = panelLHSmenu.Width;				
				viewPortPanel.Width = ClientSize.Width - panelLHSmenu.Width;

				// With an info panel client width of 1016, this is 666. The patient box gets left
				// 4 and width 333, the operator box left 332 and width 334, and the filter panel
				// left 664 and width 352, ending at 1016.
				int groupBoxWidth = infoPanel.ClientSize.Width - CONST_JOURNAL_INFO_PANEL_FIXED_WIDTH;

				patientInfoGroupBox.Left = 4;
				patientInfoGroupBox.Top = 8;
				patientInfoGroupBox.Width = groupBoxWidth / 2;

				operatorGroupBox.Left = groupBoxWidth / 2 - 1;
				operatorGroupBox.Top = 8;
				operatorGroupBox.Width = groupBoxWidth / 2 + 1;
				
                journalFilterDatePanel.Top = 25;
				journalFilterDatePanel.Left = groupBoxWidth - 2;
				journalFilterDatePanel.Width = 352;

				panelFooter.Top = ClientSize.Height - panelFooter.Height;
				panelFooter.Left = 0;
				panelFooter.Width = ClientSize.Width;				

				panelLHSmenu.Height = 0;
				// Height left between the info panel and the footer; with a 741 client height, an
				// 80 info panel and a 39 footer, this is 622.
				viewPortPanel.Height = ClientSize.Height - panelFooter.Height - infoPanel.Height;
			}						
		}
	}
}
