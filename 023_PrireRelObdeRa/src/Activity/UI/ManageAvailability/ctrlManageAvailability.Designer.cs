using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Data;
using Trace = System.Diagnostics.Trace;
using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.Activity.UI.ManageAvailability
{
	public class ctrlManageAvailability : System.Windows.Forms.UserControl
	{
		internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerActivityDate;
		internal PrireRel.ObdeRa.Controls.Button buttonMoreSpecialists;
        internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerFamilyInformed;
        internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerFindTimeFrom;
        internal PrireRel.ObdeRa.Controls.Button buttonFindFirst;
        internal PrireRel.ObdeRa.Controls.Button buttonFindMultiple;
        private PrireRel.ObdeRa.Controls.Button buttonKrak;
        private System.Windows.Forms.ErrorProvider errorProvider1;
		internal PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
		internal System.Windows.Forms.Label labelTitle;
        internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerFindTimeOffsetStartDate;
        internal PrireRel.ObdeRa.Controls.Button buttonFindFirstTimeSlot;
		internal PrireRel.ObdeRa.Controls.Button buttonFindMoreTimeSlots;
		internal PrireRel.ObdeRa.Controls.Button buttonSave;
		internal PrireRel.ObdeRa.Controls.Button buttonCancel;
		internal PrireRel.ObdeRa.Controls.GroupBox groupBoxResources;
		internal PrireRel.ObdeRa.Controls.GroupBox groupBoxPeriod;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxLocalArea;
		internal PrireRel.ObdeRa.Controls.Label label7;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxSpecialist;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxDistrict;
		internal PrireRel.ObdeRa.Controls.Label label8;		
		internal PrireRel.ObdeRa.Controls.Label labelPerson;
		internal PrireRel.ObdeRa.Controls.Label labelLocalArea;
		internal PrireRel.ObdeRa.Controls.Label labelDateFrom;
		internal PrireRel.ObdeRa.Controls.Label label1;
		internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerEndDate;
		internal PrireRel.ObdeRa.Controls.Label labelTime;
		internal PrireRel.ObdeRa.Controls.Label label2;
		internal PrireRel.ObdeRa.Controls.Label label3;
		internal PrireRel.ObdeRa.Controls.Label label4;
		internal PrireRel.ObdeRa.Controls.Label label5;
		internal PrireRel.ObdeRa.Controls.Label label6;
		internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerEndTime;
		internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerStartDate;
		internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerStartTime;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxDayOfWeek;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxWeekType;
		private PrireRel.ObdeRa.Controls.ComboBox comboBoxStatus;


		private System.ComponentModel.IContainer components;
        private Calendar.CalendarConfig cc = (Calendar.CalendarConfig)Config.UI.ConfigFactory.configuration(Calendar.CalendarConfig.ConfigID);

		public ctrlManageAvailability()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			this.dateTimePickerStartTime.Value = new DateTime(1970, 1, 1, cc.WorkDayStartHour, 0, 0);
			this.dateTimePickerEndTime.Value = new DateTime(1970,1,1, cc.WorkDayEndHour, 0, 0);
			this.comboBoxDayOfWeek.SelectedIndex = 2;
			this.comboBoxStatus.SelectedIndex = 0;
			this.comboBoxWeekType.SelectedIndex = 0;
			this.dateTimePickerEndDate.Select();
			this.dateTimePickerEndDate.Focus();
        }

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(PrireRel.ObdeRa.Activity.UI.ManageAvailability.ctrlManageAvailability));
			this.groupBoxResources = new PrireRel.ObdeRa.Controls.GroupBox();
			this.comboBoxDistrict = new PrireRel.ObdeRa.Controls.ComboBox();
			this.comboBoxSpecialist = new PrireRel.ObdeRa.Controls.ComboBox();
			this.labelPerson = new PrireRel.ObdeRa.Controls.Label();
			this.comboBoxLocalArea = new PrireRel.ObdeRa.Controls.ComboBox();
			this.label7 = new PrireRel.ObdeRa.Controls.Label();
			this.labelLocalArea = new PrireRel.ObdeRa.Controls.Label();
			this.label8 = new PrireRel.ObdeRa.Controls.Label();
			this.dateTimePickerActivityDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
			this.buttonMoreSpecialists = new PrireRel.ObdeRa.Controls.Button();
            this.buttonKrak = new PrireRel.ObdeRa.Controls.Button();
            this.dateTimePickerFamilyInformed = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.buttonFindMoreTimeSlots = new PrireRel.ObdeRa.Controls.Button();
            this.buttonFindFirstTimeSlot = new PrireRel.ObdeRa.Controls.Button();
            this.dateTimePickerFindTimeOffsetStartDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.buttonFindMultiple = new PrireRel.ObdeRa.Controls.Button();
            this.buttonFindFirst = new PrireRel.ObdeRa.Controls.Button();
            this.dateTimePickerFindTimeFrom = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.dateTimePickerStartDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.dateTimePickerEndDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.dateTimePickerStartTime = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.comboBoxDayOfWeek = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxWeekType = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxStatus = new PrireRel.ObdeRa.Controls.ComboBox();
            this.dateTimePickerEndTime = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.labelTitle = new System.Windows.Forms.Label();
            this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.groupBoxPeriod = new PrireRel.ObdeRa.Controls.GroupBox();
            this.label6 = new PrireRel.ObdeRa.Controls.Label();
            this.label5 = new PrireRel.ObdeRa.Controls.Label();
            this.label4 = new PrireRel.ObdeRa.Controls.Label();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.labelTime = new PrireRel.ObdeRa.Controls.Label();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.labelDateFrom = new PrireRel.ObdeRa.Controls.Label();
            this.groupBoxResources.SuspendLayout();
            this.groupBoxPeriod.SuspendLayout();
            this.SuspendLayout();
            // 
            // groupBoxResources
            // 
            this.groupBoxResources.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBoxResources.Controls.Add(this.comboBoxDistrict);
            this.groupBoxResources.Controls.Add(this.comboBoxSpecialist);
            this.groupBoxResources.Controls.Add(this.labelPerson);
            this.groupBoxResources.Controls.Add(this.comboBoxLocalArea);
            this.groupBoxResources.Controls.Add(this.label7);
            this.groupBoxResources.Controls.Add(this.labelLocalArea);
            this.groupBoxResources.Dock = System.Windows.Forms.DockStyle.Top;
            this.groupBoxResources.Location = new System.Drawing.Point(0, 16);
            this.groupBoxResources.Name = "groupBoxResources";
            this.groupBoxResources.Size = new System.Drawing.Size(368, 144);
            this.groupBoxResources.TabIndex = 1;
            this.groupBoxResources.TabStop = false;
            this.groupBoxResources.Text = "&Ressourcer";
            // 
            // comboBoxDistrict
            // 
            this.comboBoxDistrict.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxDistrict.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxDistrict.ItemHeight = 12;
            this.comboBoxDistrict.Location = new System.Drawing.Point(88, 56);
            this.comboBoxDistrict.Name = "comboBoxDistrict";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxDistrict, true);
            this.comboBoxDistrict.Size = new System.Drawing.Size(200, 19);
            this.comboBoxDistrict.TabIndex = 3;
            // 
            // comboBoxSpecialist
            // 
            this.comboBoxSpecialist.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxSpecialist.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxSpecialist.ItemHeight = 12;
            this.comboBoxSpecialist.Location = new System.Drawing.Point(88, 88);
            this.comboBoxSpecialist.Name = "comboBoxSpecialist";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxSpecialist, true);
            this.comboBoxSpecialist.Size = new System.Drawing.Size(200, 19);
            this.comboBoxSpecialist.TabIndex = 5;
            // 
            // labelPerson
            // 
            this.labelPerson.BackColor = System.Drawing.Color.Transparent;
            this.labelPerson.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPerson.ForeColor = System.Drawing.Color.Black;
            this.labelPerson.ImeMode = ImeMode.NoControl;
            this.labelPerson.Location = new System.Drawing.Point(0, 90);
            this.labelPerson.Name = "labelPerson";
            this.labelPerson.Size = new System.Drawing.Size(72, 16);
            this.labelPerson.TabIndex = 4;
            this.labelPerson.Text = "Fagperson";
            this.labelPerson.TextAlign = ContentAlignment.TopRight;
            // 
            // comboBoxLocalArea
            // 
            this.comboBoxLocalArea.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxLocalArea.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxLocalArea.ItemHeight = 12;
            this.comboBoxLocalArea.Location = new System.Drawing.Point(88, 24);
            this.comboBoxLocalArea.Name = "comboBoxLocalArea";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxLocalArea, true);
            this.comboBoxLocalArea.Size = new System.Drawing.Size(200, 19);
            this.comboBoxLocalArea.TabIndex = 1;
            // 
            // label7
            // 
            this.label7.BackColor = System.Drawing.Color.Transparent;
            this.label7.Font = new System.Drawing.Font("Verdana", 7F);
            this.label7.ForeColor = System.Drawing.Color.Black;
            this.label7.ImeMode = ImeMode.NoControl;
            this.label7.Location = new System.Drawing.Point(0, 28);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(72, 16);
            this.label7.TabIndex = 0;
            this.label7.Text = "Lokalområde";
            this.label7.TextAlign = ContentAlignment.TopRight;
            // 
            // labelLocalArea
            // 
            this.labelLocalArea.BackColor = System.Drawing.Color.Transparent;
            this.labelLocalArea.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelLocalArea.ForeColor = System.Drawing.Color.Black;
            this.labelLocalArea.ImeMode = ImeMode.NoControl;
            this.labelLocalArea.Location = new System.Drawing.Point(0, 58);
            this.labelLocalArea.Name = "labelLocalArea";
            this.labelLocalArea.Size = new System.Drawing.Size(72, 16);
            this.labelLocalArea.TabIndex = 2;
            this.labelLocalArea.Text = "Distrikt";
            this.labelLocalArea.TextAlign = ContentAlignment.TopRight;
            // 
            // label8
            // 
            this.label8.BackColor = System.Drawing.Color.Transparent;
            this.label8.Location = new System.Drawing.Point(0, 0);
            this.label8.Name = "label8";
            this.label8.TabIndex = 0;
            // 
            // dateTimePickerActivityDate
            // 
            this.dateTimePickerActivityDate.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.dateTimePickerActivityDate.CalendarMonthBackground = System.Drawing.Color.White;
            this.dateTimePickerActivityDate.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.dateTimePickerActivityDate.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePickerActivityDate.Location = new System.Drawing.Point(87, 19);
            this.dateTimePickerActivityDate.Name = "dateTimePickerActivityDate";
            this.guiWatcher1.SetNotifyOnChange(this.dateTimePickerActivityDate, true);
            this.dateTimePickerActivityDate.Size = new System.Drawing.Size(144, 20);
            this.dateTimePickerActivityDate.Style = PrireRel.ObdeRa.Controls.DateTimePicker.FlatControlStyle.Flat;
            this.dateTimePickerActivityDate.TabIndex = 0;
            // 
            // buttonMoreSpecialists
            // 
            this.buttonMoreSpecialists.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonMoreSpecialists.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonMoreSpecialists.ImeMode = ImeMode.NoControl;
            this.buttonMoreSpecialists.Location = new System.Drawing.Point(304, 92);
            this.buttonMoreSpecialists.Name = "buttonMoreSpecialists";
            this.buttonMoreSpecialists.Size = new System.Drawing.Size(48, 20);
            this.buttonMoreSpecialists.TabIndex = 10;
            this.buttonMoreSpecialists.Text = "Flere";
            // 
            // buttonKrak
            // 
            this.buttonKrak.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonKrak.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonKrak.ImeMode = ImeMode.NoControl;
            this.buttonKrak.Location = new System.Drawing.Point(88, 160);
            this.buttonKrak.Name = "buttonKrak";
            this.buttonKrak.Size = new System.Drawing.Size(88, 20);
            this.buttonKrak.TabIndex = 11;
            this.buttonKrak.Text = "Krak";
            // 
            // dateTimePickerFamilyInformed
            // 
            this.dateTimePickerFamilyInformed.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.dateTimePickerFamilyInformed.CalendarMonthBackground = System.Drawing.Color.White;
            this.dateTimePickerFamilyInformed.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.dateTimePickerFamilyInformed.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePickerFamilyInformed.Location = new System.Drawing.Point(88, 26);
            this.dateTimePickerFamilyInformed.Name = "dateTimePickerFamilyInformed";
            this.dateTimePickerFamilyInformed.Size = new System.Drawing.Size(128, 20);
            this.dateTimePickerFamilyInformed.Style = PrireRel.ObdeRa.Controls.DateTimePicker.FlatControlStyle.Flat;
            this.dateTimePickerFamilyInformed.TabIndex = 0;
            // 
            // buttonFindMoreTimeSlots
            // 
            this.buttonFindMoreTimeSlots.Anchor = ((AnchorStyles.Bottom | AnchorStyles.Right));
            this.buttonFindMoreTimeSlots.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonFindMoreTimeSlots.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonFindMoreTimeSlots.ImeMode = ImeMode.NoControl;
            this.buttonFindMoreTimeSlots.Location = new System.Drawing.Point(464, 56);
            this.buttonFindMoreTimeSlots.Name = "buttonFindMoreTimeSlots";
            this.buttonFindMoreTimeSlots.Size = new System.Drawing.Size(80, 20);
            this.buttonFindMoreTimeSlots.TabIndex = 28;
            this.buttonFindMoreTimeSlots.Text = "Find an&tal";
            // 
            // buttonFindFirstTimeSlot
            // 
            this.buttonFindFirstTimeSlot.Anchor = ((AnchorStyles.Bottom | AnchorStyles.Right));
            this.buttonFindFirstTimeSlot.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonFindFirstTimeSlot.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonFindFirstTimeSlot.ImeMode = ImeMode.NoControl;
            this.buttonFindFirstTimeSlot.Location = new System.Drawing.Point(464, 24);
            this.buttonFindFirstTimeSlot.Name = "buttonFindFirstTimeSlot";
            this.buttonFindFirstTimeSlot.Size = new System.Drawing.Size(136, 20);
            this.buttonFindFirstTimeSlot.TabIndex = 27;
            this.buttonFindFirstTimeSlot.Text = "&Find første tid";
            // 
            // dateTimePickerFindTimeOffsetStartDate
            // 
            this.dateTimePickerFindTimeOffsetStartDate.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.dateTimePickerFindTimeOffsetStartDate.CalendarMonthBackground = System.Drawing.Color.White;
            this.dateTimePickerFindTimeOffsetStartDate.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.dateTimePickerFindTimeOffsetStartDate.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePickerFindTimeOffsetStartDate.Location = new System.Drawing.Point(16, 56);
            this.dateTimePickerFindTimeOffsetStartDate.Name = "dateTimePickerFindTimeOffsetStartDate";
            this.guiWatcher1.SetNotifyOnChange(this.dateTimePickerFindTimeOffsetStartDate, true);
            this.dateTimePickerFindTimeOffsetStartDate.Size = new System.Drawing.Size(120, 20);
            this.dateTimePickerFindTimeOffsetStartDate.Style = PrireRel.ObdeRa.Controls.DateTimePicker.FlatControlStyle.Flat;
            this.dateTimePickerFindTimeOffsetStartDate.TabIndex = 0;
            // 
            // buttonFindMultiple
            // 
            this.buttonFindMultiple.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
		    this.buttonFindMultiple.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonFindMultiple.ImeMode = ImeMode.NoControl;
			this.buttonFindMultiple.Location = new System.Drawing.Point(463, 26);
			this.buttonFindMultiple.Name = "buttonFindMultiple";
			this.buttonFindMultiple.Size = new System.Drawing.Size(65, 20);
			this.buttonFindMultiple.TabIndex = 12;
			this.buttonFindMultiple.Text = "Find flere ";
			// 
			// buttonFindFirst
			// 
			this.buttonFindFirst.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
		    this.buttonFindFirst.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonFindFirst.ImeMode = ImeMode.NoControl;
			this.buttonFindFirst.Location = new System.Drawing.Point(376,26);
			this.buttonFindFirst.Name = "buttonFindFirst";
			this.buttonFindFirst.Size = new System.Drawing.Size(80, 20);
			this.buttonFindFirst.TabIndex = 11;
			this.buttonFindFirst.Text = "Find første";
            // 
            // dateTimePickerFindTimeFrom
            // 
            this.dateTimePickerFindTimeFrom.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.dateTimePickerFindTimeFrom.CalendarMonthBackground = System.Drawing.Color.White;
            this.dateTimePickerFindTimeFrom.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.dateTimePickerFindTimeFrom.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePickerFindTimeFrom.Location = new System.Drawing.Point(88, 26);
            this.dateTimePickerFindTimeFrom.Name = "dateTimePickerFindTimeFrom";
            this.dateTimePickerFindTimeFrom.Size = new System.Drawing.Size(128, 20);
            this.dateTimePickerFindTimeFrom.Style = PrireRel.ObdeRa.Controls.DateTimePicker.FlatControlStyle.Flat;
            this.dateTimePickerFindTimeFrom.TabIndex = 0;
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            this.errorProvider1.Icon = ((System.Drawing.Icon)(resources.GetObject("errorProvider1.Icon")));
            // 
            // dateTimePickerStartDate
            // 
            this.dateTimePickerStartDate.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.dateTimePickerStartDate.CalendarMonthBackground = System.Drawing.Color.White;
            this.dateTimePickerStartDate.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.dateTimePickerStartDate.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePickerStartDate.Location = new System.Drawing.Point(88, 32);
            this.dateTimePickerStartDate.Name = "dateTimePickerStartDate";
            this.guiWatcher1.SetNotifyOnChange(this.dateTimePickerStartDate, true);
            this.dateTimePickerStartDate.Size = new System.Drawing.Size(120, 20);
            this.dateTimePickerStartDate.Style = PrireRel.ObdeRa.Controls.DateTimePicker.FlatControlStyle.Flat;
            this.dateTimePickerStartDate.TabIndex = 1;
            // 
            // dateTimePickerEndDate
            // 
            this.dateTimePickerEndDate.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.dateTimePickerEndDate.CalendarMonthBackground = System.Drawing.Color.White;
            this.dateTimePickerEndDate.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.dateTimePickerEndDate.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePickerEndDate.Location = new System.Drawing.Point(240, 32);
            this.dateTimePickerEndDate.Name = "dateTimePickerEndDate";
            this.guiWatcher1.SetNotifyOnChange(this.dateTimePickerEndDate, true);
            this.dateTimePickerEndDate.Size = new System.Drawing.Size(120, 20);
            this.dateTimePickerEndDate.Style = PrireRel.ObdeRa.Controls.DateTimePicker.FlatControlStyle.Flat;
            this.dateTimePickerEndDate.TabIndex = 3;
            // 
            // dateTimePickerStartTime
            // 
            this.dateTimePickerStartTime.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.dateTimePickerStartTime.CalendarMonthBackground = System.Drawing.Color.White;
            this.dateTimePickerStartTime.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.dateTimePickerStartTime.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePickerStartTime.CustomFormat = "HH:mm";
            this.dateTimePickerStartTime.Format = DateTimePickerFormat.Custom;
            this.dateTimePickerStartTime.Location = new System.Drawing.Point(88, 72);
            this.dateTimePickerStartTime.Name = "dateTimePickerStartTime";
            this.guiWatcher1.SetNotifyOnChange(this.dateTimePickerStartTime, true);
            this.dateTimePickerStartTime.ShowUpDown = true;
            this.dateTimePickerStartTime.Size = new System.Drawing.Size(56, 20);
            this.dateTimePickerStartTime.Style = PrireRel.ObdeRa.Controls.DateTimePicker.FlatControlStyle.Flat;
            this.dateTimePickerStartTime.TabIndex = 5;
            // 
            // comboBoxDayOfWeek
            // 
            this.comboBoxDayOfWeek.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxDayOfWeek.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxDayOfWeek.Items.AddRange(new object[]{"Alle", "Søndag", "Mandag", "Tirsdag", "Onsdag", "Torsdag", "Fredag", "Lørdag"});
            this.comboBoxDayOfWeek.Location = new System.Drawing.Point(88, 112);
            this.comboBoxDayOfWeek.Name = "comboBoxDayOfWeek";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxDayOfWeek, true);
            this.comboBoxDayOfWeek.Size = new System.Drawing.Size(120, 19);
            this.comboBoxDayOfWeek.TabIndex = 9;
            // 
            // comboBoxWeekType
            // 
            this.comboBoxWeekType.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxWeekType.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxWeekType.Items.AddRange(new object[]{"Lige", "Ulige", "Alle"});
            this.comboBoxWeekType.Location = new System.Drawing.Point(88, 152);
            this.comboBoxWeekType.Name = "comboBoxWeekType";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxWeekType, true);
            this.comboBoxWeekType.Size = new System.Drawing.Size(120, 19);
            this.comboBoxWeekType.TabIndex = 11;
            // 
            // comboBoxStatus
            // 
            this.comboBoxStatus.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxStatus.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxStatus.Items.AddRange(new object[]{"Til stede", "Ej til stede", "Væk", "Extra til stede"});
            this.comboBoxStatus.Location = new System.Drawing.Point(88, 184);
            this.comboBoxStatus.Name = "comboBoxStatus";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxStatus, true);
            this.comboBoxStatus.Size = new System.Drawing.Size(120, 19);
            this.comboBoxStatus.TabIndex = 14;
            // 
            // dateTimePickerEndTime
            // 
            this.dateTimePickerEndTime.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.dateTimePickerEndTime.CalendarMonthBackground = System.Drawing.Color.White;
            this.dateTimePickerEndTime.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.dateTimePickerEndTime.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePickerEndTime.CustomFormat = "HH:mm";
            this.dateTimePickerEndTime.Format = DateTimePickerFormat.Custom;
            this.dateTimePickerEndTime.Location = new System.Drawing.Point(176, 72);
            this.dateTimePickerEndTime.Name = "dateTimePickerEndTime";
            this.guiWatcher1.SetNotifyOnChange(this.dateTimePickerEndTime, true);
            this.dateTimePickerEndTime.ShowUpDown = true;
            this.dateTimePickerEndTime.Size = new System.Drawing.Size(56, 20);
            this.dateTimePickerEndTime.Style = PrireRel.ObdeRa.Controls.DateTimePicker.FlatControlStyle.Flat;
            this.dateTimePickerEndTime.TabIndex = 7;
            // 
            // labelTitle
            // 
            this.labelTitle.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(115)), ((System.Byte)(204)), ((System.Byte)(188)));
            this.labelTitle.Dock = DockStyle.Top;
            this.labelTitle.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.labelTitle.ForeColor = System.Drawing.Color.White;
            this.labelTitle.ImeMode = ImeMode.NoControl;
            this.labelTitle.Location = new System.Drawing.Point(0, 0);
            this.labelTitle.Name = "labelTitle";
            this.labelTitle.Size = new System.Drawing.Size(368, 16);
            this.labelTitle.TabIndex = 0;
            this.labelTitle.Text = "Tilgængelighed";
            // 
            // buttonSave
            // 
            this.buttonSave.Anchor = ((AnchorStyles.Bottom | AnchorStyles.Right));
            this.buttonSave.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonSave.ImeMode = ImeMode.NoControl;
            this.buttonSave.Location = new System.Drawing.Point(224, 368);
            this.buttonSave.Name = "buttonSave";
            this.buttonSave.Size = new System.Drawing.Size(64, 20);
            this.buttonSave.TabIndex = 3;
            this.buttonSave.Text = "&Gem";
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = ((AnchorStyles.Bottom | AnchorStyles.Right));
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.ImeMode = ImeMode.NoControl;
            this.buttonCancel.Location = new System.Drawing.Point(296, 368);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(64, 20);
            this.buttonCancel.TabIndex = 4;
            this.buttonCancel.Text = "&Annuller";
            // 
            // groupBoxPeriod
            // 
            this.groupBoxPeriod.Anchor = ((AnchorStyles.Top | AnchorStyles.Bottom 
							   | AnchorStyles.Left) 
							   | AnchorStyles.Right);
            this.groupBoxPeriod.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBoxPeriod.Controls.Add(this.dateTimePickerEndTime);
            this.groupBoxPeriod.Controls.Add(this.label6);
            this.groupBoxPeriod.Controls.Add(this.comboBoxStatus);
            this.groupBoxPeriod.Controls.Add(this.label5);
            this.groupBoxPeriod.Controls.Add(this.label4);
            this.groupBoxPeriod.Controls.Add(this.comboBoxWeekType);
            this.groupBoxPeriod.Controls.Add(this.label3);
            this.groupBoxPeriod.Controls.Add(this.comboBoxDayOfWeek);
            this.groupBoxPeriod.Controls.Add(this.label2);
            this.groupBoxPeriod.Controls.Add(this.dateTimePickerStartTime);
            this.groupBoxPeriod.Controls.Add(this.labelTime);
            this.groupBoxPeriod.Controls.Add(this.dateTimePickerEndDate);
            this.groupBoxPeriod.Controls.Add(this.label1);
            this.groupBoxPeriod.Controls.Add(this.dateTimePickerStartDate);
            this.groupBoxPeriod.Controls.Add(this.labelDateFrom);
            this.groupBoxPeriod.Location = new System.Drawing.Point(0, 142);
            this.groupBoxPeriod.Name = "groupBoxPeriod";
            this.groupBoxPeriod.Size = new System.Drawing.Size(368, 216);
            this.groupBoxPeriod.TabIndex = 2;
            this.groupBoxPeriod.TabStop = false;
            this.groupBoxPeriod.Text = "&Periode";
            // 
            // label6
            // 
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.Font = new System.Drawing.Font("Verdana", 7F);
            this.label6.ForeColor = System.Drawing.Color.Black;
            this.label6.ImeMode = ImeMode.NoControl;
            this.label6.Location = new System.Drawing.Point(152, 75);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(24, 16);
            this.label6.TabIndex = 6;
            this.label6.Text = "til";
            // 
            // label5
            // 
            this.label5.BackColor = System.Drawing.Color.Transparent;
            this.label5.Font = new System.Drawing.Font("Verdana", 7F);
            this.label5.ForeColor = System.Drawing.Color.Black;
            this.label5.ImeMode = ImeMode.NoControl;
            this.label5.Location = new System.Drawing.Point(8, 186);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(72, 16);
            this.label5.TabIndex = 13;
            this.label5.Text = "Status";
            this.label5.TextAlign = ContentAlignment.TopRight;
            // 
            // label4
            // 
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Verdana", 7F);
            this.label4.ForeColor = System.Drawing.Color.Black;
            this.label4.ImeMode = ImeMode.NoControl;
            this.label4.Location = new System.Drawing.Point(216, 155);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(72, 16);
            this.label4.TabIndex = 12;
            this.label4.Text = "uger";
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 7F);
            this.label3.ForeColor = System.Drawing.Color.Black;
            this.label3.ImeMode = ImeMode.NoControl;
            this.label3.Location = new System.Drawing.Point(8, 155);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(72, 16);
            this.label3.TabIndex = 10;
            this.label3.Text = "Gældende for";
            this.label3.TextAlign = ContentAlignment.TopRight;
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 7F);
            this.label2.ForeColor = System.Drawing.Color.Black;
            this.label2.ImeMode = ImeMode.NoControl;
            this.label2.Location = new System.Drawing.Point(8, 115);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(72, 16);
            this.label2.TabIndex = 8;
            this.label2.Text = "Ugedag";
            this.label2.TextAlign = ContentAlignment.TopRight;
            // 
            // labelTime
            // 
            this.labelTime.BackColor = System.Drawing.Color.Transparent;
            this.labelTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelTime.ForeColor = System.Drawing.Color.Black;
            this.labelTime.ImeMode = ImeMode.NoControl;
            this.labelTime.Location = new System.Drawing.Point(8, 75);
            this.labelTime.Name = "labelTime";
            this.labelTime.Size = new System.Drawing.Size(72, 16);
            this.labelTime.TabIndex = 4;
            this.labelTime.Text = "Kl";
            this.labelTime.TextAlign = ContentAlignment.TopRight;
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ForeColor = System.Drawing.Color.Black;
            this.label1.ImeMode = ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(216, 35);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(24, 16);
            this.label1.TabIndex = 2;
            this.label1.Text = "til";
            // 
            // labelDateFrom
            // 
            this.labelDateFrom.BackColor = System.Drawing.Color.Transparent;
            this.labelDateFrom.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelDateFrom.ForeColor = System.Drawing.Color.Black;
            this.labelDateFrom.ImeMode = ImeMode.NoControl;
            this.labelDateFrom.Location = new System.Drawing.Point(8, 35);
            this.labelDateFrom.Name = "labelDateFrom";
            this.labelDateFrom.Size = new System.Drawing.Size(72, 16);
            this.labelDateFrom.TabIndex = 0;
            this.labelDateFrom.Text = "Dato fra";
            this.labelDateFrom.TextAlign = ContentAlignment.TopRight;
            // 
            // ctrlManageAvailability
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.groupBoxPeriod);
            this.Controls.Add(this.groupBoxResources);
            this.Controls.Add(this.labelTitle);
            this.Controls.Add(this.buttonCancel);
            this.Controls.Add(this.buttonSave);
            this.Name = "ctrlManageAvailability";
            this.Size = new System.Drawing.Size(368, 400);
            this.groupBoxResources.ResumeLayout(false);
            this.groupBoxPeriod.ResumeLayout(false);
            this.ResumeLayout(false);

        }
		#endregion
		public bool validateInput(bool silent)
		{
			return true;
		}

		internal void populateControl(Activity.DL.AvailabilityObject ava )
		{
			
			this.comboBoxSpecialist.SelectedValue = ava.DentistId.ToString();
			this.comboBoxDistrict.SelectedValue = ava.ChairId.ToString();
			
			this.dateTimePickerStartTime.Value = ava.StartTime;
			this.dateTimePickerEndTime.Value = ava.EndTime;

			this.dateTimePickerStartDate.Value = ava.ValidFrom;
			this.dateTimePickerEndDate.Value = ava.ValidTo;

			this.comboBoxDayOfWeek.SelectedIndex = ava.DayOfWeek;
			this.comboBoxStatus.SelectedIndex = ava.AllocationType - 1 ;
			this.comboBoxWeekType.SelectedIndex = ava.Period - 1;
		}

		internal void populateObject(Activity.DL.AvailabilityObject ava ) 
		{
			ava.DentistId = int.Parse(this.comboBoxSpecialist.SelectedValue.ToString());
			ava.ChairId = int.Parse(this.comboBoxDistrict.SelectedValue.ToString());

			ava.StartTime = new DateTime(1970,1,1,this.dateTimePickerStartTime.Value.Hour, this.dateTimePickerStartTime.Value.Minute, 0);
			ava.EndTime = new DateTime(1970,1,1,this.dateTimePickerEndTime.Value.Hour,this.dateTimePickerEndTime.Value.Minute,0);

			ava.ValidFrom = new DateTime(this.dateTimePickerStartDate.Value.Year,
				this.dateTimePickerStartDate.Value.Month,
				this.dateTimePickerStartDate.Value.Day,
				0,0,0);

			ava.ValidTo = new DateTime(this.dateTimePickerEndDate.Value.Year,
				this.dateTimePickerEndDate.Value.Month,
				this.dateTimePickerEndDate.Value.Day,
				23,59,59 );

			ava.DayOfWeek = comboBoxDayOfWeek.SelectedIndex;
			ava.AllocationType = this.comboBoxStatus.SelectedIndex + 1; 
			ava.Period =  this.comboBoxWeekType.SelectedIndex+1;
		}
	}
}
