/*
 * A WinForms user control that shows activities in a list, with a left panel of filters: a from/to
 * date range and four combo boxes. It loads and filters no data itself. Each filter change raises
 * RequestRefresh so the host can refill the list through CLV, and list activation, Create, Remove
 * and Alt+Enter raise their own events. The lock button toggles useSpan, which decides whether the
 * end date moves freely or is pinned to the from date.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.ObdeRa.Controls;
using Button = PrireRel.ObdeRa.Controls.Button;
using ComboBox = PrireRel.ObdeRa.Controls.ComboBox;
using Label = PrireRel.ObdeRa.Controls.Label;
using ListView = PrireRel.ObdeRa.Controls.ListView;
using DateTimePicker = PrireRel.ObdeRa.Controls.DateTimePicker;

namespace PrireRel.ObdeRa.Activity.UI.ViewActivities
{
	public class ctrlViewActivities : UserControl
	{
		/// <summary>
		/// When true, the end date is set independently. When false, buttonLock has pinned it to
		/// the from date and disabled its picker.
		/// </summary>
		private bool useSpan = true;

		private ListView cleverListView1;
		internal Button buttonDateInfo;
		internal DateTimePicker dateTimePickerFromDate;
		internal ComboBox comboBoxHealthCarePerson;
		internal Label label1;
		internal Label labelActivityStatus;
		internal ComboBox comboBoxActivityStatus;
		internal Label labelLocalArea;
		internal System.Windows.Forms.Panel panelNavigation;
		internal ComboBox comboBoxLocalArea;
		private System.ComponentModel.Container components = null;
		internal DateTimePicker dateTimePickerEndDate;
		internal Button buttonLock;
		private ColumnHeader columnHeaderDate;
		private ColumnHeader columnHeaderStartTime;
		private ColumnHeader columnHeaderEndTime;
		private ColumnHeader columnHeaderType;
		private ColumnHeader columnHeaderStatus;
		private ColumnHeader columnHeaderID;
		private ColumnHeader columnHeaderName;
		private ColumnHeader columnHeaderAddress;
		private ColumnHeader columnHeaderPhone;
		private ColumnHeader columnHeaderHealthCarePerson;
		private ColumnHeader columnHeaderNotes;
		private ColumnHeader columnHeaderModified;
		private ColumnHeader columnHeaderLocalArea;
		private ColumnHeader columnHeaderDistrict;
		internal Button buttonCreate;
		internal Button buttonRemove;
		internal Button buttonPrint;
        private ContextMenu contextMenu1;
        private ColumnHeader columnHeaderChildFamilyCategory;
        internal ComboBox comboBoxActivityType;
        internal Label label2;
        internal int panelDateSelectionOriginalHeight = 0;

		/// <summary>
		/// Raised for the host to handle. Their EventArgs are always null.
		/// </summary>
		internal event EventHandler Create;
		internal event EventHandler Edit;
		internal event EventHandler Remove;
		internal event EventHandler RequestRefresh;

		public ctrlViewActivities()
		{
			InitializeComponent();
			// The handlers are detached so that setting the default window raises no refresh
			// before a host has subscribed.
			this.dateTimePickerEndDate.ValueChanged -= dateTimePickerEndDate_ValueChanged;
			this.dateTimePickerFromDate.ValueChanged -= dateTimePickerFromDate_ValueChanged;
			// This builds a two-week window around the picker's initial value. A start of the 10th
			// gives an end of the 17th and a from date of the 3rd. The end is set before the from
			// date moves.
			this.dateTimePickerEndDate.Value = this.dateTimePickerFromDate.Value;
			this.dateTimePickerEndDate.Value = this.dateTimePickerEndDate.Value.AddDays(7);
			this.dateTimePickerFromDate.Value = this.dateTimePickerFromDate.Value.AddDays(-7);
			this.dateTimePickerEndDate.ValueChanged += dateTimePickerEndDate_ValueChanged;
			this.dateTimePickerFromDate.ValueChanged += dateTimePickerFromDate_ValueChanged;
			// This is called by hand because the from-date handler, which normally updates the
			// label, was detached.
			this.recalcDateInfo();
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

		/// <summary>
		/// Gives the host access to the list so it can fill it and read the selection. The button
		/// handlers also use it to check the selection count.
		/// </summary>
		public PrireRel.ObdeRa.Controls.ListView CLV
		{
			get
			{
				return cleverListView1;
			}
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlViewActivities));
            this.panelNavigation = new System.Windows.Forms.Panel();
            this.cleverListView1 = new PrireRel.ObdeRa.Controls.ListView();
            this.columnHeaderDate = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderStartTime = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderEndTime = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderType = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderStatus = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderID = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderName = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderAddress = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderPhone = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderHealthCarePerson = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderModified = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderLocalArea = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDistrict = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderChildFamilyCategory = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderNotes = new System.Windows.Forms.ColumnHeader();
            this.contextMenu1 = new System.Windows.Forms.ContextMenu();
            this.comboBoxActivityStatus = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxActivityType = new PrireRel.ObdeRa.Controls.ComboBox();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.buttonPrint = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCreate = new PrireRel.ObdeRa.Controls.Button();
            this.buttonRemove = new PrireRel.ObdeRa.Controls.Button();
            this.comboBoxHealthCarePerson = new PrireRel.ObdeRa.Controls.ComboBox();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.dateTimePickerEndDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.comboBoxLocalArea = new PrireRel.ObdeRa.Controls.ComboBox();
            this.labelLocalArea = new PrireRel.ObdeRa.Controls.Label();
            this.labelActivityStatus = new PrireRel.ObdeRa.Controls.Label();
            this.dateTimePickerFromDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.buttonDateInfo = new PrireRel.ObdeRa.Controls.Button();
            this.buttonLock = new PrireRel.ObdeRa.Controls.Button();
            this.panelNavigation.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelNavigation
            // 
            this.panelNavigation.BackColor = System.Drawing.Color.White;
            this.panelNavigation.Controls.Add(this.comboBoxActivityStatus);
            this.panelNavigation.Controls.Add(this.comboBoxActivityType);
            this.panelNavigation.Controls.Add(this.label2);
            this.panelNavigation.Controls.Add(this.buttonPrint);
            this.panelNavigation.Controls.Add(this.buttonCreate);
            this.panelNavigation.Controls.Add(this.buttonRemove);
            this.panelNavigation.Controls.Add(this.comboBoxHealthCarePerson);
            this.panelNavigation.Controls.Add(this.label1);
            this.panelNavigation.Controls.Add(this.dateTimePickerEndDate);
            this.panelNavigation.Controls.Add(this.comboBoxLocalArea);
            this.panelNavigation.Controls.Add(this.labelLocalArea);
            this.panelNavigation.Controls.Add(this.labelActivityStatus);
            this.panelNavigation.Controls.Add(this.dateTimePickerFromDate);
            this.panelNavigation.Controls.Add(this.buttonDateInfo);
            this.panelNavigation.Controls.Add(this.buttonLock);
            this.panelNavigation.Dock = System.Windows.Forms.DockStyle.Left;
            this.panelNavigation.Location = new System.Drawing.Point(0, 0);
            this.panelNavigation.Name = "panelNavigation";
            this.panelNavigation.Size = new System.Drawing.Size(152, 328);
            this.panelNavigation.TabIndex = 0;
            // 
            // cleverListView1
            // 
            this.cleverListView1.AllowColumnReorder = true;
            this.cleverListView1.AllowColumnSort = true;
            this.cleverListView1.AllowColumnToggling = false;
            this.cleverListView1.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.cleverListView1.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.cleverListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.cleverListView1.CheckChangeOnDoubleClick = true;
            this.cleverListView1.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("cleverListView1.CheckedDataObjects")));
            this.cleverListView1.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderDate,
            this.columnHeaderStartTime,
            this.columnHeaderEndTime,
            this.columnHeaderType,
            this.columnHeaderStatus,
            this.columnHeaderID,
            this.columnHeaderName,
            this.columnHeaderAddress,
            this.columnHeaderPhone,
            this.columnHeaderHealthCarePerson,
            this.columnHeaderModified,
            this.columnHeaderLocalArea,
            this.columnHeaderDistrict,
            this.columnHeaderChildFamilyCategory,
            this.columnHeaderNotes});
            this.cleverListView1.ConfigName = "activity_list";
            this.cleverListView1.ContextMenu = this.contextMenu1;
            this.cleverListView1.DataList = null;
            this.cleverListView1.DefaultSortedColumnIndex = 0;
            this.cleverListView1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.cleverListView1.EnableSearch = false;
            this.cleverListView1.FitToPage = false;
            this.cleverListView1.Font = new System.Drawing.Font("Verdana", 7F);
            this.cleverListView1.ForeColor = System.Drawing.Color.Black;
            this.cleverListView1.FullRowSelect = true;
            this.cleverListView1.GridLines = true;
            this.cleverListView1.HideSelection = false;
            this.cleverListView1.ListViewFormat = null;
            this.cleverListView1.Location = new System.Drawing.Point(152, 0);
            this.cleverListView1.Name = "cleverListView1";
            this.cleverListView1.SelectedDataObject = null;
            this.cleverListView1.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("cleverListView1.SelectedDataObjects")));
            this.cleverListView1.Size = new System.Drawing.Size(946, 328);
            this.cleverListView1.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.cleverListView1.StatusMessageHandler = null;
            this.cleverListView1.TabIndex = 1;
            this.cleverListView1.Title = "";
            this.cleverListView1.UseColoredList = true;
            this.cleverListView1.UseCompatibleStateImageBehavior = false;
            this.cleverListView1.View = System.Windows.Forms.View.Details;
            this.cleverListView1.StatusMessageOutput += new PrireRel.Controls.ListView.StatusMessageOutputEventHandler(this.cleverListView1_StatusMessageOutput);
            this.cleverListView1.ItemActivate += new System.EventHandler(this.cleverListView1_ItemActivate);
            this.cleverListView1.SelectedIndexChanged += new System.EventHandler(this.cleverListView1_SelectedIndexChanged);
            // 
            // columnHeaderDate
            // 
            this.columnHeaderDate.Text = "Dato";
            // 
            // columnHeaderStartTime
            // 
            this.columnHeaderStartTime.Text = "Start";
            // 
            // columnHeaderEndTime
            // 
            this.columnHeaderEndTime.Text = "Slut";
            // 
            // columnHeaderType
            // 
            this.columnHeaderType.Text = "Type";
            // 
            // columnHeaderStatus
            // 
            this.columnHeaderStatus.Text = "Status";
            // 
            // columnHeaderID
            // 
            this.columnHeaderID.Text = "CPR-nr./ID";
            // 
            // columnHeaderName
            // 
            this.columnHeaderName.Text = "Navn";
            // 
            // columnHeaderAddress
            // 
            this.columnHeaderAddress.Text = "Adresse";
            // 
            // columnHeaderPhone
            // 
            this.columnHeaderPhone.Text = "Tlf.";
            // 
            // columnHeaderHealthCarePerson
            // 
            this.columnHeaderHealthCarePerson.Text = "Fagperson";
            this.columnHeaderHealthCarePerson.Width = 80;
            // 
            // columnHeaderModified
            // 
            this.columnHeaderModified.Text = "Ændret";
            this.columnHeaderModified.Width = 160;
            // 
            // columnHeaderLocalArea
            // 
            this.columnHeaderLocalArea.Text = "Lokalområde";
            this.columnHeaderLocalArea.Width = 80;
            // 
            // columnHeaderDistrict
            // 
            this.columnHeaderDistrict.Text = "Distrikt";
            // 
            // columnHeaderChildFamilyCategory
            // 
            this.columnHeaderChildFamilyCategory.Text = "Kategori";
            // 
            // columnHeaderNotes
            // 
            this.columnHeaderNotes.Text = "Notat";
            // 
            // comboBoxActivityStatus
            // 
            this.comboBoxActivityStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxActivityStatus.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxActivityStatus.ItemHeight = 12;
            this.comboBoxActivityStatus.Location = new System.Drawing.Point(8, 268);
            this.comboBoxActivityStatus.MaxDropDownItems = 25;
            this.comboBoxActivityStatus.Name = "comboBoxActivityStatus";
            this.comboBoxActivityStatus.Size = new System.Drawing.Size(136, 19);
            this.comboBoxActivityStatus.TabIndex = 10;
            this.comboBoxActivityStatus.SelectedIndexChanged += new System.EventHandler(this.comboBoxActivityStatus_SelectedIndexChanged);
            // 
            // comboBoxActivityType
            // 
            this.comboBoxActivityType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxActivityType.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxActivityType.ItemHeight = 12;
            this.comboBoxActivityType.Location = new System.Drawing.Point(8, 226);
            this.comboBoxActivityType.MaxDropDownItems = 25;
            this.comboBoxActivityType.Name = "comboBoxActivityType";
            this.comboBoxActivityType.Size = new System.Drawing.Size(136, 19);
            this.comboBoxActivityType.TabIndex = 9;
            this.comboBoxActivityType.SelectedIndexChanged += new System.EventHandler(this.comboBoxActivityType_SelectedIndexChanged);
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label2.Location = new System.Drawing.Point(8, 251);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(128, 16);
            this.label2.TabIndex = 13;
            this.label2.Text = "Status";
            // 
            // buttonPrint
            // 
            this.buttonPrint.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonPrint.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonPrint.Location = new System.Drawing.Point(8, 303);
            this.buttonPrint.Name = "buttonPrint";
            this.buttonPrint.Size = new System.Drawing.Size(64, 20);
            this.buttonPrint.TabIndex = 20;
            this.buttonPrint.Text = "&Udskriv";
            this.buttonPrint.UseVisualStyleBackColor = false;
            this.buttonPrint.Click += new System.EventHandler(this.buttonPrint_Click);
            // 
            // buttonCreate
            // 
            this.buttonCreate.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCreate.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCreate.Location = new System.Drawing.Point(8, 96);
            this.buttonCreate.Name = "buttonCreate";
            this.buttonCreate.Size = new System.Drawing.Size(64, 20);
            this.buttonCreate.TabIndex = 4;
            this.buttonCreate.Text = "&Opret";
            this.buttonCreate.UseVisualStyleBackColor = false;
            this.buttonCreate.Click += new System.EventHandler(this.buttonCreate_Click);
            // 
            // buttonRemove
            // 
            this.buttonRemove.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonRemove.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonRemove.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonRemove.Location = new System.Drawing.Point(80, 96);
            this.buttonRemove.Name = "buttonRemove";
            this.buttonRemove.Size = new System.Drawing.Size(64, 20);
            this.buttonRemove.TabIndex = 5;
            this.buttonRemove.Text = "&Slet";
            this.buttonRemove.UseVisualStyleBackColor = false;
            this.buttonRemove.Click += new System.EventHandler(this.buttonRemove_Click);
            // 
            // comboBoxHealthCarePerson
            // 
            this.comboBoxHealthCarePerson.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxHealthCarePerson.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxHealthCarePerson.ItemHeight = 12;
            this.comboBoxHealthCarePerson.Location = new System.Drawing.Point(8, 142);
            this.comboBoxHealthCarePerson.MaxDropDownItems = 25;
            this.comboBoxHealthCarePerson.Name = "comboBoxHealthCarePerson";
            this.comboBoxHealthCarePerson.Size = new System.Drawing.Size(136, 19);
            this.comboBoxHealthCarePerson.TabIndex = 7;
            this.comboBoxHealthCarePerson.SelectedIndexChanged += new System.EventHandler(this.comboBoxHealthCarePerson_SelectedIndexChanged);
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(8, 125);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(128, 16);
            this.label1.TabIndex = 6;
            this.label1.Text = "Fagperson";
            // 
            // dateTimePickerEndDate
            // 
            this.dateTimePickerEndDate.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.dateTimePickerEndDate.CalendarMonthBackground = System.Drawing.Color.White;
            this.dateTimePickerEndDate.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.dateTimePickerEndDate.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePickerEndDate.Location = new System.Drawing.Point(8, 64);
            this.dateTimePickerEndDate.Name = "dateTimePickerEndDate";
            this.dateTimePickerEndDate.Size = new System.Drawing.Size(120, 20);
            this.dateTimePickerEndDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
            this.dateTimePickerEndDate.TabIndex = 2;
            this.dateTimePickerEndDate.ValueChanged += new System.EventHandler(this.dateTimePickerEndDate_ValueChanged);
            // 
            // comboBoxLocalArea
            // 
            this.comboBoxLocalArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxLocalArea.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxLocalArea.ItemHeight = 12;
            this.comboBoxLocalArea.Location = new System.Drawing.Point(8, 184);
            this.comboBoxLocalArea.MaxDropDownItems = 25;
            this.comboBoxLocalArea.Name = "comboBoxLocalArea";
            this.comboBoxLocalArea.Size = new System.Drawing.Size(136, 19);
            this.comboBoxLocalArea.TabIndex = 8;
            this.comboBoxLocalArea.SelectedIndexChanged += new System.EventHandler(this.comboBoxLocalArea_SelectedIndexChanged);
            // 
            // labelLocalArea
            // 
            this.labelLocalArea.BackColor = System.Drawing.Color.Transparent;
            this.labelLocalArea.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelLocalArea.Location = new System.Drawing.Point(8, 209);
            this.labelLocalArea.Name = "labelLocalArea";
            this.labelLocalArea.Size = new System.Drawing.Size(128, 16);
            this.labelLocalArea.TabIndex = 10;
            this.labelLocalArea.Text = "Type";
            // 
            // labelActivityStatus
            // 
            this.labelActivityStatus.BackColor = System.Drawing.Color.Transparent;
            this.labelActivityStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelActivityStatus.Location = new System.Drawing.Point(8, 167);
            this.labelActivityStatus.Name = "labelActivityStatus";
            this.labelActivityStatus.Size = new System.Drawing.Size(128, 16);
            this.labelActivityStatus.TabIndex = 8;
            this.labelActivityStatus.Text = "Lokalområde";
            // 
            // dateTimePickerFromDate
            // 
            this.dateTimePickerFromDate.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.dateTimePickerFromDate.CalendarMonthBackground = System.Drawing.Color.White;
            this.dateTimePickerFromDate.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.dateTimePickerFromDate.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePickerFromDate.Location = new System.Drawing.Point(8, 40);
            this.dateTimePickerFromDate.Name = "dateTimePickerFromDate";
            this.dateTimePickerFromDate.Size = new System.Drawing.Size(136, 20);
            this.dateTimePickerFromDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
            this.dateTimePickerFromDate.TabIndex = 1;
            this.dateTimePickerFromDate.ValueChanged += new System.EventHandler(this.dateTimePickerFromDate_ValueChanged);
            // 
            // buttonDateInfo
            // 
            this.buttonDateInfo.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonDateInfo.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonDateInfo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonDateInfo.Location = new System.Drawing.Point(8, 8);
            this.buttonDateInfo.Name = "buttonDateInfo";
            this.buttonDateInfo.Size = new System.Drawing.Size(136, 20);
            this.buttonDateInfo.TabIndex = 0;
            this.buttonDateInfo.UseVisualStyleBackColor = false;
            // 
            // buttonLock
            // 
            this.buttonLock.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonLock.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonLock.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonLock.Location = new System.Drawing.Point(128, 64);
            this.buttonLock.Name = "buttonLock";
            this.buttonLock.Size = new System.Drawing.Size(20, 20);
            this.buttonLock.TabIndex = 3;
            this.buttonLock.Text = "L";
            this.buttonLock.UseVisualStyleBackColor = false;
            this.buttonLock.Click += new System.EventHandler(this.buttonLock_Click);
            // 
            // ctrlViewActivities
            // 
            this.Controls.Add(this.cleverListView1);
            this.Controls.Add(this.panelNavigation);
            this.Name = "ctrlViewActivities";
            this.Size = new System.Drawing.Size(1098, 328);
            this.panelNavigation.ResumeLayout(false);
            this.ResumeLayout(false);
        }
		#endregion

		private void cleverListView1_StatusMessageOutput(string s)
		{
            PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info(s, false);
		}

		/// <summary>
		/// Sets the info button's text from the from date. The Danish weekday name gets a capital
		/// first letter, and the week number is appended, for example "Mandag (Uge 5)". Weeks start
		/// on Monday, and week 1 is the first week with at least four days in the new year.
		/// </summary>
		private void recalcDateInfo()
		{
			CultureInfo myDanishCI = new CultureInfo("da-DK");
			System.Globalization.Calendar myDanishCalendarWrite = myDanishCI.Calendar;
			DateTime dt = this.dateTimePickerFromDate.Value;
			string templateDayFormat = dt.ToString("dddd", myDanishCI);
			templateDayFormat = templateDayFormat.Substring(0, 1).ToUpper() + templateDayFormat.Substring(1);
			string s = "Uge " + myDanishCalendarWrite.GetWeekOfYear(this.dateTimePickerFromDate.Value, System.Globalization.CalendarWeekRule.FirstFourDayWeek, System.DayOfWeek.Monday).ToString();
			this.buttonDateInfo.Text = templateDayFormat + " (" + s + ")";
		}

		private void dateTimePickerFromDate_ValueChanged(object sender, EventArgs e)
		{
			if (!this.useSpan)
			{
				// While locked, the end date follows the from date. Its handler is detached so
				// that this change fires only the single refresh below.
				this.dateTimePickerEndDate.ValueChanged -= dateTimePickerEndDate_ValueChanged;
				this.dateTimePickerEndDate.Value = this.dateTimePickerFromDate.Value;
				this.dateTimePickerEndDate.ValueChanged += dateTimePickerEndDate_ValueChanged;
			}
			this.recalcDateInfo();
			this.RequestRefresh.Invoke(this, null);
		}

		private void comboBoxActivityStatus_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			if (this.RequestRefresh != null)
			{
				this.RequestRefresh(this, null);
			}			
		}

		/// <summary>
		/// Keeps Remove enabled only while at least one list item is selected.
		/// </summary>
		private void updateButtons()
		{
			if (this.CLV.SelectedItems.Count == 0) 
			{
				this.buttonRemove.Enabled = false;
			} 
			else 
			{
				this.buttonRemove.Enabled = true;
			}
		}

		private void cleverListView1_SelectedIndexChanged(object sender, EventArgs e)
		{
			updateButtons();
		}

		/// <summary>
		/// Item activation asks the host to edit. The host reads which item from CLV.
		/// </summary>
		private void cleverListView1_ItemActivate(object sender, EventArgs e)
		{
			if (this.Edit != null)
			{
				this.Edit(this, null);
			}
		}

		private void comboBoxHealthCarePerson_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			if (this.RequestRefresh != null)
			{
				this.RequestRefresh(this, null);
			}
		}

		private void comboBoxLocalArea_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			if (this.RequestRefresh != null)
			{
				this.RequestRefresh(this, null);
			}			
		}

		/// <summary>
		/// Assigning the end date here goes through its ValueChanged handler, so toggling also
		/// raises RequestRefresh. Unlocking restores a 7-day span, so a from date of the 3rd gives
		/// an end of the 10th.
		/// </summary>
		private void buttonLock_Click(object sender, EventArgs e)
		{
			if (this.useSpan) 
			{
				this.useSpan = false;
				this.dateTimePickerEndDate.Value = this.dateTimePickerFromDate.Value;
				this.dateTimePickerEndDate.Enabled = false;
			} 
			else 
			{
				this.useSpan = true;
				this.dateTimePickerEndDate.Value = this.dateTimePickerFromDate.Value.AddDays(7);
				this.dateTimePickerEndDate.Enabled = true;
			}
		}

		private void dateTimePickerEndDate_ValueChanged(object sender, System.EventArgs e)
		{
			if (this.RequestRefresh != null)
			{
				this.RequestRefresh(this, null);
			}			
		}

		private void buttonCreate_Click(object sender, System.EventArgs e)
		{
			if (this.Create != null)
			{
				this.Create(this, null);
			}
		}

		private void buttonPrint_Click(object sender, System.EventArgs e)
		{
			this.cleverListView1.Print("", "Aktivitetsoversigt", true, true);
		}

		private void buttonRemove_Click(object sender, EventArgs e)
		{
			// This repeats the selection check, so Remove is raised only when something is
			// selected.
			if (this.CLV.SelectedItems.Count > 0)
			{
				this.Remove(this, null);
			}
		}

		private void comboBoxActivityType_SelectedIndexChanged(object sender, EventArgs e)
		{
			if (this.RequestRefresh != null)
			{
				this.RequestRefresh(this, null);
			}		
		}

        internal event EventHandler OpenActivity;
        
        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            // LButton, MButton and Back combine to Keys.Enter, so this catches Alt+Enter.
            // Returning true marks the key as handled and stops further processing.
            if (keyData == (Keys.LButton | Keys.MButton | Keys.Back | Keys.Alt))
            {
                OnOpenActivity(new EventArgs());
                return true;
            }
            return base.ProcessCmdKey(ref msg, keyData);
        }

        /// <summary>
        /// Virtual so a subclass can intercept. The null-conditional call does nothing when there
        /// are no subscribers.
        /// </summary>
        protected virtual void OnOpenActivity(EventArgs e)
        {
            OpenActivity?.Invoke(this, e);
        }
    }
}
