using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Patient.UI
{
    public class FindPatientsControl : System.Windows.Forms.UserControl
    {
        private System.ComponentModel.IContainer components;
        internal PrireRel.Controls.ComboBox ComboBoxBookingCategory;
        internal PrireRel.Controls.TextBox TextBoxEmail;
        internal PrireRel.Controls.TextBox TextBoxPhone;
        internal PrireRel.Controls.Label Label8;
        internal PrireRel.Controls.Label Label7;
        internal PrireRel.Controls.TextBox TextBoxZipCode;
        internal PrireRel.Controls.Label Label6;
        internal System.Windows.Forms.TabPage TabPageAddress;
        internal PrireRel.Controls.TextBox TextBoxAddress;
        internal PrireRel.Controls.Label LabelAddress;
        internal PrireRel.CybeTor.Controls.ClinicSelector ControlClinicSelectorClinic;
        internal PrireRel.Controls.DateTimePicker DateTimePickerWithoutBookingsAfterDate;
        internal PrireRel.Controls.Label LabelAgeTo;
        internal PrireRel.Controls.CheckBox CheckBoxBookingType;
        internal PrireRel.Controls.CheckBox CheckBoxBookingTypeCategory;
        internal PrireRel.Controls.TextBox TextClass;
        internal PrireRel.Controls.Label Label1;
        internal PrireRel.Controls.Label LabelClass;
        internal PrireRel.Controls.TextBox TextBoxAgeFrom;
        internal PrireRel.Controls.Label LabelAgeFrom;
        internal PrireRel.Controls.ComboBox ComboBoxBookingType;
        internal System.Windows.Forms.Label Label5;
        internal PrireRel.Controls.TextBox TextBoxAgeTo;
        internal PrireRel.Controls.CheckBox CheckBoxWithoutBookings;
        internal PrireRel.Controls.Label LabelLastName;
        internal PrireRel.Controls.Button ButtonNewSearch;
        internal PrireRel.Controls.Button ButtonSearch;
        internal PrireRel.Controls.TextBox TextPatientCPR;
        internal PrireRel.Controls.TextBox TextPatientName;
        internal PrireRel.Controls.Label LabelPatientName;
        internal PrireRel.Controls.ComboBox ComboBoxJournalSearch;
        internal PrireRel.Controls.Label Label12;
        internal PrireRel.Controls.Button ButtonJournalSearch;
        internal PrireRel.Controls.TextBox TextBoxJournalSearch;
        internal PrireRel.Controls.Label Label11;
        internal PrireRel.Controls.Label Label2;
        internal PrireRel.Controls.TextBox TextPatientLastName;
        internal PrireRel.Controls.ComboBox ComboBoxOrtoStatus;
        internal PrireRel.Controls.Label LabelOrtoStatus;
        internal System.Windows.Forms.TabPage TabPage2;
        internal PrireRel.Controls.TextBox TextBoxInstitut;
        internal PrireRel.Controls.Label Label3;
        internal PrireRel.Controls.ComboBox CleverComboSchool;
        internal PrireRel.Controls.Label LabelSchool;
        internal PrireRel.Controls.CheckBox CheckClinicLocked;
        internal System.Windows.Forms.TabPage TabPage6;
        internal PrireRel.Controls.ComboBox ComboBoxPatientStatus;
        internal PrireRel.Controls.Label LabelClinic;
        internal PrireRel.Controls.Button ButtonCreateRangedBooking;
        internal PrireRel.Controls.Button ButtonMerge;
        internal PrireRel.Controls.ListView CLV;
        internal System.Windows.Forms.ColumnHeader ColumnCPR;
        internal System.Windows.Forms.ColumnHeader ColumnFirstName;
        internal System.Windows.Forms.ColumnHeader ColumnLastName;
        internal System.Windows.Forms.ContextMenu ContextMenuSearch;
        internal System.Windows.Forms.MenuItem MenuItemChoose;
        internal System.Windows.Forms.MenuItem MenuItemShowPatient;
        internal System.Windows.Forms.MenuItem MenuItem11;
        internal System.Windows.Forms.MenuItem MenuItem12;
        internal System.Windows.Forms.Panel PanelButtons;
        internal PrireRel.Controls.Button ButtonBook;
        internal PrireRel.Controls.Button ButtonOpenPatients;
        internal PrireRel.Controls.CheckBox CheckSelectAll;
        internal PrireRel.Controls.CheckBox CheckBoxAddToList;
        internal PrireRel.Controls.Button ButtonAddPatientJournalNote;
        internal System.Windows.Forms.Panel Panel1;
        internal System.Windows.Forms.Panel PanelMain;
        internal PrireRel.Controls.GroupBox GroupBoxSearchContext;
        internal PrireRel.Controls.CheckBox CheckBoxGenderBoy;
        internal PrireRel.Controls.CheckBox CheckBoxGenderGirl;
        internal PrireRel.Controls.CheckBox CheckBoxSearchArchive;
        internal PrireRel.Controls.CheckBox CheckBoxSearchActive;
        internal PrireRel.Controls.Label LabelSex;
        internal PrireRel.Controls.Label LabelArchiveStatus;
        internal PrireRel.Controls.CheckBox CheckBoxAutomaticallyMaintained;
        internal PrireRel.Controls.CheckBox CheckBoxManuallyMaintained;
        internal PrireRel.Controls.Label LabelMaintenance;
        internal PrireRel.Controls.GroupBox GroupSearchParam;
        internal PrireRel.Controls.TabControl TabControl1;
        internal System.Windows.Forms.TabPage TabPageBasis;
        internal System.Windows.Forms.TabPage TabPageDentist;
        internal PrireRel.Controls.ComboBox ComboBoxDentist;
        internal PrireRel.Controls.Label Label4;
        internal System.Windows.Forms.TabPage TabPage5;
        internal PrireRel.Controls.Label LabelPatientCpr;
        internal PrintDocument PrintDocument1;
        internal System.Windows.Forms.ToolTip ToolTip;
        internal System.Windows.Forms.ErrorProvider ErrorProvider;

        public FindPatientsControl()
        {
            InitializeComponent();
        }

        //UserControl overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        #region  Windows Form Designer generated code 
        //NOTE: The following procedure is required by the Windows Form Designer
        //It can be modified using the Windows Form Designer.  
        //Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FindPatientsControl));
            this.ComboBoxBookingCategory = new PrireRel.Controls.ComboBox();
            this.TextBoxEmail = new PrireRel.Controls.TextBox();
            this.TextBoxPhone = new PrireRel.Controls.TextBox();
            this.Label8 = new PrireRel.Controls.Label();
            this.Label7 = new PrireRel.Controls.Label();
            this.TextBoxZipCode = new PrireRel.Controls.TextBox();
            this.Label6 = new PrireRel.Controls.Label();
            this.TabPageAddress = new System.Windows.Forms.TabPage();
            this.TextBoxAddress = new PrireRel.Controls.TextBox();
            this.LabelAddress = new PrireRel.Controls.Label();
            this.ControlClinicSelectorClinic = new PrireRel.CybeTor.Controls.ClinicSelector();
            this.DateTimePickerWithoutBookingsAfterDate = new PrireRel.Controls.DateTimePicker();
            this.LabelAgeTo = new PrireRel.Controls.Label();
            this.CheckBoxBookingType = new PrireRel.Controls.CheckBox();
            this.CheckBoxBookingTypeCategory = new PrireRel.Controls.CheckBox();
            this.TextClass = new PrireRel.Controls.TextBox();
            this.Label1 = new PrireRel.Controls.Label();
            this.LabelClass = new PrireRel.Controls.Label();
            this.TextBoxAgeFrom = new PrireRel.Controls.TextBox();
            this.LabelAgeFrom = new PrireRel.Controls.Label();
            this.ComboBoxBookingType = new PrireRel.Controls.ComboBox();
            this.Label5 = new System.Windows.Forms.Label();
            this.TextBoxAgeTo = new PrireRel.Controls.TextBox();
            this.CheckBoxWithoutBookings = new PrireRel.Controls.CheckBox();
            this.LabelLastName = new PrireRel.Controls.Label();
            this.ButtonNewSearch = new PrireRel.Controls.Button();
            this.ButtonSearch = new PrireRel.Controls.Button();
            this.TextPatientCPR = new PrireRel.Controls.TextBox();
            this.TextPatientName = new PrireRel.Controls.TextBox();
            this.LabelPatientName = new PrireRel.Controls.Label();
            this.ComboBoxJournalSearch = new PrireRel.Controls.ComboBox();
            this.Label12 = new PrireRel.Controls.Label();
            this.ButtonJournalSearch = new PrireRel.Controls.Button();
            this.TextBoxJournalSearch = new PrireRel.Controls.TextBox();
            this.Label11 = new PrireRel.Controls.Label();
            this.Label2 = new PrireRel.Controls.Label();
            this.TextPatientLastName = new PrireRel.Controls.TextBox();
            this.ComboBoxOrtoStatus = new PrireRel.Controls.ComboBox();
            this.LabelOrtoStatus = new PrireRel.Controls.Label();
            this.TabPage2 = new System.Windows.Forms.TabPage();
            this.TextBoxInstitut = new PrireRel.Controls.TextBox();
            this.Label3 = new PrireRel.Controls.Label();
            this.CleverComboSchool = new PrireRel.Controls.ComboBox();
            this.LabelSchool = new PrireRel.Controls.Label();
            this.CheckClinicLocked = new PrireRel.Controls.CheckBox();
            this.TabPage6 = new System.Windows.Forms.TabPage();
            this.ComboBoxPatientStatus = new PrireRel.Controls.ComboBox();
            this.LabelClinic = new PrireRel.Controls.Label();
            this.ButtonCreateRangedBooking = new PrireRel.Controls.Button();
            this.ButtonMerge = new PrireRel.Controls.Button();
            this.CLV = new PrireRel.Controls.ListView();
            this.ColumnCPR = new System.Windows.Forms.ColumnHeader();
            this.ColumnFirstName = new System.Windows.Forms.ColumnHeader();
            this.ColumnLastName = new System.Windows.Forms.ColumnHeader();
            this.ContextMenuSearch = new System.Windows.Forms.ContextMenu();
            this.MenuItemChoose = new System.Windows.Forms.MenuItem();
            this.MenuItemShowPatient = new System.Windows.Forms.MenuItem();
            this.MenuItem11 = new System.Windows.Forms.MenuItem();
            this.MenuItem12 = new System.Windows.Forms.MenuItem();
            this.PanelButtons = new System.Windows.Forms.Panel();
            this.ButtonBook = new PrireRel.Controls.Button();
            this.ButtonOpenPatients = new PrireRel.Controls.Button();
            this.CheckSelectAll = new PrireRel.Controls.CheckBox();
            this.CheckBoxAddToList = new PrireRel.Controls.CheckBox();
            this.ButtonAddPatientJournalNote = new PrireRel.Controls.Button();
            this.Panel1 = new System.Windows.Forms.Panel();
            this.PanelMain = new System.Windows.Forms.Panel();
            this.GroupBoxSearchContext = new PrireRel.Controls.GroupBox();
            this.CheckBoxGenderBoy = new PrireRel.Controls.CheckBox();
            this.CheckBoxGenderGirl = new PrireRel.Controls.CheckBox();
            this.CheckBoxSearchArchive = new PrireRel.Controls.CheckBox();
            this.CheckBoxSearchActive = new PrireRel.Controls.CheckBox();
            this.LabelSex = new PrireRel.Controls.Label();
            this.LabelArchiveStatus = new PrireRel.Controls.Label();
            this.CheckBoxAutomaticallyMaintained = new PrireRel.Controls.CheckBox();
            this.CheckBoxManuallyMaintained = new PrireRel.Controls.CheckBox();
            this.LabelMaintenance = new PrireRel.Controls.Label();
            this.GroupSearchParam = new PrireRel.Controls.GroupBox();
            this.TabControl1 = new PrireRel.Controls.TabControl();
            this.TabPageBasis = new System.Windows.Forms.TabPage();
            this.TabPageDentist = new System.Windows.Forms.TabPage();
            this.ComboBoxDentist = new PrireRel.Controls.ComboBox();
            this.Label4 = new PrireRel.Controls.Label();
            this.TabPage5 = new System.Windows.Forms.TabPage();
            this.LabelPatientCpr = new PrireRel.Controls.Label();
            this.PrintDocument1 = new System.Drawing.Printing.PrintDocument();
            this.ToolTip = new System.Windows.Forms.ToolTip(this.components);
            this.ErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            this.TabPageAddress.SuspendLayout();
            this.TabPage2.SuspendLayout();
            this.TabPage6.SuspendLayout();
            this.PanelButtons.SuspendLayout();
            this.Panel1.SuspendLayout();
            this.PanelMain.SuspendLayout();
            this.GroupBoxSearchContext.SuspendLayout();
            this.GroupSearchParam.SuspendLayout();
            this.TabControl1.SuspendLayout();
            this.TabPageBasis.SuspendLayout();
            this.TabPageDentist.SuspendLayout();
            this.TabPage5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ErrorProvider)).BeginInit();
            this.SuspendLayout();
            //
            //ComboBoxBookingCategory
            //
            this.ComboBoxBookingCategory.Anchor = (AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right;
            this.ComboBoxBookingCategory.DropDownStyle = ComboBoxStyle.DropDownList;
            this.ComboBoxBookingCategory.Enabled = false;
            this.ComboBoxBookingCategory.Font = new Font("Verdana", 8.0f);
            this.ComboBoxBookingCategory.Location = new Point(204, 47);
            this.ComboBoxBookingCategory.MaxDropDownItems = 25;
            this.ComboBoxBookingCategory.Name = "ComboBoxBookingCategory";
            this.ComboBoxBookingCategory.Size = new Size(192, 21);
            this.ComboBoxBookingCategory.TabIndex = 4;
            //
            //TextBoxEmail
            //
            this.TextBoxEmail.Anchor = (AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right;
            this.TextBoxEmail.BackColor = Color.White;
            this.TextBoxEmail.Font = new Font("Verdana", 8.0f);
            this.TextBoxEmail.ForeColor = Color.Black;
            this.TextBoxEmail.Location = new Point(72, 74);
            this.TextBoxEmail.Name = "TextBoxEmail";
            this.TextBoxEmail.Size = new Size(328, 20);
            this.TextBoxEmail.TabIndex = 13;
            //
            //TextBoxPhone
            //
            this.TextBoxPhone.BackColor = Color.White;
            this.TextBoxPhone.Font = new Font("Verdana", 8.0f);
            this.TextBoxPhone.ForeColor = Color.Black;
            this.TextBoxPhone.Location = new Point(72, 52);
            this.TextBoxPhone.Name = "TextBoxPhone";
            this.TextBoxPhone.Size = new Size(96, 20);
            this.TextBoxPhone.TabIndex = 12;
            //
            //Label8
            //
            this.Label8.AutoSize = true;
            this.Label8.BackColor = Color.Transparent;
            this.Label8.Font = new Font("Verdana", 8.0f);
            this.Label8.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.Label8.Location = new Point(8, 74);
            this.Label8.Name = "Label8";
            this.Label8.Size = new Size(38, 13);
            this.Label8.TabIndex = 11;
            this.Label8.Text = "Email";
            //
            //Label7
            //
            this.Label7.AutoSize = true;
            this.Label7.BackColor = Color.Transparent;
            this.Label7.Font = new Font("Verdana", 8.0f);
            this.Label7.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.Label7.Location = new Point(8, 52);
            this.Label7.Name = "Label7";
            this.Label7.Size = new Size(61, 13);
            this.Label7.TabIndex = 10;
            this.Label7.Text = "Telefonnr";
            //
            //TextBoxZipCode
            //
            this.TextBoxZipCode.BackColor = Color.White;
            this.TextBoxZipCode.Font = new Font("Verdana", 8.0f);
            this.TextBoxZipCode.ForeColor = Color.Black;
            this.TextBoxZipCode.Location = new Point(72, 30);
            this.TextBoxZipCode.Name = "TextBoxZipCode";
            this.TextBoxZipCode.Size = new Size(48, 20);
            this.TextBoxZipCode.TabIndex = 9;
            //
            //Label6
            //
            this.Label6.AutoSize = true;
            this.Label6.BackColor = Color.Transparent;
            this.Label6.Font = new Font("Verdana", 8.0f);
            this.Label6.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.Label6.Location = new Point(8, 30);
            this.Label6.Name = "Label6";
            this.Label6.Size = new Size(47, 13);
            this.Label6.TabIndex = 8;
            this.Label6.Text = "Postnr.";
            //
            //TabPageAddress
            //
            this.TabPageAddress.BackColor = Color.FromArgb(((Int32)(((Byte)(242)))), ((Int32)(((Byte)(248)))), ((Int32)(((Byte)(253)))));
            this.TabPageAddress.Controls.Add(this.TextBoxEmail);
            this.TabPageAddress.Controls.Add(this.TextBoxPhone);
            this.TabPageAddress.Controls.Add(this.Label8);
            this.TabPageAddress.Controls.Add(this.Label7);
            this.TabPageAddress.Controls.Add(this.TextBoxZipCode);
            this.TabPageAddress.Controls.Add(this.Label6);
            this.TabPageAddress.Controls.Add(this.TextBoxAddress);
            this.TabPageAddress.Controls.Add(this.LabelAddress);
            this.TabPageAddress.Location = new Point(4, 25);
            this.TabPageAddress.Name = "TabPageAddress";
            this.TabPageAddress.Size = new Size(409, 97);
            this.TabPageAddress.TabIndex = 3;
            this.TabPageAddress.Text = "Ad&resse";
            this.TabPageAddress.Visible = false;
            //
            //TextBoxAddress
            //
            this.TextBoxAddress.Anchor = (AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right;
            this.TextBoxAddress.BackColor = Color.White;
            this.TextBoxAddress.Font = new Font("Verdana", 8.0f);
            this.TextBoxAddress.ForeColor = Color.Black;
            this.TextBoxAddress.Location = new Point(72, 7);
            this.TextBoxAddress.Name = "TextBoxAddress";
            this.TextBoxAddress.Size = new Size(328, 20);
            this.TextBoxAddress.TabIndex = 7;
            //
            //LabelAddress
            //
            this.LabelAddress.AutoSize = true;
            this.LabelAddress.BackColor = Color.Transparent;
            this.LabelAddress.Font = new Font("Verdana", 8.0f);
            this.LabelAddress.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.LabelAddress.Location = new Point(8, 7);
            this.LabelAddress.Name = "LabelAddress";
            this.LabelAddress.Size = new Size(53, 13);
            this.LabelAddress.TabIndex = 6;
            this.LabelAddress.Text = "Adresse";
            //
            //ControlClinicSelectorClinic
            //
            this.ControlClinicSelectorClinic.Anchor = (AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right;
            this.ControlClinicSelectorClinic.BackColor = Color.FromArgb(((Int32)(((Byte)(242)))), ((Int32)(((Byte)(248)))), ((Int32)(((Byte)(253)))));
            this.ControlClinicSelectorClinic.Clinic = null;
            this.ControlClinicSelectorClinic.ClinicId = null;
            this.ControlClinicSelectorClinic.Location = new Point(112, 52);
            this.ControlClinicSelectorClinic.Name = "ControlClinicSelectorClinic";
            this.ControlClinicSelectorClinic.Size = new Size(280, 22);
            this.ControlClinicSelectorClinic.TabIndex = 10;
            //
            //DateTimePickerWithoutBookingsAfterDate
            //
            this.DateTimePickerWithoutBookingsAfterDate.Anchor = (AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right;
            this.DateTimePickerWithoutBookingsAfterDate.CalendarForeColor = Color.Black;
            this.DateTimePickerWithoutBookingsAfterDate.CalendarMonthBackground = Color.FromArgb(((Int32)(((Byte)(231)))), ((Int32)(((Byte)(243)))), ((Int32)(((Byte)(255)))));
            this.DateTimePickerWithoutBookingsAfterDate.CalendarTitleBackColor = Color.FromArgb(((Int32)(((Byte)(55)))), ((Int32)(((Byte)(188)))), ((Int32)(((Byte)(254)))));
            this.DateTimePickerWithoutBookingsAfterDate.CalendarTitleForeColor = Color.Black;
            this.DateTimePickerWithoutBookingsAfterDate.CustomFormat = "HH:mm (d.M.yyyy)";
            this.DateTimePickerWithoutBookingsAfterDate.Location = new Point(268, 5);
            this.DateTimePickerWithoutBookingsAfterDate.Name = "DateTimePickerWithoutBookingsAfterDate";
            this.DateTimePickerWithoutBookingsAfterDate.Size = new Size(128, 20);
            this.DateTimePickerWithoutBookingsAfterDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
            this.DateTimePickerWithoutBookingsAfterDate.TabIndex = 1;
            //
            //LabelAgeTo
            //
            this.LabelAgeTo.AutoSize = true;
            this.LabelAgeTo.BackColor = Color.Transparent;
            this.LabelAgeTo.Font = new Font("Verdana", 8.0f);
            this.LabelAgeTo.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.LabelAgeTo.Location = new Point(208, 30);
            this.LabelAgeTo.Name = "LabelAgeTo";
            this.LabelAgeTo.Size = new Size(20, 13);
            this.LabelAgeTo.TabIndex = 5;
            this.LabelAgeTo.Text = "Til";
            //
            //CheckBoxBookingType
            //
            this.CheckBoxBookingType.BackColor = Color.Transparent;
            this.CheckBoxBookingType.Enabled = false;
            this.CheckBoxBookingType.FlatStyle = FlatStyle.Flat;
            this.CheckBoxBookingType.Font = new Font("Verdana", 8.0f);
            this.CheckBoxBookingType.ForeColor = SystemColors.ControlText;
            this.CheckBoxBookingType.Location = new Point(8, 73);
            this.CheckBoxBookingType.Name = "CheckBoxBookingType";
            this.CheckBoxBookingType.Size = new Size(88, 18);
            this.CheckBoxBookingType.TabIndex = 5;
            this.CheckBoxBookingType.Text = "Aftaletypen";
            this.CheckBoxBookingType.UseVisualStyleBackColor = false;
            //
            //CheckBoxBookingTypeCategory
            //
            this.CheckBoxBookingTypeCategory.BackColor = Color.Transparent;
            this.CheckBoxBookingTypeCategory.Enabled = false;
            this.CheckBoxBookingTypeCategory.FlatStyle = FlatStyle.Flat;
            this.CheckBoxBookingTypeCategory.Font = new Font("Verdana", 8.0f);
            this.CheckBoxBookingTypeCategory.ForeColor = SystemColors.ControlText;
            this.CheckBoxBookingTypeCategory.Location = new Point(8, 47);
            this.CheckBoxBookingTypeCategory.Name = "CheckBoxBookingTypeCategory";
            this.CheckBoxBookingTypeCategory.Size = new Size(88, 18);
            this.CheckBoxBookingTypeCategory.TabIndex = 3;
            this.CheckBoxBookingTypeCategory.Text = "Kategorien";
            this.CheckBoxBookingTypeCategory.UseVisualStyleBackColor = false;
            //
            //TextClass
            //
            this.TextClass.BackColor = Color.White;
            this.TextClass.Font = new Font("Verdana", 8.0f);
            this.TextClass.ForeColor = Color.Black;
            this.TextClass.Location = new Point(112, 7);
            this.TextClass.MaxLength = 4;
            this.TextClass.Name = "TextClass";
            this.TextClass.Size = new Size(80, 20);
            this.TextClass.TabIndex = 1;
            //
            //Label1
            //
            this.Label1.AutoSize = true;
            this.Label1.BackColor = Color.Transparent;
            this.Label1.Font = new Font("Verdana", 8.0f);
            this.Label1.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.Label1.Location = new Point(8, 30);
            this.Label1.Name = "Label1";
            this.Label1.Size = new Size(74, 13);
            this.Label1.TabIndex = 2;
            this.Label1.Text = "Fødselsdato";
            //
            //LabelClass
            //
            this.LabelClass.AutoSize = true;
            this.LabelClass.BackColor = Color.Transparent;
            this.LabelClass.Font = new Font("Verdana", 8.0f);
            this.LabelClass.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.LabelClass.Location = new Point(8, 7);
            this.LabelClass.Name = "LabelClass";
            this.LabelClass.Size = new Size(63, 13);
            this.LabelClass.TabIndex = 0;
            this.LabelClass.Text = "Klasse";
            //
            //TextBoxAgeFrom
            //
            this.TextBoxAgeFrom.Font = new Font("Verdana", 8.0f);
            this.TextBoxAgeFrom.ForeColor = Color.FromArgb(((Int32)(((Byte)(0)))), ((Int32)(((Byte)(0)))), ((Int32)(((Byte)(0)))));
            this.TextBoxAgeFrom.Location = new Point(112, 30);
            this.TextBoxAgeFrom.MaxLength = 10;
            this.TextBoxAgeFrom.Name = "TextBoxAgeFrom";
            this.TextBoxAgeFrom.Size = new Size(80, 20);
            this.TextBoxAgeFrom.TabIndex = 4;
            //
            //LabelAgeFrom
            //
            this.LabelAgeFrom.AutoSize = true;
            this.LabelAgeFrom.BackColor = Color.Transparent;
            this.LabelAgeFrom.Font = new Font("Verdana", 8.0f);
            this.LabelAgeFrom.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.LabelAgeFrom.Location = new Point(80, 30);
            this.LabelAgeFrom.Name = "LabelAgeFrom";
            this.LabelAgeFrom.Size = new Size(25, 13);
            this.LabelAgeFrom.TabIndex = 3;
            this.LabelAgeFrom.Text = "Fra";
            //
            //ComboBoxBookingType
            //
            this.ComboBoxBookingType.Anchor = (AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right;
            this.ComboBoxBookingType.DropDownStyle = ComboBoxStyle.DropDownList;
            this.ComboBoxBookingType.Enabled = false;
            this.ComboBoxBookingType.Font = new Font("Verdana", 8.0f);
            this.ComboBoxBookingType.Location = new Point(204, 73);
            this.ComboBoxBookingType.MaxDropDownItems = 25;
            this.ComboBoxBookingType.Name = "ComboBoxBookingType";
            this.ComboBoxBookingType.Size = new Size(192, 21);
            this.ComboBoxBookingType.TabIndex = 6;
            //
            //Label5
            //
            this.Label5.Font = new Font("Verdana", 8.25f, FontStyle.Regular, GraphicsUnit.Point, (Byte)0);
            this.Label5.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.Label5.Location = new Point(8, 30);
            this.Label5.Name = "Label5";
            this.Label5.Size = new Size(352, 14);
            this.Label5.TabIndex = 2;
            this.Label5.Text = "Find kun patienter der mangler aftaler indenfor:";
            //
            //TextBoxAgeTo
            //
            this.TextBoxAgeTo.Font = new Font("Verdana", 8.0f);
            this.TextBoxAgeTo.ForeColor = Color.FromArgb(((Int32)(((Byte)(0)))), ((Int32)(((Byte)(0)))), ((Int32)(((Byte)(0)))));
            this.TextBoxAgeTo.Location = new Point(232, 30);
            this.TextBoxAgeTo.MaxLength = 10;
            this.TextBoxAgeTo.Name = "TextBoxAgeTo";
            this.TextBoxAgeTo.Size = new Size(80, 20);
            this.TextBoxAgeTo.TabIndex = 6;
            //
            //CheckBoxWithoutBookings
            //
            this.CheckBoxWithoutBookings.BackColor = Color.Transparent;
            this.CheckBoxWithoutBookings.FlatStyle = FlatStyle.Flat;
            this.CheckBoxWithoutBookings.Font = new Font("Verdana", 8.0f);
            this.CheckBoxWithoutBookings.ForeColor = SystemColors.ControlText;
            this.CheckBoxWithoutBookings.Location = new Point(8, 7);
            this.CheckBoxWithoutBookings.Name = "CheckBoxWithoutBookings";
            this.CheckBoxWithoutBookings.Size = new Size(216, 18);
            this.CheckBoxWithoutBookings.TabIndex = 0;
            this.CheckBoxWithoutBookings.Text = "Kun patienter uden aftaler efter";
            this.CheckBoxWithoutBookings.UseVisualStyleBackColor = false;
            //
            //LabelLastName
            //
            this.LabelLastName.AutoSize = true;
            this.LabelLastName.BackColor = Color.Transparent;
            this.LabelLastName.Font = new Font("Verdana", 8.0f);
            this.LabelLastName.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.LabelLastName.Location = new Point(2, 76);
            this.LabelLastName.Name = "LabelLastName";
            this.LabelLastName.Size = new Size(105, 13);
            this.LabelLastName.TabIndex = 4;
            this.LabelLastName.Text = "Patient efternavn";
            //
            //ButtonNewSearch
            //
            this.ButtonNewSearch.Anchor = (AnchorStyles.Top | AnchorStyles.Right);
            this.ButtonNewSearch.BackColor = Color.FromArgb(((Int32)(((Byte)(231)))), ((Int32)(((Byte)(243)))), ((Int32)(((Byte)(255)))));
            this.ButtonNewSearch.DialogResult = DialogResult.None;
            this.ButtonNewSearch.FlatStyle = FlatStyle.Flat;
            this.ButtonNewSearch.Location = new Point(326, 98);
            this.ButtonNewSearch.Name = "ButtonNewSearch";
            this.ButtonNewSearch.Size = new Size(91, 20);
            this.ButtonNewSearch.TabIndex = 9;
            this.ButtonNewSearch.Text = "N&y søgning";
            this.ButtonNewSearch.UseVisualStyleBackColor = false;
            //
            //ButtonSearch
            //
            this.ButtonSearch.Anchor = (AnchorStyles.Top | AnchorStyles.Right);
            this.ButtonSearch.BackColor = Color.FromArgb(((Int32)(((Byte)(231)))), ((Int32)(((Byte)(243)))), ((Int32)(((Byte)(255)))));
            this.ButtonSearch.DialogResult = DialogResult.None;
            this.ButtonSearch.FlatStyle = FlatStyle.Flat;
            this.ButtonSearch.Location = new Point(266, 98);
            this.ButtonSearch.Name = "ButtonSearch";
            this.ButtonSearch.Size = new Size(56, 20);
            this.ButtonSearch.TabIndex = 8;
            this.ButtonSearch.Text = "&Søg";
            this.ButtonSearch.UseVisualStyleBackColor = false;
            //
            //TextPatientCPR
            //
            this.TextPatientCPR.BackColor = Color.White;
            this.TextPatientCPR.Font = new Font("Verdana", 8.0f);
            this.TextPatientCPR.ForeColor = Color.Black;
            this.TextPatientCPR.Location = new Point(106, 23);
            this.TextPatientCPR.MaxLength = 11;
            this.TextPatientCPR.Name = "TextPatientCPR";
            this.TextPatientCPR.Size = new Size(80, 20);
            this.TextPatientCPR.TabIndex = 1;
            //
            //TextPatientName
            //
            this.TextPatientName.Anchor = (AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right;
            this.TextPatientName.BackColor = Color.White;
            this.TextPatientName.Font = new Font("Verdana", 8.0f);
            this.TextPatientName.ForeColor = Color.Black;
            this.TextPatientName.Location = new Point(106, 47);
            this.TextPatientName.Name = "TextPatientName";
            this.TextPatientName.Size = new Size(311, 20);
            this.TextPatientName.TabIndex = 3;
            //
            //LabelPatientName
            //
            this.LabelPatientName.AutoSize = true;
            this.LabelPatientName.BackColor = Color.Transparent;
            this.LabelPatientName.Font = new Font("Verdana", 8.0f);
            this.LabelPatientName.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.LabelPatientName.Location = new Point(2, 50);
            this.LabelPatientName.Name = "LabelPatientName";
            this.LabelPatientName.Size = new Size(94, 13);
            this.LabelPatientName.TabIndex = 2;
            this.LabelPatientName.Text = "Patient forn&avn";
            //
            //ComboBoxJournalSearch
            //
            this.ComboBoxJournalSearch.BackColor = Color.White;
            this.ComboBoxJournalSearch.DropDownStyle = ComboBoxStyle.DropDownList;
            this.ComboBoxJournalSearch.Enabled = false;
            this.ComboBoxJournalSearch.Font = new Font("Verdana", 8.0f);
            this.ComboBoxJournalSearch.ForeColor = Color.Black;
            this.ComboBoxJournalSearch.Location = new Point(104, 69);
            this.ComboBoxJournalSearch.MaxDropDownItems = 25;
            this.ComboBoxJournalSearch.Name = "ComboBoxJournalSearch";
            this.ComboBoxJournalSearch.Size = new Size(224, 21);
            this.ComboBoxJournalSearch.TabIndex = 14;
            //
            //Label12
            //
            this.Label12.AutoSize = true;
            this.Label12.BackColor = Color.Transparent;
            this.Label12.Enabled = false;
            this.Label12.Font = new Font("Verdana", 8.0f);
            this.Label12.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.Label12.Location = new Point(48, 72);
            this.Label12.Name = "Label12";
            this.Label12.Size = new Size(43, 13);
            this.Label12.TabIndex = 13;
            this.Label12.Text = "Status";
            //
            //ButtonJournalSearch
            //
            this.ButtonJournalSearch.Anchor = (AnchorStyles.Top | AnchorStyles.Right);
            this.ButtonJournalSearch.BackColor = Color.FromArgb(((Int32)(((Byte)(231)))), ((Int32)(((Byte)(243)))), ((Int32)(((Byte)(255)))));
            this.ButtonJournalSearch.DialogResult = DialogResult.None;
            this.ButtonJournalSearch.FlatStyle = FlatStyle.Flat;
            this.ButtonJournalSearch.Location = new Point(336, 39);
            this.ButtonJournalSearch.Name = "ButtonJournalSearch";
            this.ButtonJournalSearch.Size = new Size(56, 20);
            this.ButtonJournalSearch.TabIndex = 12;
            this.ButtonJournalSearch.Text = "&Begreb";
            this.ButtonJournalSearch.UseVisualStyleBackColor = false;
            //
            //TextBoxJournalSearch
            //
            this.TextBoxJournalSearch.Anchor = (AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right;
            this.TextBoxJournalSearch.Font = new Font("Verdana", 8.0f);
            this.TextBoxJournalSearch.ForeColor = Color.Black;
            this.TextBoxJournalSearch.Location = new Point(104, 40);
            this.TextBoxJournalSearch.MaxLength = 11;
            this.TextBoxJournalSearch.Name = "TextBoxJournalSearch";
            this.TextBoxJournalSearch.ReadOnly = true;
            this.TextBoxJournalSearch.Size = new Size(224, 20);
            this.TextBoxJournalSearch.TabIndex = 11;
            this.TextBoxJournalSearch.Text = "Ikke valgt";
            //
            //Label11
            //
            this.Label11.AutoSize = true;
            this.Label11.BackColor = Color.Transparent;
            this.Label11.Enabled = false;
            this.Label11.Font = new Font("Verdana", 8.0f);
            this.Label11.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.Label11.Location = new Point(8, 40);
            this.Label11.Name = "Label11";
            this.Label11.Size = new Size(88, 13);
            this.Label11.TabIndex = 10;
            this.Label11.Text = "Journalbegreb";
            //
            //Label2
            //
            this.Label2.AutoSize = true;
            this.Label2.BackColor = Color.Transparent;
            this.Label2.Font = new Font("Verdana", 8.0f);
            this.Label2.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.Label2.Location = new Point(2, 100);
            this.Label2.Name = "Label2";
            this.Label2.Size = new Size(84, 13);
            this.Label2.TabIndex = 6;
            this.Label2.Text = "Patient status";
            //
            //TextPatientLastName
            //
            this.TextPatientLastName.Anchor = (AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right;
            this.TextPatientLastName.BackColor = Color.White;
            this.TextPatientLastName.Font = new Font("Verdana", 8.0f);
            this.TextPatientLastName.ForeColor = Color.Black;
            this.TextPatientLastName.Location = new Point(106, 73);
            this.TextPatientLastName.Name = "TextPatientLastName";
            this.TextPatientLastName.Size = new Size(311, 20);
            this.TextPatientLastName.TabIndex = 5;
            //
            //ComboBoxOrtoStatus
            //
            this.ComboBoxOrtoStatus.Anchor = (AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right;
            this.ComboBoxOrtoStatus.BackColor = Color.White;
            this.ComboBoxOrtoStatus.DropDownStyle = ComboBoxStyle.DropDownList;
            this.ComboBoxOrtoStatus.Font = new Font("Verdana", 8.0f);
            this.ComboBoxOrtoStatus.ForeColor = Color.Black;
            this.ComboBoxOrtoStatus.Location = new Point(104, 6);
            this.ComboBoxOrtoStatus.MaxDropDownItems = 25;
            this.ComboBoxOrtoStatus.Name = "ComboBoxOrtoStatus";
            this.ComboBoxOrtoStatus.Size = new Size(288, 21);
            this.ComboBoxOrtoStatus.TabIndex = 8;
            //
            //LabelOrtoStatus
            //
            this.LabelOrtoStatus.AutoSize = true;
            this.LabelOrtoStatus.BackColor = Color.Transparent;
            this.LabelOrtoStatus.Enabled = false;
            this.LabelOrtoStatus.Font = new Font("Verdana", 8.0f);
            this.LabelOrtoStatus.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.LabelOrtoStatus.Location = new Point(12, 7);
            this.LabelOrtoStatus.Name = "LabelOrtoStatus";
            this.LabelOrtoStatus.Size = new Size(70, 13);
            this.LabelOrtoStatus.TabIndex = 9;
            this.LabelOrtoStatus.Text = "Orto status";
            //
            //TabPage2
            //
            this.TabPage2.BackColor = Color.FromArgb(((Int32)(((Byte)(242)))), ((Int32)(((Byte)(248)))), ((Int32)(((Byte)(253)))));
            this.TabPage2.Controls.Add(this.TextBoxInstitut);
            this.TabPage2.Controls.Add(this.Label3);
            this.TabPage2.Controls.Add(this.CleverComboSchool);
            this.TabPage2.Controls.Add(this.LabelSchool);
            this.TabPage2.Controls.Add(this.CheckClinicLocked);
            this.TabPage2.Location = new Point(4, 25);
            this.TabPage2.Name = "TabPage2";
            this.TabPage2.Size = new Size(409, 97);
            this.TabPage2.TabIndex = 1;
            this.TabPage2.Text = "Tilh&ør";
            this.TabPage2.Visible = false;
            //
            //TextBoxInstitut
            //
            this.TextBoxInstitut.Anchor = (AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right;
            this.TextBoxInstitut.BackColor = Color.White;
            this.TextBoxInstitut.Font = new Font("Verdana", 8.0f);
            this.TextBoxInstitut.ForeColor = Color.Black;
            this.TextBoxInstitut.Location = new Point(88, 30);
            this.TextBoxInstitut.Name = "TextBoxInstitut";
            this.TextBoxInstitut.Size = new Size(312, 20);
            this.TextBoxInstitut.TabIndex = 2;
            //
            //Label3
            //
            this.Label3.AutoSize = true;
            this.Label3.BackColor = Color.Transparent;
            this.Label3.Font = new Font("Verdana", 8.0f);
            this.Label3.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.Label3.Location = new Point(16, 33);
            this.Label3.Name = "Label3";
            this.Label3.Size = new Size(64, 13);
            this.Label3.TabIndex = 13;
            this.Label3.Text = "Institution";
            //
            //CleverComboSchool
            //
            this.CleverComboSchool.Anchor = (AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right;
            this.CleverComboSchool.BackColor = Color.White;
            this.CleverComboSchool.DropDownStyle = ComboBoxStyle.DropDownList;
            this.CleverComboSchool.Font = new Font("Verdana", 8.0f);
            this.CleverComboSchool.ForeColor = Color.Black;
            this.CleverComboSchool.Location = new Point(88, 7);
            this.CleverComboSchool.MaxDropDownItems = 25;
            this.CleverComboSchool.Name = "CleverComboSchool";
            this.CleverComboSchool.Size = new Size(312, 21);
            this.CleverComboSchool.TabIndex = 1;
            //
            //LabelSchool
            //
            this.LabelSchool.AutoSize = true;
            this.LabelSchool.BackColor = Color.Transparent;
            this.LabelSchool.Font = new Font("Verdana", 8.0f);
            this.LabelSchool.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.LabelSchool.Location = new Point(16, 10);
            this.LabelSchool.Name = "LabelSchool";
            this.LabelSchool.Size = new Size(39, 13);
            this.LabelSchool.TabIndex = 7;
            this.LabelSchool.Text = "Skole";
            //
            //CheckClinicLocked
            //
            this.CheckClinicLocked.BackColor = Color.Transparent;
            this.CheckClinicLocked.FlatStyle = FlatStyle.Flat;
            this.CheckClinicLocked.Font = new Font("Verdana", 8.0f);
            this.CheckClinicLocked.ForeColor = SystemColors.ControlText;
            this.CheckClinicLocked.Location = new Point(16, 59);
            this.CheckClinicLocked.Name = "CheckClinicLocked";
            this.CheckClinicLocked.RightToLeft = RightToLeft.No;
            this.CheckClinicLocked.Size = new Size(112, 16);
            this.CheckClinicLocked.TabIndex = 3;
            this.CheckClinicLocked.Text = "Låst stamklinik";
            this.CheckClinicLocked.UseVisualStyleBackColor = false;
            //
            //TabPage6
            //
            this.TabPage6.BackColor = Color.FromArgb(((Int32)(((Byte)(242)))), ((Int32)(((Byte)(248)))), ((Int32)(((Byte)(253)))));
            this.TabPage6.Controls.Add(this.ComboBoxJournalSearch);
            this.TabPage6.Controls.Add(this.Label12);
            this.TabPage6.Controls.Add(this.ButtonJournalSearch);
            this.TabPage6.Controls.Add(this.TextBoxJournalSearch);
            this.TabPage6.Controls.Add(this.Label11);
            this.TabPage6.Controls.Add(this.ComboBoxOrtoStatus);
            this.TabPage6.Controls.Add(this.LabelOrtoStatus);
            this.TabPage6.Location = new Point(4, 25);
            this.TabPage6.Name = "TabPage6";
            this.TabPage6.Size = new Size(409, 97);
            this.TabPage6.TabIndex = 5;
            this.TabPage6.Text = "&Journal";
            this.TabPage6.Visible = false;
            //
            //ComboBoxPatientStatus
            //
            this.ComboBoxPatientStatus.Anchor = (AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right;
            this.ComboBoxPatientStatus.DropDownStyle = ComboBoxStyle.DropDownList;
            this.ComboBoxPatientStatus.Font = new Font("Verdana", 8.0f);
            this.ComboBoxPatientStatus.Location = new Point(106, 97);
            this.ComboBoxPatientStatus.MaxDropDownItems = 25;
            this.ComboBoxPatientStatus.Name = "ComboBoxPatientStatus";
            this.ComboBoxPatientStatus.Size = new Size(152, 21);
            this.ComboBoxPatientStatus.TabIndex = 7;
            //
            //LabelClinic
            //
            this.LabelClinic.AutoSize = true;
            this.LabelClinic.BackColor = Color.Transparent;
            this.LabelClinic.Font = new Font("Verdana", 8.0f);
            this.LabelClinic.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.LabelClinic.Location = new Point(8, 52);
            this.LabelClinic.Name = "LabelClinic";
            this.LabelClinic.Size = new Size(38, 13);
            this.LabelClinic.TabIndex = 9;
            this.LabelClinic.Text = "&Klinik";
            //
            //ButtonCreateRangedBooking
            //
            this.ButtonCreateRangedBooking.Anchor = (AnchorStyles.Top | AnchorStyles.Right);
            this.ButtonCreateRangedBooking.BackColor = Color.FromArgb(((Int32)(((Byte)(231)))), ((Int32)(((Byte)(243)))), ((Int32)(((Byte)(255)))));
            this.ButtonCreateRangedBooking.DialogResult = DialogResult.None;
            this.ButtonCreateRangedBooking.FlatStyle = FlatStyle.Flat;
            this.ButtonCreateRangedBooking.Location = new Point(102, 34);
            this.ButtonCreateRangedBooking.Name = "ButtonCreateRangedBooking";
            this.ButtonCreateRangedBooking.Size = new Size(84, 20);
            this.ButtonCreateRangedBooking.TabIndex = 9;
            this.ButtonCreateRangedBooking.Text = "Aftaleforl&øb";
            this.ButtonCreateRangedBooking.UseVisualStyleBackColor = false;
            //
            //ButtonMerge
            //
            this.ButtonMerge.Anchor = (AnchorStyles.Top | AnchorStyles.Right);
            this.ButtonMerge.BackColor = Color.FromArgb(((Int32)(((Byte)(231)))), ((Int32)(((Byte)(243)))), ((Int32)(((Byte)(255)))));
            this.ButtonMerge.DialogResult = DialogResult.None;
            this.ButtonMerge.FlatStyle = FlatStyle.Flat;
            this.ButtonMerge.Location = new Point(192, 34);
            this.ButtonMerge.Name = "ButtonMerge";
            this.ButtonMerge.Size = new Size(66, 20);
            this.ButtonMerge.TabIndex = 10;
            this.ButtonMerge.Text = "&Flet/Print";
            this.ButtonMerge.UseVisualStyleBackColor = false;
            //
            //CLV
            //
            this.CLV.AllowColumnReorder = true;
            this.CLV.AllowColumnSort = true;
            this.CLV.AllowColumnToggling = false;
            this.CLV.AltColor1 = Color.FromArgb(((Int32)(((Byte)(255)))), ((Int32)(((Byte)(255)))), ((Int32)(((Byte)(255)))));
            this.CLV.AltColor2 = Color.FromArgb(((Int32)(((Byte)(240)))), ((Int32)(((Byte)(240)))), ((Int32)(((Byte)(255)))));
            this.CLV.BackColor = Color.White;
            this.CLV.BorderStyle = BorderStyle.FixedSingle;
            this.CLV.CheckChangeOnDoubleClick = true;
            this.CLV.CheckedDataObjects = ((ArrayList)(resources.GetObject("CLV.CheckedDataObjects")));
            this.CLV.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {this.ColumnCPR, this.ColumnFirstName, this.ColumnLastName});
            this.CLV.ConfigName = PrireRel.CybeTor.Properties.Resources.VASSchemaclose;
            this.CLV.ContextMenu = this.ContextMenuSearch;
            this.CLV.DataList = (PrireRel.Data.DataList)null;
            this.CLV.DefaultSortedColumnIndex = 0;
            this.CLV.Dock = DockStyle.Fill;
            this.CLV.EnableSearch = false;
            this.CLV.FitToPage = false;
            this.CLV.Font = new Font("Verdana", 8.0f);
            this.CLV.ForeColor = Color.Black;
            this.CLV.FullRowSelect = true;
            this.CLV.GridLines = true;
            this.CLV.ImeMode = ImeMode.On;
            this.CLV.ListViewFormat = (PrireRel.Controls.ListViewFormat)null;
            this.CLV.Location = new Point(0, 0);
            this.CLV.Name = "CLV";
            this.CLV.SelectedDataObject = (PrireRel.Data.DataObject)null;
            this.CLV.SelectedDataObjects = ((ArrayList)(resources.GetObject("CLV.SelectedDataObjects")));
            this.CLV.Size = new Size(425, 264);
            this.CLV.Sorting = SortOrder.Ascending;
            this.CLV.StatusMessageHandler = (PrireRel.Controls.Interfaces.IStatusMessageHandler)null;
            this.CLV.TabIndex = 5;
            this.CLV.Title = PrireRel.CybeTor.Properties.Resources.VASSchemaclose;
            this.CLV.UseColoredList = false;
            this.CLV.UseCompatibleStateImageBehavior = false;
            this.CLV.View = System.Windows.Forms.View.Details;
            //
            //ColumnCPR
            //
            this.ColumnCPR.Text = "CPR";
            this.ColumnCPR.Width = 100;
            //
            //ColumnFirstName
            //
            this.ColumnFirstName.Text = "Fornavn";
            this.ColumnFirstName.Width = 125;
            //
            //ColumnLastName
            //
            this.ColumnLastName.Text = "Efternavn";
            this.ColumnLastName.Width = 171;
            //
            //ContextMenuSearch
            //
            this.ContextMenuSearch.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {this.MenuItemChoose, this.MenuItemShowPatient, this.MenuItem11, this.MenuItem12});
            //
            //MenuItemChoose
            //
            this.MenuItemChoose.Index = 0;
            this.MenuItemChoose.Text = "&Vælg";
            //
            //MenuItemShowPatient
            //
            this.MenuItemShowPatient.Index = 1;
            this.MenuItemShowPatient.Text = "V&is patient(er)";
            //
            //MenuItem11
            //
            this.MenuItem11.Index = 2;
            this.MenuItem11.Text = "-";
            //
            //MenuItem12
            //
            this.MenuItem12.Index = 3;
            this.MenuItem12.Text = "&Udskriv liste";
            //
            //PanelButtons
            //
            this.PanelButtons.Controls.Add(this.ButtonCreateRangedBooking);
            this.PanelButtons.Controls.Add(this.ButtonBook);
            this.PanelButtons.Controls.Add(this.ButtonMerge);
            this.PanelButtons.Controls.Add(this.ButtonOpenPatients);
            this.PanelButtons.Controls.Add(this.CheckSelectAll);
            this.PanelButtons.Controls.Add(this.CheckBoxAddToList);
            this.PanelButtons.Controls.Add(this.ButtonAddPatientJournalNote);
            this.PanelButtons.Dock = DockStyle.Bottom;
            this.PanelButtons.Location = new Point(0, 264);
            this.PanelButtons.Name = "PanelButtons";
            this.PanelButtons.Size = new Size(425, 77);
            this.PanelButtons.TabIndex = 62;
            //
            //ButtonBook
            //
            this.ButtonBook.Anchor = (AnchorStyles.Top | AnchorStyles.Right);
            this.ButtonBook.BackColor = Color.FromArgb(((Int32)(((Byte)(231)))), ((Int32)(((Byte)(243)))), ((Int32)(((Byte)(255)))));
            this.ButtonBook.DialogResult = DialogResult.None;
            this.ButtonBook.FlatStyle = FlatStyle.Flat;
            this.ButtonBook.Location = new Point(5, 34);
            this.ButtonBook.Name = "ButtonBook";
            this.ButtonBook.Size = new Size(91, 20);
            this.ButtonBook.TabIndex = 8;
            this.ButtonBook.Text = "&Opret aftale(r)";
            this.ButtonBook.UseVisualStyleBackColor = false;
            //
            //ButtonOpenPatients
            //
            this.ButtonOpenPatients.Anchor = (AnchorStyles.Top | AnchorStyles.Right);
            this.ButtonOpenPatients.BackColor = Color.FromArgb(((Int32)(((Byte)(231)))), ((Int32)(((Byte)(243)))), ((Int32)(((Byte)(255)))));
            this.ButtonOpenPatients.DialogResult = DialogResult.None;
            this.ButtonOpenPatients.FlatStyle = FlatStyle.Flat;
            this.ButtonOpenPatients.Location = new Point(349, 34);
            this.ButtonOpenPatients.Name = "ButtonOpenPatients";
            this.ButtonOpenPatients.Size = new Size(72, 20);
            this.ButtonOpenPatients.TabIndex = 12;
            this.ButtonOpenPatients.Text = "&Vis valgte";
            this.ButtonOpenPatients.UseVisualStyleBackColor = false;
            //
            //CheckSelectAll
            //
            this.CheckSelectAll.BackColor = Color.Transparent;
            this.CheckSelectAll.FlatStyle = FlatStyle.Flat;
            this.CheckSelectAll.Font = new Font("Verdana", 8.0f);
            this.CheckSelectAll.Location = new Point(8, 6);
            this.CheckSelectAll.Name = "CheckSelectAll";
            this.CheckSelectAll.Size = new Size(99, 18);
            this.CheckSelectAll.TabIndex = 6;
            this.CheckSelectAll.Text = "V&ælg alle";
            this.CheckSelectAll.UseVisualStyleBackColor = false;
            //
            //CheckBoxAddToList
            //
            this.CheckBoxAddToList.Anchor = (AnchorStyles.Top | AnchorStyles.Right);
            this.CheckBoxAddToList.BackColor = Color.Transparent;
            this.CheckBoxAddToList.FlatStyle = FlatStyle.Flat;
            this.CheckBoxAddToList.Font = new Font("Verdana", 8.0f);
            this.CheckBoxAddToList.Location = new Point(322, 8);
            this.CheckBoxAddToList.Name = "CheckBoxAddToList";
            this.CheckBoxAddToList.Size = new Size(99, 18);
            this.CheckBoxAddToList.TabIndex = 7;
            this.CheckBoxAddToList.Text = "T&ilføj til liste";
            this.CheckBoxAddToList.UseVisualStyleBackColor = false;
            //
            //ButtonAddPatientJournalNote
            //
            this.ButtonAddPatientJournalNote.Anchor = (AnchorStyles.Top | AnchorStyles.Right);
            this.ButtonAddPatientJournalNote.BackColor = Color.FromArgb(((Int32)(((Byte)(231)))), ((Int32)(((Byte)(243)))), ((Int32)(((Byte)(255)))));
            this.ButtonAddPatientJournalNote.DialogResult = DialogResult.None;
            this.ButtonAddPatientJournalNote.FlatStyle = FlatStyle.Flat;
            this.ButtonAddPatientJournalNote.Location = new Point(264, 34);
            this.ButtonAddPatientJournalNote.Name = "ButtonAddPatientJournalNote";
            this.ButtonAddPatientJournalNote.Size = new Size(79, 20);
            this.ButtonAddPatientJournalNote.TabIndex = 11;
            this.ButtonAddPatientJournalNote.Text = "Tilføj  &notat";
            this.ButtonAddPatientJournalNote.UseVisualStyleBackColor = false;
            //
            //Panel1
            //
            this.Panel1.Controls.Add(this.CLV);
            this.Panel1.Controls.Add(this.PanelButtons);
            this.Panel1.Dock = DockStyle.Fill;
            this.Panel1.Location = new Point(0, 319);
            this.Panel1.Name = "Panel1";
            this.Panel1.Size = new Size(425, 341);
            this.Panel1.TabIndex = 6;
            //
            //PanelMain
            //
            this.PanelMain.BackColor = Color.White;
            this.PanelMain.Controls.Add(this.Panel1);
            this.PanelMain.Controls.Add(this.GroupBoxSearchContext);
            this.PanelMain.Controls.Add(this.GroupSearchParam);
            this.PanelMain.Dock = DockStyle.Fill;
            this.PanelMain.Location = new Point(0, 0);
            this.PanelMain.Name = "PanelMain";
            this.PanelMain.Size = new Size(425, 660);
            this.PanelMain.TabIndex = 65;
            //
            //GroupBoxSearchContext
            //
            this.GroupBoxSearchContext.BackColor = Color.FromArgb(((Int32)(((Byte)(242)))), ((Int32)(((Byte)(248)))), ((Int32)(((Byte)(253)))));
            this.GroupBoxSearchContext.Controls.Add(this.CheckBoxGenderBoy);
            this.GroupBoxSearchContext.Controls.Add(this.CheckBoxGenderGirl);
            this.GroupBoxSearchContext.Controls.Add(this.CheckBoxSearchArchive);
            this.GroupBoxSearchContext.Controls.Add(this.CheckBoxSearchActive);
            this.GroupBoxSearchContext.Controls.Add(this.LabelSex);
            this.GroupBoxSearchContext.Controls.Add(this.LabelArchiveStatus);
            this.GroupBoxSearchContext.Controls.Add(this.CheckBoxAutomaticallyMaintained);
            this.GroupBoxSearchContext.Controls.Add(this.CheckBoxManuallyMaintained);
            this.GroupBoxSearchContext.Controls.Add(this.LabelMaintenance);
            this.GroupBoxSearchContext.Dock = DockStyle.Top;
            this.GroupBoxSearchContext.Location = new Point(0, 260);
            this.GroupBoxSearchContext.Name = "GroupBoxSearchContext";
            this.GroupBoxSearchContext.Size = new Size(425, 59);
            this.GroupBoxSearchContext.TabIndex = 4;
            this.GroupBoxSearchContext.TabStop = false;
            this.GroupBoxSearchContext.Text = "&Medtag kun ...";
            //
            //CheckBoxGenderBoy
            //
            this.CheckBoxGenderBoy.BackColor = Color.Transparent;
            this.CheckBoxGenderBoy.Checked = true;
            this.CheckBoxGenderBoy.CheckState = CheckState.Checked;
            this.CheckBoxGenderBoy.FlatStyle = FlatStyle.Flat;
            this.CheckBoxGenderBoy.Font = new Font("Verdana", 8.0f);
            this.CheckBoxGenderBoy.Location = new Point(361, 30);
            this.CheckBoxGenderBoy.Name = "CheckBoxGenderBoy";
            this.CheckBoxGenderBoy.Size = new Size(65, 18);
            this.CheckBoxGenderBoy.TabIndex = 4;
            this.CheckBoxGenderBoy.Text = "Drenge";
            this.CheckBoxGenderBoy.UseVisualStyleBackColor = false;
            //
            //CheckBoxGenderGirl
            //
            this.CheckBoxGenderGirl.BackColor = Color.Transparent;
            this.CheckBoxGenderGirl.Checked = true;
            this.CheckBoxGenderGirl.CheckState = CheckState.Checked;
            this.CheckBoxGenderGirl.FlatStyle = FlatStyle.Flat;
            this.CheckBoxGenderGirl.Font = new Font("Verdana", 8.0f);
            this.CheckBoxGenderGirl.Location = new Point(309, 30);
            this.CheckBoxGenderGirl.Name = "CheckBoxGenderGirl";
            this.CheckBoxGenderGirl.Size = new Size(48, 18);
            this.CheckBoxGenderGirl.TabIndex = 3;
            this.CheckBoxGenderGirl.Text = "Piger";
            this.CheckBoxGenderGirl.UseVisualStyleBackColor = false;
            //
            //CheckBoxSearchArchive
            //
            this.CheckBoxSearchArchive.BackColor = Color.Transparent;
            this.CheckBoxSearchArchive.FlatStyle = FlatStyle.Flat;
            this.CheckBoxSearchArchive.Font = new Font("Verdana", 8.0f);
            this.CheckBoxSearchArchive.Location = new Point(64, 30);
            this.CheckBoxSearchArchive.Name = "CheckBoxSearchArchive";
            this.CheckBoxSearchArchive.Size = new Size(80, 18);
            this.CheckBoxSearchArchive.TabIndex = 2;
            this.CheckBoxSearchArchive.Text = "Arkiverede";
            this.CheckBoxSearchArchive.UseVisualStyleBackColor = false;
            //
            //CheckBoxSearchActive
            //
            this.CheckBoxSearchActive.BackColor = Color.Transparent;
            this.CheckBoxSearchActive.Checked = true;
            this.CheckBoxSearchActive.CheckState = CheckState.Checked;
            this.CheckBoxSearchActive.FlatStyle = FlatStyle.Flat;
            this.CheckBoxSearchActive.Font = new Font("Verdana", 8.0f);
            this.CheckBoxSearchActive.Location = new Point(8, 30);
            this.CheckBoxSearchActive.Name = "CheckBoxSearchActive";
            this.CheckBoxSearchActive.Size = new Size(64, 18);
            this.CheckBoxSearchActive.TabIndex = 1;
            this.CheckBoxSearchActive.Text = "Aktive";
            this.CheckBoxSearchActive.UseVisualStyleBackColor = false;
            //
            //LabelSex
            //
            this.LabelSex.BackColor = Color.Transparent;
            this.LabelSex.Font = new Font("Verdana", 8.0f);
            this.LabelSex.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.LabelSex.Location = new Point(312, 19);
            this.LabelSex.Name = "LabelSex";
            this.LabelSex.Size = new Size(104, 11);
            this.LabelSex.TabIndex = 5;
            this.LabelSex.Text = "Køn:";
            this.LabelSex.TextAlign = ContentAlignment.TopCenter;
            //
            //LabelArchiveStatus
            //
            this.LabelArchiveStatus.BackColor = Color.Transparent;
            this.LabelArchiveStatus.Font = new Font("Verdana", 8.0f);
            this.LabelArchiveStatus.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.LabelArchiveStatus.Location = new Point(8, 17);
            this.LabelArchiveStatus.Name = "LabelArchiveStatus";
            this.LabelArchiveStatus.Size = new Size(128, 11);
            this.LabelArchiveStatus.TabIndex = 5;
            this.LabelArchiveStatus.Text = "Arkiveringsstatus:";
            this.LabelArchiveStatus.TextAlign = ContentAlignment.TopCenter;
            //
            //CheckBoxAutomaticallyMaintained
            //
            this.CheckBoxAutomaticallyMaintained.BackColor = Color.Transparent;
            this.CheckBoxAutomaticallyMaintained.Checked = true;
            this.CheckBoxAutomaticallyMaintained.CheckState = CheckState.Checked;
            this.CheckBoxAutomaticallyMaintained.FlatStyle = FlatStyle.Flat;
            this.CheckBoxAutomaticallyMaintained.Font = new Font("Verdana", 8.0f);
            this.CheckBoxAutomaticallyMaintained.Location = new Point(216, 30);
            this.CheckBoxAutomaticallyMaintained.Name = "CheckBoxAutomaticallyMaintained";
            this.CheckBoxAutomaticallyMaintained.Size = new Size(88, 18);
            this.CheckBoxAutomaticallyMaintained.TabIndex = 4;
            this.CheckBoxAutomaticallyMaintained.Text = "Automatisk";
            this.CheckBoxAutomaticallyMaintained.UseVisualStyleBackColor = false;
            //
            //CheckBoxManuallyMaintained
            //
            this.CheckBoxManuallyMaintained.BackColor = Color.Transparent;
            this.CheckBoxManuallyMaintained.Checked = true;
            this.CheckBoxManuallyMaintained.CheckState = CheckState.Checked;
            this.CheckBoxManuallyMaintained.FlatStyle = FlatStyle.Flat;
            this.CheckBoxManuallyMaintained.Font = new Font("Verdana", 8.0f);
            this.CheckBoxManuallyMaintained.Location = new Point(152, 30);
            this.CheckBoxManuallyMaintained.Name = "CheckBoxManuallyMaintained";
            this.CheckBoxManuallyMaintained.Size = new Size(64, 18);
            this.CheckBoxManuallyMaintained.TabIndex = 3;
            this.CheckBoxManuallyMaintained.Text = "Manuelt";
            this.CheckBoxManuallyMaintained.UseVisualStyleBackColor = false;
            //
            //LabelMaintenance
            //
            this.LabelMaintenance.BackColor = Color.Transparent;
            this.LabelMaintenance.Font = new Font("Verdana", 8.0f);
            this.LabelMaintenance.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.LabelMaintenance.Location = new Point(160, 17);
            this.LabelMaintenance.Name = "LabelMaintenance";
            this.LabelMaintenance.Size = new Size(136, 11);
            this.LabelMaintenance.TabIndex = 5;
            this.LabelMaintenance.Text = "Vedligeholdelse:";
            this.LabelMaintenance.TextAlign = ContentAlignment.TopCenter;
            //
            //GroupSearchParam
            //
            this.GroupSearchParam.BackColor = Color.FromArgb(((Int32)(((Byte)(242)))), ((Int32)(((Byte)(248)))), ((Int32)(((Byte)(253)))));
            this.GroupSearchParam.Controls.Add(this.TabControl1);
            this.GroupSearchParam.Controls.Add(this.ComboBoxPatientStatus);
            this.GroupSearchParam.Controls.Add(this.Label2);
            this.GroupSearchParam.Controls.Add(this.TextPatientLastName);
            this.GroupSearchParam.Controls.Add(this.LabelLastName);
            this.GroupSearchParam.Controls.Add(this.ButtonNewSearch);
            this.GroupSearchParam.Controls.Add(this.ButtonSearch);
            this.GroupSearchParam.Controls.Add(this.TextPatientCPR);
            this.GroupSearchParam.Controls.Add(this.TextPatientName);
            this.GroupSearchParam.Controls.Add(this.LabelPatientCpr);
            this.GroupSearchParam.Controls.Add(this.LabelPatientName);
            this.GroupSearchParam.Dock = DockStyle.Top;
            this.GroupSearchParam.Location = new Point(0, 0);
            this.GroupSearchParam.Name = "GroupSearchParam";
            this.GroupSearchParam.Size = new Size(425, 260);
            this.GroupSearchParam.TabIndex = 3;
            this.GroupSearchParam.TabStop = false;
            this.GroupSearchParam.Text = "Søgekriterier";
            //
            //TabControl1
            //
            this.TabControl1.AllowCloseTabs = false;
            this.TabControl1.AllowTabReordering = false;
            this.TabControl1.Controls.Add(this.TabPageBasis);
            this.TabControl1.Controls.Add(this.TabPageDentist);
            this.TabControl1.Controls.Add(this.TabPage5);
            this.TabControl1.Controls.Add(this.TabPageAddress);
            this.TabControl1.Controls.Add(this.TabPage2);
            this.TabControl1.Controls.Add(this.TabPage6);
            this.TabControl1.Dock = DockStyle.Bottom;
            this.TabControl1.Location = new Point(4, 128);
            this.TabControl1.Name = "TabControl1";
            this.TabControl1.SelectedIndex = 0;
            this.TabControl1.Size = new Size(417, 126);
            this.TabControl1.SwitchPageViaKeyboard = true;
            this.TabControl1.TabIndex = 11;
            this.TabControl1.TabStop = false;
            //
            //TabPageBasis
            //
            this.TabPageBasis.BackColor = Color.FromArgb(((Int32)(((Byte)(242)))), ((Int32)(((Byte)(248)))), ((Int32)(((Byte)(253)))));
            this.TabPageBasis.Controls.Add(this.ControlClinicSelectorClinic);
            this.TabPageBasis.Controls.Add(this.TextBoxAgeTo);
            this.TabPageBasis.Controls.Add(this.LabelAgeTo);
            this.TabPageBasis.Controls.Add(this.TextClass);
            this.TabPageBasis.Controls.Add(this.Label1);
            this.TabPageBasis.Controls.Add(this.LabelClass);
            this.TabPageBasis.Controls.Add(this.TextBoxAgeFrom);
            this.TabPageBasis.Controls.Add(this.LabelAgeFrom);
            this.TabPageBasis.Controls.Add(this.LabelClinic);
            this.TabPageBasis.Location = new Point(4, 25);
            this.TabPageBasis.Name = "TabPageBasis";
            this.TabPageBasis.Size = new Size(409, 97);
            this.TabPageBasis.TabIndex = 0;
            this.TabPageBasis.Text = "&Basis";
            //
            //TabPageDentist
            //
            this.TabPageDentist.BackColor = Color.FromArgb(((Int32)(((Byte)(242)))), ((Int32)(((Byte)(248)))), ((Int32)(((Byte)(253)))));
            this.TabPageDentist.Controls.Add(this.ComboBoxDentist);
            this.TabPageDentist.Controls.Add(this.Label4);
            this.TabPageDentist.Location = new Point(4, 25);
            this.TabPageDentist.Name = "TabPageDentist";
            this.TabPageDentist.Size = new Size(409, 97);
            this.TabPageDentist.TabIndex = 2;
            this.TabPageDentist.Text = "Be&handler";
            this.TabPageDentist.Visible = false;
            //
            //ComboBoxDentist
            //
            this.ComboBoxDentist.Anchor = (AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right;
            this.ComboBoxDentist.BackColor = Color.White;
            this.ComboBoxDentist.DropDownStyle = ComboBoxStyle.DropDownList;
            this.ComboBoxDentist.Font = new Font("Verdana", 8.0f);
            this.ComboBoxDentist.ForeColor = Color.Black;
            this.ComboBoxDentist.Location = new Point(79, 5);
            this.ComboBoxDentist.MaxDropDownItems = 25;
            this.ComboBoxDentist.Name = "ComboBoxDentist";
            this.ComboBoxDentist.Size = new Size(321, 21);
            this.ComboBoxDentist.TabIndex = 10;
            //
            //Label4
            //
            this.Label4.AutoSize = true;
            this.Label4.BackColor = Color.Transparent;
            this.Label4.Font = new Font("Verdana", 8.0f);
            this.Label4.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.Label4.Location = new Point(8, 7);
            this.Label4.Name = "Label4";
            this.Label4.Size = new Size(65, 13);
            this.Label4.TabIndex = 9;
            this.Label4.Text = "Behandler";
            //
            //TabPage5
            //
            this.TabPage5.BackColor = Color.FromArgb(((Int32)(((Byte)(242)))), ((Int32)(((Byte)(248)))), ((Int32)(((Byte)(253)))));
            this.TabPage5.Controls.Add(this.ComboBoxBookingCategory);
            this.TabPage5.Controls.Add(this.DateTimePickerWithoutBookingsAfterDate);
            this.TabPage5.Controls.Add(this.ComboBoxBookingType);
            this.TabPage5.Controls.Add(this.Label5);
            this.TabPage5.Controls.Add(this.CheckBoxWithoutBookings);
            this.TabPage5.Controls.Add(this.CheckBoxBookingType);
            this.TabPage5.Controls.Add(this.CheckBoxBookingTypeCategory);
            this.TabPage5.Location = new Point(4, 25);
            this.TabPage5.Name = "TabPage5";
            this.TabPage5.Size = new Size(409, 97);
            this.TabPage5.TabIndex = 4;
            this.TabPage5.Text = "Af&taler";
            this.TabPage5.Visible = false;
            //
            //LabelPatientCpr
            //
            this.LabelPatientCpr.AutoSize = true;
            this.LabelPatientCpr.BackColor = Color.Transparent;
            this.LabelPatientCpr.Font = new Font("Verdana", 8.0f);
            this.LabelPatientCpr.ForeColor = Color.FromArgb(((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))), ((Int32)(((Byte)(85)))));
            this.LabelPatientCpr.Location = new Point(2, 26);
            this.LabelPatientCpr.Name = "LabelPatientCpr";
            this.LabelPatientCpr.Size = new Size(94, 13);
            this.LabelPatientCpr.TabIndex = 0;
            this.LabelPatientCpr.Text = "Patient &CPR nr.";
            //
            //ErrorProvider
            //
            this.ErrorProvider.ContainerControl = this;
            this.ErrorProvider.DataMember = PrireRel.CybeTor.Properties.Resources.VASSchemaclose;
            //
            //FindPatientsControl
            //
            this.AutoScaleDimensions = new SizeF(6.0f, 13.0f);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.Controls.Add(this.PanelMain);
            this.Name = "FindPatientsControl";
            this.Size = new Size(425, 660);
            this.TabPageAddress.ResumeLayout(false);
            this.TabPageAddress.PerformLayout();
            this.TabPage2.ResumeLayout(false);
            this.TabPage2.PerformLayout();
            this.TabPage6.ResumeLayout(false);
            this.TabPage6.PerformLayout();
            this.PanelButtons.ResumeLayout(false);
            this.Panel1.ResumeLayout(false);
            this.PanelMain.ResumeLayout(false);
            this.GroupBoxSearchContext.ResumeLayout(false);
            this.GroupSearchParam.ResumeLayout(false);
            this.GroupSearchParam.PerformLayout();
            this.TabControl1.ResumeLayout(false);
            this.TabPageBasis.ResumeLayout(false);
            this.TabPageBasis.PerformLayout();
            this.TabPageDentist.ResumeLayout(false);
            this.TabPageDentist.PerformLayout();
            this.TabPage5.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ErrorProvider)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
    }
}
