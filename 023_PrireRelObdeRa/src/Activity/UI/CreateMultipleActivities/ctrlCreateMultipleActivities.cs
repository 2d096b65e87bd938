/*
 * Builds a WinForms user control for booking several activities at once, with a checkable list of
 * children and parents on the left and the activity details on the right. The details include a
 * two-tab panel for choosing a specialist and a district, either with availability criteria (week
 * mask, hour mask, weekday boxes) or without them. validateInput checks the validator, the local
 * area and the two combo boxes on whichever tab is selected. validate_timeslot checks an
 * "hour:minute" text and reports problems through errorProvider1, and the ItemCheck handler lets a
 * CheckedListBox hold at most one checked item.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Activity.UI.CreateMultipleActivities
{
    public class ctrlCreateMultipleActivities : System.Windows.Forms.UserControl
    {
        internal Panel panel1;
        internal Controls.Label label8;
        internal Controls.Label label9;
        internal Controls.ComboBox comboBoxDistrict;
        internal Controls.ComboBox comboBoxSpecialist;
        internal Controls.DateTimePicker dateTimePickerFamilyInformed;
        internal Controls.DateTimePicker dateTimePickerFindTimeFrom;
        internal Controls.Button buttonCreate;
        internal Controls.Button buttonCancel;
        internal Label labelTitle;
        internal Controls.GroupBox groupBoxChildren;
        internal Controls.Label labelFindTimeWeek;
        internal Controls.ComboBox comboBoxWeekMask;
        internal Controls.Label label25;
        internal Controls.ComboBox comboBoxHourMask;
        internal Controls.CheckBox checkBoxMonday;
        internal Controls.CheckBox checkBoxTuesday;
        internal Controls.CheckBox checkBoxWednesday;
        internal Controls.CheckBox checkBoxThursday;
        internal Controls.CheckBox checkBoxFriday;
        internal Controls.CheckBox checkBoxSaturday;
        internal Controls.CheckBox checkBoxSunday;
        /// <summary>
        /// Its IsValid call is the first gate in validateInput; InitializeComponent registers
        /// textBoxDuration with it as a required number.
        /// </summary>
        private PrireRel.Controls.GUIValidator guiValidator1;
        internal Controls.GroupBox groupBoxActivityDetails;
        internal Controls.CheckBox checkBoxMeetingTime;
        internal Controls.Label label2;
        internal Controls.Label label1;
        internal Controls.TextBox textBoxNote;
        internal Controls.Label labelText;
        internal Controls.Label label15;
        internal Controls.ComboBox comboBoxLocalArea;
        internal Controls.Label label20;
        internal Controls.Label label16;
        internal Controls.Label label5;
        internal Controls.Label label4;
        internal Controls.TabControl tabControl1;
        /// <summary>
        /// The tab control's SelectedIndex decides which specialist and district combo boxes
        /// validateInput checks.
        /// </summary>
        private TabPage tabPageWithAvailability;
        private TabPage tabPageWithoutAvailability;
        internal Controls.ComboBox comboBoxActivityType;
        internal Controls.DateTimePicker dateTimePickerMeetingTime;
        internal Controls.TextBox textBoxDuration;
        internal Controls.ComboBox comboBoxActivityStatus;
        internal Controls.DateTimePicker dateTimePickerTime;
        internal Controls.DateTimePicker dateTimePickerDate;
        internal Controls.CheckBox checkBoxSameStartTime;
        internal Controls.Label label23;
        internal Controls.Label label22;
        internal Controls.ListView listViewChildren;
        internal System.Windows.Forms.ColumnHeader columnHeaderChildCpr;
        private System.Windows.Forms.ColumnHeader columnHeaderName;
        private System.Windows.Forms.ErrorProvider errorProvider1;
        internal Controls.GUIWatcher guiWatcher1;
        internal Controls.Button buttonCreateAndPrint;
        internal Controls.ComboBox comboBoxSpecialistNoAvailability;
        internal Controls.ComboBox comboBoxDistrictNoAvailability;
        private System.ComponentModel.IContainer components;

        public ctrlCreateMultipleActivities()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The validator, the error provider and the watcher are created with components, so
        /// disposing the container disposes them too.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Layout is suspended on the containers before their children are set up and resumed at
        /// the end, and the error provider sits between BeginInit and EndInit. The Saturday and
        /// Sunday boxes start hidden.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(PrireRel.ObdeRa.Activity.UI.CreateMultipleActivities.ctrlCreateMultipleActivities));
            this.panel1 = new System.Windows.Forms.Panel();
            this.comboBoxSpecialist = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxDistrict = new PrireRel.ObdeRa.Controls.ComboBox();
            this.label9 = new PrireRel.ObdeRa.Controls.Label();
            this.label8 = new PrireRel.ObdeRa.Controls.Label();
            this.dateTimePickerFamilyInformed = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.groupBoxChildren = new PrireRel.ObdeRa.Controls.GroupBox();
            this.listViewChildren = new PrireRel.ObdeRa.Controls.ListView();
            this.columnHeaderChildCpr = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderName = new System.Windows.Forms.ColumnHeader();
            this.checkBoxSunday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSaturday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxFriday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxThursday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxWednesday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxTuesday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxMonday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.comboBoxHourMask = new PrireRel.ObdeRa.Controls.ComboBox();
            this.label25 = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxWeekMask = new PrireRel.ObdeRa.Controls.ComboBox();
            this.labelFindTimeWeek = new PrireRel.ObdeRa.Controls.Label();
            this.dateTimePickerFindTimeFrom = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.buttonCreate = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.textBoxNote = new PrireRel.ObdeRa.Controls.TextBox();
            this.comboBoxLocalArea = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxActivityType = new PrireRel.ObdeRa.Controls.ComboBox();
            this.dateTimePickerDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.dateTimePickerTime = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.comboBoxActivityStatus = new PrireRel.ObdeRa.Controls.ComboBox();
            this.dateTimePickerMeetingTime = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.labelTitle = new System.Windows.Forms.Label();
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.textBoxDuration = new PrireRel.ObdeRa.Controls.TextBox();
            this.groupBoxActivityDetails = new PrireRel.ObdeRa.Controls.GroupBox();
            this.checkBoxSameStartTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.tabControl1 = new PrireRel.ObdeRa.Controls.TabControl();
            this.tabPageWithAvailability = new System.Windows.Forms.TabPage();
            this.tabPageWithoutAvailability = new System.Windows.Forms.TabPage();
            this.comboBoxDistrictNoAvailability = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxSpecialistNoAvailability = new PrireRel.ObdeRa.Controls.ComboBox();
            this.label23 = new PrireRel.ObdeRa.Controls.Label();
            this.label22 = new PrireRel.ObdeRa.Controls.Label();
            this.label20 = new PrireRel.ObdeRa.Controls.Label();
            this.label16 = new PrireRel.ObdeRa.Controls.Label();
            this.label5 = new PrireRel.ObdeRa.Controls.Label();
            this.label4 = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxMeetingTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.labelText = new PrireRel.ObdeRa.Controls.Label();
            this.label15 = new PrireRel.ObdeRa.Controls.Label();
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.buttonCreateAndPrint = new PrireRel.ObdeRa.Controls.Button();
            this.groupBoxChildren.SuspendLayout();
            this.groupBoxActivityDetails.SuspendLayout();
            this.tabControl1.SuspendLayout();
            this.tabPageWithAvailability.SuspendLayout();
            this.tabPageWithoutAvailability.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(0, 16);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(661, 16);
            this.panel1.TabIndex = 3;
            // 
            // comboBoxSpecialist
            // 
            this.comboBoxSpecialist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxSpecialist.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxSpecialist.ItemHeight = 14;
            this.comboBoxSpecialist.Location = new System.Drawing.Point(83, 9);
            this.comboBoxSpecialist.MaxDropDownItems = 25;
            this.comboBoxSpecialist.Name = "comboBoxSpecialist";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxSpecialist, true);
            this.comboBoxSpecialist.Size = new System.Drawing.Size(200, 19);
            this.comboBoxSpecialist.TabIndex = 8;
            // 
            // comboBoxDistrict
            // 
            this.comboBoxDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxDistrict.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxDistrict.ItemHeight = 14;
            this.comboBoxDistrict.Location = new System.Drawing.Point(83, 36);
            this.comboBoxDistrict.MaxDropDownItems = 25;
            this.comboBoxDistrict.Name = "comboBoxDistrict";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxDistrict, true);
            this.comboBoxDistrict.Size = new System.Drawing.Size(200, 19);
            this.comboBoxDistrict.TabIndex = 6;
            // 
            // label9
            // 
            this.label9.BackColor = System.Drawing.Color.Transparent;
            this.label9.Font = new System.Drawing.Font("Verdana", 7F);
            this.label9.ForeColor = System.Drawing.Color.Black;
            this.label9.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label9.Location = new System.Drawing.Point(10, 12);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(64, 16);
            this.label9.TabIndex = 7;
            this.label9.Text = "Fagperson";
            this.label9.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label8
            // 
            this.label8.BackColor = System.Drawing.Color.Transparent;
            this.label8.Font = new System.Drawing.Font("Verdana", 7F);
            this.label8.ForeColor = System.Drawing.Color.Black;
            this.label8.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label8.Location = new System.Drawing.Point(9, 40);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(64, 16);
            this.label8.TabIndex = 5;
            this.label8.Text = "Distrikt";
            this.label8.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // dateTimePickerFamilyInformed
            // 
            this.dateTimePickerFamilyInformed.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.dateTimePickerFamilyInformed.CalendarMonthBackground = System.Drawing.Color.White;
            this.dateTimePickerFamilyInformed.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.dateTimePickerFamilyInformed.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePickerFamilyInformed.Location = new System.Drawing.Point(88, 26);
            this.dateTimePickerFamilyInformed.Name = "dateTimePickerFamilyInformed";
            this.dateTimePickerFamilyInformed.Size = new System.Drawing.Size(128, 22);
            this.dateTimePickerFamilyInformed.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
            this.dateTimePickerFamilyInformed.TabIndex = 0;
            // 
            // groupBoxChildren
            // 
            this.groupBoxChildren.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.groupBoxChildren.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxChildren.Controls.Add(this.listViewChildren);
            this.groupBoxChildren.Location = new System.Drawing.Point(0, 32);
            this.groupBoxChildren.Name = "groupBoxChildren";
            this.groupBoxChildren.Size = new System.Drawing.Size(328, 523);
            this.groupBoxChildren.TabIndex = 0;
            this.groupBoxChildren.TabStop = false;
            this.groupBoxChildren.Text = "Børn / Forældre";
            // 
            // listViewChildren
            // 
            this.listViewChildren.AllowColumnReorder = true;
            this.listViewChildren.AllowColumnSort = true;
            this.listViewChildren.AllowColumnToggling = false;
            this.listViewChildren.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.listViewChildren.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.listViewChildren.CheckBoxes = true;
            this.listViewChildren.CheckChangeOnDoubleClick = true;
            this.listViewChildren.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewChildren.CheckedDataObjects")));
            this.listViewChildren.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderChildCpr,
            this.columnHeaderName});
            this.listViewChildren.ConfigName = "listViewChildrenMultiBook";
            this.listViewChildren.DataList = null;
            this.listViewChildren.DefaultSortedColumnIndex = 0;
            this.listViewChildren.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listViewChildren.EnableSearch = false;
            this.listViewChildren.FitToPage = false;
            this.listViewChildren.Font = new System.Drawing.Font("Verdana", 7F);
            this.listViewChildren.ForeColor = System.Drawing.Color.Black;
            this.listViewChildren.FullRowSelect = true;
            this.listViewChildren.GridLines = true;
            this.listViewChildren.HideSelection = false;
            this.listViewChildren.ListViewFormat = null;
            this.listViewChildren.Location = new System.Drawing.Point(4, 21);
            this.listViewChildren.Name = "listViewChildren";
            this.listViewChildren.SelectedDataObject = null;
            this.listViewChildren.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewChildren.SelectedDataObjects")));
            this.listViewChildren.Size = new System.Drawing.Size(320, 496);
            this.listViewChildren.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listViewChildren.StatusMessageHandler = null;
            this.listViewChildren.TabIndex = 6;
            this.listViewChildren.Title = "";
            this.listViewChildren.UseColoredList = false;
            this.listViewChildren.UseCompatibleStateImageBehavior = false;
            this.listViewChildren.View = System.Windows.Forms.View.Details;
            // 
            // columnHeaderChildCpr
            // 
            this.columnHeaderChildCpr.Text = "CPR";
            this.columnHeaderChildCpr.Width = 147;
            // 
            // columnHeaderName
            // 
            this.columnHeaderName.Text = "Navn";
            this.columnHeaderName.Width = 198;
            // 
            // checkBoxSunday
            // 
            this.checkBoxSunday.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSunday.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSunday.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSunday.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxSunday.Location = new System.Drawing.Point(260, 63);
            this.checkBoxSunday.Name = "checkBoxSunday";
            this.checkBoxSunday.Size = new System.Drawing.Size(40, 16);
            this.checkBoxSunday.TabIndex = 17;
            this.checkBoxSunday.Text = "Sø";
            this.checkBoxSunday.UseVisualStyleBackColor = false;
            this.checkBoxSunday.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSunday.Visible = false;
            // 
            // checkBoxSaturday
            // 
            this.checkBoxSaturday.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSaturday.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSaturday.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSaturday.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxSaturday.Location = new System.Drawing.Point(219, 95);
            this.checkBoxSaturday.Name = "checkBoxSaturday";
            this.checkBoxSaturday.Size = new System.Drawing.Size(40, 16);
            this.checkBoxSaturday.TabIndex = 16;
            this.checkBoxSaturday.Text = "Lø";
            this.checkBoxSaturday.UseVisualStyleBackColor = false;
            this.checkBoxSaturday.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSaturday.Visible = false;
            // 
            // checkBoxFriday
            // 
            this.checkBoxFriday.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxFriday.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxFriday.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxFriday.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxFriday.Location = new System.Drawing.Point(219, 79);
            this.checkBoxFriday.Name = "checkBoxFriday";
            this.checkBoxFriday.Size = new System.Drawing.Size(40, 16);
            this.checkBoxFriday.TabIndex = 12;
            this.checkBoxFriday.Text = "Fre";
            this.checkBoxFriday.UseVisualStyleBackColor = false;
            this.checkBoxFriday.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxThursday
            // 
            this.checkBoxThursday.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxThursday.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxThursday.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxThursday.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxThursday.Location = new System.Drawing.Point(219, 63);
            this.checkBoxThursday.Name = "checkBoxThursday";
            this.checkBoxThursday.Size = new System.Drawing.Size(40, 16);
            this.checkBoxThursday.TabIndex = 11;
            this.checkBoxThursday.Text = "To";
            this.checkBoxThursday.UseVisualStyleBackColor = false;
            this.checkBoxThursday.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxWednesday
            // 
            this.checkBoxWednesday.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxWednesday.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxWednesday.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxWednesday.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxWednesday.Location = new System.Drawing.Point(169, 95);
            this.checkBoxWednesday.Name = "checkBoxWednesday";
            this.checkBoxWednesday.Size = new System.Drawing.Size(40, 16);
            this.checkBoxWednesday.TabIndex = 10;
            this.checkBoxWednesday.Text = "On";
            this.checkBoxWednesday.UseVisualStyleBackColor = false;
            this.checkBoxWednesday.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxTuesday
            // 
            this.checkBoxTuesday.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxTuesday.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxTuesday.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxTuesday.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxTuesday.Location = new System.Drawing.Point(169, 79);
            this.checkBoxTuesday.Name = "checkBoxTuesday";
            this.checkBoxTuesday.Size = new System.Drawing.Size(40, 16);
            this.checkBoxTuesday.TabIndex = 9;
            this.checkBoxTuesday.Text = "Ti";
            this.checkBoxTuesday.UseVisualStyleBackColor = false;
            this.checkBoxTuesday.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxMonday
            // 
            this.checkBoxMonday.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMonday.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMonday.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMonday.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMonday.Location = new System.Drawing.Point(169, 63);
            this.checkBoxMonday.Name = "checkBoxMonday";
            this.checkBoxMonday.Size = new System.Drawing.Size(40, 16);
            this.checkBoxMonday.TabIndex = 8;
            this.checkBoxMonday.Text = "Ma";
            this.checkBoxMonday.UseVisualStyleBackColor = false;
            this.checkBoxMonday.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // comboBoxHourMask
            // 
            this.comboBoxHourMask.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxHourMask.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxHourMask.ItemHeight = 14;
            this.comboBoxHourMask.Items.AddRange(new object[] {
            "Hele dagen",
            "8-10",
            "10-14",
            "14-16"});
            this.comboBoxHourMask.Location = new System.Drawing.Point(83, 97);
            this.comboBoxHourMask.MaxDropDownItems = 25;
            this.comboBoxHourMask.Name = "comboBoxHourMask";
            this.comboBoxHourMask.Size = new System.Drawing.Size(80, 19);
            this.comboBoxHourMask.TabIndex = 7;
            // 
            // label25
            // 
            this.label25.BackColor = System.Drawing.Color.Transparent;
            this.label25.Font = new System.Drawing.Font("Verdana", 7F);
            this.label25.ForeColor = System.Drawing.Color.Black;
            this.label25.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label25.Location = new System.Drawing.Point(24, 100);
            this.label25.Name = "label25";
            this.label25.Size = new System.Drawing.Size(48, 16);
            this.label25.TabIndex = 6;
            this.label25.Text = "Tid";
            this.label25.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // comboBoxWeekMask
            // 
            this.comboBoxWeekMask.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxWeekMask.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxWeekMask.ItemHeight = 14;
            this.comboBoxWeekMask.Items.AddRange(new object[] {
            "Alle",
            "Lige",
            "Ulige"});
            this.comboBoxWeekMask.Location = new System.Drawing.Point(83, 63);
            this.comboBoxWeekMask.MaxDropDownItems = 25;
            this.comboBoxWeekMask.Name = "comboBoxWeekMask";
            this.comboBoxWeekMask.Size = new System.Drawing.Size(80, 19);
            this.comboBoxWeekMask.TabIndex = 5;
            // 
            // labelFindTimeWeek
            // 
            this.labelFindTimeWeek.BackColor = System.Drawing.Color.Transparent;
            this.labelFindTimeWeek.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelFindTimeWeek.ForeColor = System.Drawing.Color.Black;
            this.labelFindTimeWeek.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelFindTimeWeek.Location = new System.Drawing.Point(15, 66);
            this.labelFindTimeWeek.Name = "labelFindTimeWeek";
            this.labelFindTimeWeek.Size = new System.Drawing.Size(58, 16);
            this.labelFindTimeWeek.TabIndex = 4;
            this.labelFindTimeWeek.Text = "&Uge";
            this.labelFindTimeWeek.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // dateTimePickerFindTimeFrom
            // 
            this.dateTimePickerFindTimeFrom.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.dateTimePickerFindTimeFrom.CalendarMonthBackground = System.Drawing.Color.White;
            this.dateTimePickerFindTimeFrom.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.dateTimePickerFindTimeFrom.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePickerFindTimeFrom.Location = new System.Drawing.Point(88, 26);
            this.dateTimePickerFindTimeFrom.Name = "dateTimePickerFindTimeFrom";
            this.dateTimePickerFindTimeFrom.Size = new System.Drawing.Size(128, 22);
            this.dateTimePickerFindTimeFrom.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
            this.dateTimePickerFindTimeFrom.TabIndex = 0;
            // 
            // buttonCreate
            // 
            this.buttonCreate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCreate.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCreate.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCreate.Location = new System.Drawing.Point(517, 565);
            this.buttonCreate.Name = "buttonCreate";
            this.buttonCreate.Size = new System.Drawing.Size(64, 20);
            this.buttonCreate.TabIndex = 8;
            this.buttonCreate.Text = "&Opret";
            this.buttonCreate.UseVisualStyleBackColor = false;
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCancel.Location = new System.Drawing.Point(589, 565);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(64, 20);
            this.buttonCancel.TabIndex = 9;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = false;
            // 
            // textBoxNote
            // 
            this.textBoxNote.BackColor = System.Drawing.Color.White;
            this.textBoxNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.textBoxNote.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxNote.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxNote.Location = new System.Drawing.Point(95, 224);
            this.textBoxNote.Multiline = true;
            this.textBoxNote.Name = "textBoxNote";
            this.textBoxNote.Size = new System.Drawing.Size(232, 73);
            this.textBoxNote.TabIndex = 3;
            // 
            // comboBoxLocalArea
            // 
            this.comboBoxLocalArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxLocalArea.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxLocalArea.ItemHeight = 14;
            this.comboBoxLocalArea.Location = new System.Drawing.Point(95, 190);
            this.comboBoxLocalArea.MaxDropDownItems = 25;
            this.comboBoxLocalArea.Name = "comboBoxLocalArea";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxLocalArea, true);
            this.comboBoxLocalArea.Size = new System.Drawing.Size(232, 19);
            this.comboBoxLocalArea.TabIndex = 14;
            // 
            // comboBoxActivityType
            // 
            this.comboBoxActivityType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxActivityType.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxActivityType.ItemHeight = 14;
            this.comboBoxActivityType.Location = new System.Drawing.Point(95, 24);
            this.comboBoxActivityType.MaxDropDownItems = 25;
            this.comboBoxActivityType.Name = "comboBoxActivityType";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxActivityType, true);
            this.comboBoxActivityType.Size = new System.Drawing.Size(232, 19);
            this.comboBoxActivityType.TabIndex = 16;
            // 
            // dateTimePickerDate
            // 
            this.dateTimePickerDate.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.dateTimePickerDate.CalendarMonthBackground = System.Drawing.Color.White;
            this.dateTimePickerDate.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.dateTimePickerDate.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePickerDate.Location = new System.Drawing.Point(95, 50);
            this.dateTimePickerDate.Name = "dateTimePickerDate";
            this.dateTimePickerDate.Size = new System.Drawing.Size(120, 22);
            this.dateTimePickerDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
            this.dateTimePickerDate.TabIndex = 18;
            // 
            // dateTimePickerTime
            // 
            this.dateTimePickerTime.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.dateTimePickerTime.CalendarMonthBackground = System.Drawing.Color.White;
            this.dateTimePickerTime.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.dateTimePickerTime.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePickerTime.CustomFormat = "HH:mm";
            this.dateTimePickerTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom;
            this.dateTimePickerTime.Location = new System.Drawing.Point(95, 76);
            this.dateTimePickerTime.Name = "dateTimePickerTime";
            this.dateTimePickerTime.ShowUpDown = true;
            this.dateTimePickerTime.Size = new System.Drawing.Size(52, 22);
            this.dateTimePickerTime.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
            this.dateTimePickerTime.TabIndex = 19;
            // 
            // comboBoxActivityStatus
            // 
            this.comboBoxActivityStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxActivityStatus.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxActivityStatus.ItemHeight = 14;
            this.comboBoxActivityStatus.Location = new System.Drawing.Point(95, 128);
            this.comboBoxActivityStatus.MaxDropDownItems = 25;
            this.comboBoxActivityStatus.Name = "comboBoxActivityStatus";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxActivityStatus, true);
            this.comboBoxActivityStatus.Size = new System.Drawing.Size(232, 19);
            this.comboBoxActivityStatus.TabIndex = 20;
            // 
            // dateTimePickerMeetingTime
            // 
            this.dateTimePickerMeetingTime.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.dateTimePickerMeetingTime.CalendarMonthBackground = System.Drawing.Color.White;
            this.dateTimePickerMeetingTime.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.dateTimePickerMeetingTime.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePickerMeetingTime.CustomFormat = "HH:mm";
            this.dateTimePickerMeetingTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom;
            this.dateTimePickerMeetingTime.Location = new System.Drawing.Point(95, 102);
            this.dateTimePickerMeetingTime.Name = "dateTimePickerMeetingTime";
            this.dateTimePickerMeetingTime.ShowUpDown = true;
            this.dateTimePickerMeetingTime.Size = new System.Drawing.Size(52, 22);
            this.dateTimePickerMeetingTime.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
            this.dateTimePickerMeetingTime.TabIndex = 22;
            // 
            // labelTitle
            // 
            this.labelTitle.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(204)))), ((int)(((byte)(188)))));
            this.labelTitle.Dock = System.Windows.Forms.DockStyle.Top;
            this.labelTitle.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.labelTitle.ForeColor = System.Drawing.Color.White;
            this.labelTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitle.Location = new System.Drawing.Point(0, 0);
            this.labelTitle.Name = "labelTitle";
            this.labelTitle.Size = new System.Drawing.Size(661, 16);
            this.labelTitle.TabIndex = 0;
            this.labelTitle.Text = "OPRET AFTALER";
            // 
            // guiValidator1
            // 
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.SetFocusOnError = false;
            // 
            // textBoxDuration
            // 
            this.textBoxDuration.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxDuration.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.guiValidator1.SetHandleTextChanged(this.textBoxDuration, true);
            this.guiValidator1.SetIsBlankAllowed(this.textBoxDuration, false);
            this.guiValidator1.SetIsNumber(this.textBoxDuration, true);
            this.textBoxDuration.Location = new System.Drawing.Point(95, 160);
            this.textBoxDuration.Name = "textBoxDuration";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxDuration, true);
            this.textBoxDuration.Size = new System.Drawing.Size(48, 22);
            this.textBoxDuration.TabIndex = 21;
            // 
            // groupBoxActivityDetails
            // 
            this.groupBoxActivityDetails.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.groupBoxActivityDetails.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxActivityDetails.Controls.Add(this.dateTimePickerMeetingTime);
            this.groupBoxActivityDetails.Controls.Add(this.textBoxDuration);
            this.groupBoxActivityDetails.Controls.Add(this.comboBoxActivityStatus);
            this.groupBoxActivityDetails.Controls.Add(this.dateTimePickerTime);
            this.groupBoxActivityDetails.Controls.Add(this.dateTimePickerDate);
            this.groupBoxActivityDetails.Controls.Add(this.checkBoxSameStartTime);
            this.groupBoxActivityDetails.Controls.Add(this.comboBoxActivityType);
            this.groupBoxActivityDetails.Controls.Add(this.tabControl1);
            this.groupBoxActivityDetails.Controls.Add(this.comboBoxLocalArea);
            this.groupBoxActivityDetails.Controls.Add(this.label20);
            this.groupBoxActivityDetails.Controls.Add(this.label16);
            this.groupBoxActivityDetails.Controls.Add(this.label5);
            this.groupBoxActivityDetails.Controls.Add(this.label4);
            this.groupBoxActivityDetails.Controls.Add(this.checkBoxMeetingTime);
            this.groupBoxActivityDetails.Controls.Add(this.label2);
            this.groupBoxActivityDetails.Controls.Add(this.label1);
            this.groupBoxActivityDetails.Controls.Add(this.textBoxNote);
            this.groupBoxActivityDetails.Controls.Add(this.labelText);
            this.groupBoxActivityDetails.Controls.Add(this.label15);
            this.groupBoxActivityDetails.Location = new System.Drawing.Point(328, 32);
            this.groupBoxActivityDetails.Name = "groupBoxActivityDetails";
            this.groupBoxActivityDetails.Size = new System.Drawing.Size(333, 523);
            this.groupBoxActivityDetails.TabIndex = 10;
            this.groupBoxActivityDetails.TabStop = false;
            this.groupBoxActivityDetails.Text = "Aktivitets detaljer";
            // 
            // checkBoxSameStartTime
            // 
            this.checkBoxSameStartTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSameStartTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSameStartTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSameStartTime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxSameStartTime.Location = new System.Drawing.Point(153, 78);
            this.checkBoxSameStartTime.Name = "checkBoxSameStartTime";
            this.checkBoxSameStartTime.Size = new System.Drawing.Size(137, 16);
            this.checkBoxSameStartTime.TabIndex = 17;
            this.checkBoxSameStartTime.Text = "Samme start tid";
            this.checkBoxSameStartTime.UseVisualStyleBackColor = false;
            this.checkBoxSameStartTime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // tabControl1
            // 
            this.tabControl1.AllowCloseTabs = false;
            this.tabControl1.AllowTabReordering = false;
            this.tabControl1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.tabControl1.Controls.Add(this.tabPageWithAvailability);
            this.tabControl1.Controls.Add(this.tabPageWithoutAvailability);
            this.tabControl1.Location = new System.Drawing.Point(5, 303);
            this.tabControl1.Name = "tabControl1";
            this.tabControl1.SelectedIndex = 0;
            this.tabControl1.Size = new System.Drawing.Size(322, 214);
            this.tabControl1.SwitchPageViaKeyboard = true;
            this.tabControl1.TabIndex = 15;
            // 
            // tabPageWithAvailability
            // 
            this.tabPageWithAvailability.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tabPageWithAvailability.Controls.Add(this.label9);
            this.tabPageWithAvailability.Controls.Add(this.comboBoxSpecialist);
            this.tabPageWithAvailability.Controls.Add(this.checkBoxSunday);
            this.tabPageWithAvailability.Controls.Add(this.label8);
            this.tabPageWithAvailability.Controls.Add(this.checkBoxSaturday);
            this.tabPageWithAvailability.Controls.Add(this.comboBoxDistrict);
            this.tabPageWithAvailability.Controls.Add(this.checkBoxFriday);
            this.tabPageWithAvailability.Controls.Add(this.labelFindTimeWeek);
            this.tabPageWithAvailability.Controls.Add(this.checkBoxThursday);
            this.tabPageWithAvailability.Controls.Add(this.comboBoxWeekMask);
            this.tabPageWithAvailability.Controls.Add(this.checkBoxWednesday);
            this.tabPageWithAvailability.Controls.Add(this.label25);
            this.tabPageWithAvailability.Controls.Add(this.checkBoxTuesday);
            this.tabPageWithAvailability.Controls.Add(this.comboBoxHourMask);
            this.tabPageWithAvailability.Controls.Add(this.checkBoxMonday);
            this.tabPageWithAvailability.Location = new System.Drawing.Point(4, 29);
            this.tabPageWithAvailability.Name = "tabPageWithAvailability";
            this.tabPageWithAvailability.Padding = new System.Windows.Forms.Padding(3);
            this.tabPageWithAvailability.Size = new System.Drawing.Size(314, 181);
            this.tabPageWithAvailability.TabIndex = 0;
            this.tabPageWithAvailability.Text = "&Med tilgængelighed";
            // 
            // tabPageWithoutAvailability
            // 
            this.tabPageWithoutAvailability.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tabPageWithoutAvailability.Controls.Add(this.comboBoxDistrictNoAvailability);
            this.tabPageWithoutAvailability.Controls.Add(this.comboBoxSpecialistNoAvailability);
            this.tabPageWithoutAvailability.Controls.Add(this.label23);
            this.tabPageWithoutAvailability.Controls.Add(this.label22);
            this.tabPageWithoutAvailability.Location = new System.Drawing.Point(4, 29);
            this.tabPageWithoutAvailability.Name = "tabPageWithoutAvailability";
            this.tabPageWithoutAvailability.Padding = new System.Windows.Forms.Padding(3);
            this.tabPageWithoutAvailability.Size = new System.Drawing.Size(314, 181);
            this.tabPageWithoutAvailability.TabIndex = 1;
            this.tabPageWithoutAvailability.Text = "&Uden tilgængelighed";
            // 
            // comboBoxDistrictNoAvailability
            // 
            this.comboBoxDistrictNoAvailability.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxDistrictNoAvailability.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxDistrictNoAvailability.ItemHeight = 14;
            this.comboBoxDistrictNoAvailability.Location = new System.Drawing.Point(83, 36);
            this.comboBoxDistrictNoAvailability.MaxDropDownItems = 25;
            this.comboBoxDistrictNoAvailability.Name = "comboBoxDistrictNoAvailability";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxDistrictNoAvailability, true);
            this.comboBoxDistrictNoAvailability.Size = new System.Drawing.Size(200, 19);
            this.comboBoxDistrictNoAvailability.TabIndex = 13;
            // 
            // comboBoxSpecialistNoAvailability
            // 
            this.comboBoxSpecialistNoAvailability.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxSpecialistNoAvailability.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxSpecialistNoAvailability.ItemHeight = 14;
            this.comboBoxSpecialistNoAvailability.Location = new System.Drawing.Point(83, 9);
            this.comboBoxSpecialistNoAvailability.MaxDropDownItems = 25;
            this.comboBoxSpecialistNoAvailability.Name = "comboBoxSpecialistNoAvailability";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxSpecialistNoAvailability, true);
            this.comboBoxSpecialistNoAvailability.Size = new System.Drawing.Size(200, 19);
            this.comboBoxSpecialistNoAvailability.TabIndex = 12;
            // 
            // label23
            // 
            this.label23.BackColor = System.Drawing.Color.Transparent;
            this.label23.Font = new System.Drawing.Font("Verdana", 7F);
            this.label23.ForeColor = System.Drawing.Color.Black;
            this.label23.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label23.Location = new System.Drawing.Point(9, 40);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(64, 16);
            this.label23.TabIndex = 9;
            this.label23.Text = "Distrikt";
            this.label23.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label22
            // 
            this.label22.BackColor = System.Drawing.Color.Transparent;
            this.label22.Font = new System.Drawing.Font("Verdana", 7F);
            this.label22.ForeColor = System.Drawing.Color.Black;
            this.label22.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label22.Location = new System.Drawing.Point(10, 12);
            this.label22.Name = "label22";
            this.label22.Size = new System.Drawing.Size(64, 16);
            this.label22.TabIndex = 8;
            this.label22.Text = "Fagperson";
            this.label22.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label20
            // 
            this.label20.BackColor = System.Drawing.Color.Transparent;
            this.label20.Font = new System.Drawing.Font("Verdana", 7F);
            this.label20.ForeColor = System.Drawing.Color.Black;
            this.label20.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label20.Location = new System.Drawing.Point(2, 193);
            this.label20.Name = "label20";
            this.label20.Size = new System.Drawing.Size(86, 16);
            this.label20.TabIndex = 13;
            this.label20.Text = "Lokalområde";
            this.label20.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label16
            // 
            this.label16.BackColor = System.Drawing.Color.Transparent;
            this.label16.Font = new System.Drawing.Font("Verdana", 7F);
            this.label16.ForeColor = System.Drawing.Color.Black;
            this.label16.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label16.Location = new System.Drawing.Point(150, 163);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(96, 16);
            this.label16.TabIndex = 12;
            this.label16.Text = "Minutter";
            // 
            // label5
            // 
            this.label5.BackColor = System.Drawing.Color.Transparent;
            this.label5.Font = new System.Drawing.Font("Verdana", 7F);
            this.label5.ForeColor = System.Drawing.Color.Black;
            this.label5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label5.Location = new System.Drawing.Point(-7, 163);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(96, 16);
            this.label5.TabIndex = 11;
            this.label5.Text = "Varighed";
            this.label5.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label4
            // 
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Verdana", 7F);
            this.label4.ForeColor = System.Drawing.Color.Black;
            this.label4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label4.Location = new System.Drawing.Point(-7, 130);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(96, 16);
            this.label4.TabIndex = 10;
            this.label4.Text = "Status";
            this.label4.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // checkBoxMeetingTime
            // 
            this.checkBoxMeetingTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMeetingTime.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxMeetingTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMeetingTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMeetingTime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMeetingTime.Location = new System.Drawing.Point(-1, 103);
            this.checkBoxMeetingTime.Name = "checkBoxMeetingTime";
            this.checkBoxMeetingTime.Size = new System.Drawing.Size(86, 16);
            this.checkBoxMeetingTime.TabIndex = 9;
            this.checkBoxMeetingTime.Text = "Møde tid";
            this.checkBoxMeetingTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxMeetingTime.UseVisualStyleBackColor = false;
            this.checkBoxMeetingTime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 7F);
            this.label2.ForeColor = System.Drawing.Color.Black;
            this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label2.Location = new System.Drawing.Point(-7, 79);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(96, 16);
            this.label2.TabIndex = 5;
            this.label2.Text = "Tid";
            this.label2.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ForeColor = System.Drawing.Color.Black;
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(-7, 54);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(96, 16);
            this.label1.TabIndex = 4;
            this.label1.Text = "Dato";
            this.label1.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // labelText
            // 
            this.labelText.BackColor = System.Drawing.Color.Transparent;
            this.labelText.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelText.ForeColor = System.Drawing.Color.Black;
            this.labelText.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelText.Location = new System.Drawing.Point(22, 224);
            this.labelText.Name = "labelText";
            this.labelText.Size = new System.Drawing.Size(64, 16);
            this.labelText.TabIndex = 2;
            this.labelText.Text = "Tekst";
            this.labelText.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label15
            // 
            this.label15.BackColor = System.Drawing.Color.Transparent;
            this.label15.Font = new System.Drawing.Font("Verdana", 7F);
            this.label15.ForeColor = System.Drawing.Color.Black;
            this.label15.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label15.Location = new System.Drawing.Point(-7, 27);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(96, 16);
            this.label15.TabIndex = 0;
            this.label15.Text = "Aktivitets type";
            this.label15.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            // 
            // buttonCreateAndPrint
            // 
            this.buttonCreateAndPrint.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCreateAndPrint.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCreateAndPrint.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreateAndPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCreateAndPrint.Location = new System.Drawing.Point(413, 565);
            this.buttonCreateAndPrint.Name = "buttonCreateAndPrint";
            this.buttonCreateAndPrint.Size = new System.Drawing.Size(98, 20);
            this.buttonCreateAndPrint.TabIndex = 11;
            this.buttonCreateAndPrint.Text = "Opret og &Udskriv";
            this.buttonCreateAndPrint.UseVisualStyleBackColor = false;
            // 
            // ctrlCreateMultipleActivities
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.buttonCreateAndPrint);
            this.Controls.Add(this.groupBoxChildren);
            this.Controls.Add(this.groupBoxActivityDetails);
            this.Controls.Add(this.buttonCancel);
            this.Controls.Add(this.buttonCreate);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.labelTitle);
            this.Name = "ctrlCreateMultipleActivities";
            this.Size = new System.Drawing.Size(661, 595);
            this.groupBoxChildren.ResumeLayout(false);
            this.groupBoxActivityDetails.ResumeLayout(false);
            this.groupBoxActivityDetails.PerformLayout();
            this.tabControl1.ResumeLayout(false);
            this.tabPageWithAvailability.ResumeLayout(false);
            this.tabPageWithoutAvailability.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.ResumeLayout(false);

        }

        /// <summary>
        /// Meant as a Validating handler. "08:30" clears the error, "9:75" fails the minute check,
        /// and "12" fails because there is no second part; each failure shows the exception's
        /// message.
        /// </summary>
        private void validate_timeslot(object sender, CancelEventArgs e)
        {
            try
            {
                string[] time = ((PrireRel.ObdeRa.Controls.TextBox)sender).Text.Split(':');
                int hour = Int32.Parse(time[0]);
                int minute = Int32.Parse(time[1]);
                if (hour < 0 || hour > 23)
                {
                    throw new ArgumentOutOfRangeException("Hour must be between 0 and 23");
                }
                if (minute < 0 || minute > 59)
                {
                    throw new ArgumentOutOfRangeException("Minute must be between 0 and 59");
                }
                // An empty message removes the error icon from the control.
                errorProvider1.SetError((Control)sender, "");
            }
            catch (Exception ex)
            {

                errorProvider1.SetError((Control)sender, ex.Message);
                // Cancelling the Validating event keeps focus on the control until the text is
                // valid.
                e.Cancel = true;
            }
        }

        /// <summary>
        /// Returns false at the first failed check. The order is the validator, then the local
        /// area, then the specialist and district for the active tab.
        /// </summary>
        public bool validateInput(bool silent)
        {
            if (!guiValidator1.IsValid(true))
            {
                return false;
            }

            // local area
            if (comboBoxLocalArea.SelectedValue == null)
            {
                return false;
            }

            // search criteria
            if (tabControl1.SelectedIndex == 0)
            {
                if (comboBoxDistrict.SelectedValue == null)
                {
                    return false;
                }
                if (comboBoxSpecialist.SelectedValue == null)
                {
                    return false;
                }
            }
            else
            {
                if (comboBoxDistrictNoAvailability.SelectedValue == null)
                {
                    return false;
                }
                if (comboBoxSpecialistNoAvailability.SelectedValue == null)
                {
                    return false;
                }
            }
            return true;
        }

        private void CheckedListBoxDistricts_ItemCheck(object sender, ItemCheckEventArgs e)
        {
            CheckedListBox clb = sender as CheckedListBox;
            // Only reacts when an item is becoming checked. Unchecking the other items raises
            // ItemCheck again with an Unchecked value, and this test ends that call early.
            if (clb == null || !(e.NewValue == CheckState.Checked))
                return;
            SetSelected(clb, e.Index);
        }

        /// <summary>
        /// Unchecks every checked index except indexSelected. For example, with items 1 and 3
        /// checked and item 4 being checked, items 1 and 3 are cleared and only 4 stays checked.
        /// </summary>
        private static void SetSelected(CheckedListBox chkLstBox, int indexSelected)
        {
            foreach (int i in chkLstBox.CheckedIndices)
            {
                if (i != indexSelected)
                    chkLstBox.SetItemChecked(i, false);
            }
        }
    }
}
