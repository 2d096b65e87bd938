/*
 * Builds a booking search screen. A criteria group holds start and end date pickers with step
 * buttons, a clinic selector, a dentist list, a checked status list, an append box and two status
 * shortcut lists. A results group holds a list view below it. The class only creates and places
 * these controls. Its fields are internal so that other code in the same assembly can fill them
 * and handle their events.
 */
#region

using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

#endregion

namespace PrireRel.CybeTor.Booking.UI
{
	public class FindBookingsControl : System.Windows.Forms.UserControl
    {
		/// <summary>
		/// Owns the components that are created with this container, which here is only toolTip1.
		/// Dispose releases these components.
		/// </summary>
		private System.ComponentModel.IContainer components;

		/// <summary>
		/// Right-aligned counters at the top right of the criteria group. They start as "Total : 0"
		/// and "Valgt : 0" and must be updated by whatever code fills the result list.
		/// </summary>
		internal PrireRel.Controls.Label LabelTotalNumber;
		internal PrireRel.Controls.Label LabelNumSelected;

		internal PrireRel.Controls.DateTimePicker DateTimePickerToDate;
		/// <summary>
		/// Lists for the F7 and F8 shortcuts, with TabStop off so tabbing skips them. No items are
		/// added here, so they stay empty until other code fills them.
		/// </summary>
		internal PrireRel.Controls.ComboBox ComboBoxStatusShortcutF7;
		internal PrireRel.Controls.DateTimePicker DateTimePickerFromDate;
		internal PrireRel.Controls.ComboBox ComboBoxStatusShortcutF8;
		internal PrireRel.Controls.GroupBox GroupSearchParam;
		internal PrireRel.Controls.GroupBox groupBoxResults;
		internal PrireRel.Controls.Label label15;
		internal PrireRel.Controls.Label label14;
		internal PrireRel.Controls.Label label13;
		internal PrireRel.CybeTor.Controls.ClinicSelector controlClinicSelector2;
		internal PrireRel.Controls.Label label29;
		internal PrireRel.Controls.ComboBox comboBoxDentist;
		internal PrireRel.Controls.CheckedListBox checkedListBoxStatus;
		internal PrireRel.Controls.Label label16;
		internal PrireRel.Controls.CheckBox checkBoxAppend;

		/// <summary>
		/// Fills the results group and shows fifteen columns. The first column is the start time,
		/// and DefaultSortedColumnIndex 0 sorts by it in ascending order.
		/// </summary>
		internal PrireRel.Controls.ListView listViewResult;

		private System.Windows.Forms.ColumnHeader columnHeaderCpr;
		private System.Windows.Forms.ColumnHeader columnHeaderDuration;
		private System.Windows.Forms.ColumnHeader columnHeaderBookingType;
		private System.Windows.Forms.ColumnHeader columnHeaderStartTime;
		internal System.Windows.Forms.ToolTip toolTip1;
		private System.Windows.Forms.ColumnHeader columnHeaderPatientName;
		private System.Windows.Forms.ColumnHeader columnHeaderStatus;
		private System.Windows.Forms.ColumnHeader columnHeaderText;
		private System.Windows.Forms.ColumnHeader columnHeaderSchool;
		private System.Windows.Forms.ColumnHeader columnHeaderClass;
		private System.Windows.Forms.ColumnHeader columnHeaderPatientStatus;
		private System.Windows.Forms.ColumnHeader columnHeaderModified;
		private System.Windows.Forms.ColumnHeader columnHeaderDentist;
		private System.Windows.Forms.ColumnHeader columnHeaderClinic;
		private System.Windows.Forms.ColumnHeader columnHeaderMessageDispatched;
		private System.Windows.Forms.ColumnHeader columnHeaderMessageInQueue;
		internal System.Windows.Forms.ContextMenu contextMenuStatus;
		private System.Windows.Forms.MenuItem menuItem4;
		internal System.Windows.Forms.ContextMenu contextMenuResult;
		internal System.Windows.Forms.MenuItem menuItemNotBehov;
		internal System.Windows.Forms.MenuItem menuItemAll;
		internal System.Windows.Forms.MenuItem menuItemNone;
		internal System.Windows.Forms.MenuItem menuItemBehov;
		internal PrireRel.Controls.Button buttonSearch;
		internal PrireRel.Controls.Label label2;
		internal PrireRel.Controls.Label label1;
		internal System.Windows.Forms.MenuItem menuItemRemoveFromList;

		internal PrireRel.Controls.Button buttonStartDateReverse;
		internal PrireRel.Controls.Button buttonStartDateReverseFast;
		internal PrireRel.Controls.Button buttonStartDateNow;
		internal PrireRel.Controls.Button buttonStartDateForwardFast;
		internal PrireRel.Controls.Button buttonStartDateForward;
		internal PrireRel.Controls.Button buttonToDateNow;
		internal PrireRel.Controls.Button buttonToDateForwardFast;
		internal PrireRel.Controls.Button buttonToDateForward;
		internal PrireRel.Controls.Button buttonToDateReverse;
		internal PrireRel.Controls.Button buttonToDateReverseFast;
		internal System.Windows.Forms.ContextMenu contextMenuMain;
		internal System.Windows.Forms.MenuItem menuItemReset;

		/// <summary>
		/// Every control field stays null until InitializeComponent has run, so no field may be
		/// touched before this call.
		/// </summary>
		public FindBookingsControl()
		{
			InitializeComponent();
		}

		protected override void Dispose( bool disposing )
		{
			// Disposes the container only for an explicit dispose with components set. A finalizer
			// call skips this step and leaves it to base.Dispose.
			if( disposing && components != null )
			{
				components.Dispose();
			}
			// Runs in every case, so the base class still releases the window and disposes the
			// child controls added to Controls.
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
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FindBookingsControl));
			this.LabelTotalNumber = new PrireRel.Controls.Label();
			this.LabelNumSelected = new PrireRel.Controls.Label();
			this.ComboBoxStatusShortcutF7 = new PrireRel.Controls.ComboBox();
			this.ComboBoxStatusShortcutF8 = new PrireRel.Controls.ComboBox();
			this.DateTimePickerToDate = new PrireRel.Controls.DateTimePicker();
			this.DateTimePickerFromDate = new PrireRel.Controls.DateTimePicker();
			this.GroupSearchParam = new PrireRel.Controls.GroupBox();
			this.buttonToDateNow = new PrireRel.Controls.Button();
			this.buttonToDateForwardFast = new PrireRel.Controls.Button();
			this.buttonToDateForward = new PrireRel.Controls.Button();
			this.buttonToDateReverse = new PrireRel.Controls.Button();
			this.buttonToDateReverseFast = new PrireRel.Controls.Button();
			this.buttonStartDateNow = new PrireRel.Controls.Button();
			this.buttonStartDateForwardFast = new PrireRel.Controls.Button();
			this.buttonStartDateForward = new PrireRel.Controls.Button();
			this.buttonStartDateReverse = new PrireRel.Controls.Button();
			this.buttonStartDateReverseFast = new PrireRel.Controls.Button();
			this.label2 = new PrireRel.Controls.Label();
			this.label1 = new PrireRel.Controls.Label();
			this.checkedListBoxStatus = new PrireRel.Controls.CheckedListBox();
			this.contextMenuStatus = new System.Windows.Forms.ContextMenu();
			this.menuItemAll = new System.Windows.Forms.MenuItem();
			this.menuItemNone = new System.Windows.Forms.MenuItem();
			this.menuItem4 = new System.Windows.Forms.MenuItem();
			this.menuItemBehov = new System.Windows.Forms.MenuItem();
			this.menuItemNotBehov = new System.Windows.Forms.MenuItem();
			this.buttonSearch = new PrireRel.Controls.Button();
			this.checkBoxAppend = new PrireRel.Controls.CheckBox();
			this.label16 = new PrireRel.Controls.Label();
			this.comboBoxDentist = new PrireRel.Controls.ComboBox();
			this.label15 = new PrireRel.Controls.Label();
			this.label14 = new PrireRel.Controls.Label();
			this.label13 = new PrireRel.Controls.Label();
			this.controlClinicSelector2 = new PrireRel.CybeTor.Controls.ClinicSelector();
			this.label29 = new PrireRel.Controls.Label();
			this.groupBoxResults = new PrireRel.Controls.GroupBox();
			this.listViewResult = new PrireRel.Controls.ListView();
			this.columnHeaderStartTime = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderDuration = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderBookingType = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderCpr = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderPatientName = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderStatus = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderText = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderSchool = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderClass = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderPatientStatus = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderModified = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderDentist = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderClinic = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderMessageDispatched = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderMessageInQueue = new System.Windows.Forms.ColumnHeader();
			this.contextMenuResult = new System.Windows.Forms.ContextMenu();
			this.menuItemRemoveFromList = new System.Windows.Forms.MenuItem();
			this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
			this.contextMenuMain = new System.Windows.Forms.ContextMenu();
			this.menuItemReset = new System.Windows.Forms.MenuItem();
			this.GroupSearchParam.SuspendLayout();
			this.groupBoxResults.SuspendLayout();
			this.SuspendLayout();
			// 
			// LabelTotalNumber
			// 
			this.LabelTotalNumber.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.LabelTotalNumber.BackColor = System.Drawing.Color.Transparent;
			this.LabelTotalNumber.Font = new System.Drawing.Font("Verdana", 8F);
			this.LabelTotalNumber.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.LabelTotalNumber.Location = new System.Drawing.Point(872, 177);
			this.LabelTotalNumber.Name = "LabelTotalNumber";
			this.LabelTotalNumber.Size = new System.Drawing.Size(115, 16);
			this.LabelTotalNumber.TabIndex = 16;
			this.LabelTotalNumber.Text = "Total : 0";
			this.LabelTotalNumber.TextAlign = System.Drawing.ContentAlignment.TopRight;
			// 
			// LabelNumSelected
			// 
			this.LabelNumSelected.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.LabelNumSelected.BackColor = System.Drawing.Color.Transparent;
			this.LabelNumSelected.Font = new System.Drawing.Font("Verdana", 8F);
			this.LabelNumSelected.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.LabelNumSelected.Location = new System.Drawing.Point(872, 159);
			this.LabelNumSelected.Name = "LabelNumSelected";
			this.LabelNumSelected.Size = new System.Drawing.Size(115, 16);
			this.LabelNumSelected.TabIndex = 15;
			this.LabelNumSelected.Text = "Valgt : 0";
			this.LabelNumSelected.TextAlign = System.Drawing.ContentAlignment.TopRight;
			// 
			// ComboBoxStatusShortcutF7
			// 
			this.ComboBoxStatusShortcutF7.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.ComboBoxStatusShortcutF7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.ComboBoxStatusShortcutF7.Font = new System.Drawing.Font("Verdana", 8F);
			this.ComboBoxStatusShortcutF7.Location = new System.Drawing.Point(864, 33);
			this.ComboBoxStatusShortcutF7.Name = "ComboBoxStatusShortcutF7";
			this.ComboBoxStatusShortcutF7.Size = new System.Drawing.Size(120, 21);
			this.ComboBoxStatusShortcutF7.TabIndex = 110;
			this.ComboBoxStatusShortcutF7.TabStop = false;
			// 
			// ComboBoxStatusShortcutF8
			// 
			this.ComboBoxStatusShortcutF8.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.ComboBoxStatusShortcutF8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.ComboBoxStatusShortcutF8.Font = new System.Drawing.Font("Verdana", 8F);
			this.ComboBoxStatusShortcutF8.Location = new System.Drawing.Point(864, 63);
			this.ComboBoxStatusShortcutF8.Name = "ComboBoxStatusShortcutF8";
			this.ComboBoxStatusShortcutF8.Size = new System.Drawing.Size(120, 21);
			this.ComboBoxStatusShortcutF8.TabIndex = 130;
			this.ComboBoxStatusShortcutF8.TabStop = false;
			// 
			// DateTimePickerToDate
			// 
			this.DateTimePickerToDate.CalendarForeColor = System.Drawing.Color.Black;
			this.DateTimePickerToDate.CalendarMonthBackground = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.DateTimePickerToDate.CalendarTitleBackColor = System.Drawing.Color.FromArgb(((System.Byte)(55)), ((System.Byte)(188)), ((System.Byte)(254)));
			this.DateTimePickerToDate.CalendarTitleForeColor = System.Drawing.Color.Black;
			this.DateTimePickerToDate.Location = new System.Drawing.Point(82, 89);
			this.DateTimePickerToDate.Name = "DateTimePickerToDate";
			this.DateTimePickerToDate.Size = new System.Drawing.Size(120, 20);
			this.DateTimePickerToDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Office2003;
			this.DateTimePickerToDate.TabIndex = 3;
			// 
			// DateTimePickerFromDate
			// 
			this.DateTimePickerFromDate.CalendarForeColor = System.Drawing.Color.Black;
			this.DateTimePickerFromDate.CalendarMonthBackground = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.DateTimePickerFromDate.CalendarTitleBackColor = System.Drawing.Color.FromArgb(((System.Byte)(55)), ((System.Byte)(188)), ((System.Byte)(254)));
			this.DateTimePickerFromDate.CalendarTitleForeColor = System.Drawing.Color.Black;
			this.DateTimePickerFromDate.Location = new System.Drawing.Point(82, 32);
			this.DateTimePickerFromDate.Name = "DateTimePickerFromDate";
			this.DateTimePickerFromDate.Size = new System.Drawing.Size(120, 20);
			this.DateTimePickerFromDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Office2003;
			this.DateTimePickerFromDate.TabIndex = 0;
			// 
			// GroupSearchParam
			// 
			this.GroupSearchParam.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.GroupSearchParam.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.GroupSearchParam.Controls.Add(this.buttonToDateNow);
			this.GroupSearchParam.Controls.Add(this.buttonToDateForwardFast);
			this.GroupSearchParam.Controls.Add(this.buttonToDateForward);
			this.GroupSearchParam.Controls.Add(this.buttonToDateReverse);
			this.GroupSearchParam.Controls.Add(this.buttonToDateReverseFast);
			this.GroupSearchParam.Controls.Add(this.buttonStartDateNow);
			this.GroupSearchParam.Controls.Add(this.buttonStartDateForwardFast);
			this.GroupSearchParam.Controls.Add(this.buttonStartDateForward);
			this.GroupSearchParam.Controls.Add(this.buttonStartDateReverse);
			this.GroupSearchParam.Controls.Add(this.buttonStartDateReverseFast);
			this.GroupSearchParam.Controls.Add(this.label2);
			this.GroupSearchParam.Controls.Add(this.label1);
			this.GroupSearchParam.Controls.Add(this.checkedListBoxStatus);
			this.GroupSearchParam.Controls.Add(this.buttonSearch);
			this.GroupSearchParam.Controls.Add(this.LabelTotalNumber);
			this.GroupSearchParam.Controls.Add(this.checkBoxAppend);
			this.GroupSearchParam.Controls.Add(this.ComboBoxStatusShortcutF8);
			this.GroupSearchParam.Controls.Add(this.LabelNumSelected);
			this.GroupSearchParam.Controls.Add(this.label16);
			this.GroupSearchParam.Controls.Add(this.comboBoxDentist);
			this.GroupSearchParam.Controls.Add(this.ComboBoxStatusShortcutF7);
			this.GroupSearchParam.Controls.Add(this.label15);
			this.GroupSearchParam.Controls.Add(this.label14);
			this.GroupSearchParam.Controls.Add(this.label13);
			this.GroupSearchParam.Controls.Add(this.controlClinicSelector2);
			this.GroupSearchParam.Controls.Add(this.label29);
			this.GroupSearchParam.Controls.Add(this.DateTimePickerFromDate);
			this.GroupSearchParam.Controls.Add(this.DateTimePickerToDate);
			this.GroupSearchParam.Location = new System.Drawing.Point(0, 0);
			this.GroupSearchParam.Name = "GroupSearchParam";
			this.GroupSearchParam.Size = new System.Drawing.Size(993, 204);
			this.GroupSearchParam.TabIndex = 4;
			this.GroupSearchParam.TabStop = false;
			this.GroupSearchParam.Text = "&Kriterier";
			// 
			// buttonToDateNow
			// 
			this.buttonToDateNow.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonToDateNow.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonToDateNow.Location = new System.Drawing.Point(130, 115);
			this.buttonToDateNow.Name = "buttonToDateNow";
			this.buttonToDateNow.Size = new System.Drawing.Size(22, 20);
			this.buttonToDateNow.TabIndex = 140;
			this.buttonToDateNow.TabStop = false;
			this.buttonToDateNow.Text = "|";
			this.buttonToDateNow.UseVisualStyleBackColor = true;
			// 
			// buttonToDateForwardFast
			// 
			this.buttonToDateForwardFast.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonToDateForwardFast.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonToDateForwardFast.Location = new System.Drawing.Point(179, 115);
			this.buttonToDateForwardFast.Name = "buttonToDateForwardFast";
			this.buttonToDateForwardFast.Size = new System.Drawing.Size(22, 20);
			this.buttonToDateForwardFast.TabIndex = 139;
			this.buttonToDateForwardFast.TabStop = false;
			this.buttonToDateForwardFast.Text = ">|";
			this.buttonToDateForwardFast.UseVisualStyleBackColor = true;
			// 
			// buttonToDateForward
			// 
			this.buttonToDateForward.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonToDateForward.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonToDateForward.Location = new System.Drawing.Point(155, 115);
			this.buttonToDateForward.Name = "buttonToDateForward";
			this.buttonToDateForward.Size = new System.Drawing.Size(22, 20);
			this.buttonToDateForward.TabIndex = 138;
			this.buttonToDateForward.TabStop = false;
			this.buttonToDateForward.Text = ">";
			this.buttonToDateForward.UseVisualStyleBackColor = true;
			// 
			// buttonToDateReverse
			// 
			this.buttonToDateReverse.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonToDateReverse.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonToDateReverse.Location = new System.Drawing.Point(106, 115);
			this.buttonToDateReverse.Name = "buttonToDateReverse";
			this.buttonToDateReverse.Size = new System.Drawing.Size(22, 20);
			this.buttonToDateReverse.TabIndex = 137;
			this.buttonToDateReverse.TabStop = false;
			this.buttonToDateReverse.Text = "<";
			this.buttonToDateReverse.UseVisualStyleBackColor = true;
			// 
			// buttonToDateReverseFast
			// 
			this.buttonToDateReverseFast.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonToDateReverseFast.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonToDateReverseFast.Location = new System.Drawing.Point(82, 115);
			this.buttonToDateReverseFast.Name = "buttonToDateReverseFast";
			this.buttonToDateReverseFast.Size = new System.Drawing.Size(22, 20);
			this.buttonToDateReverseFast.TabIndex = 136;
			this.buttonToDateReverseFast.TabStop = false;
			this.buttonToDateReverseFast.Text = "|<";
			this.buttonToDateReverseFast.UseVisualStyleBackColor = true;
			// 
			// buttonStartDateNow
			// 
			this.buttonStartDateNow.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonStartDateNow.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonStartDateNow.Location = new System.Drawing.Point(130, 58);
			this.buttonStartDateNow.Name = "buttonStartDateNow";
			this.buttonStartDateNow.Size = new System.Drawing.Size(22, 20);
			this.buttonStartDateNow.TabIndex = 135;
			this.buttonStartDateNow.TabStop = false;
			this.buttonStartDateNow.Text = "|";
			this.buttonStartDateNow.UseVisualStyleBackColor = true;
			// 
			// buttonStartDateForwardFast
			// 
			this.buttonStartDateForwardFast.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonStartDateForwardFast.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonStartDateForwardFast.Location = new System.Drawing.Point(179, 58);
			this.buttonStartDateForwardFast.Name = "buttonStartDateForwardFast";
			this.buttonStartDateForwardFast.Size = new System.Drawing.Size(22, 20);
			this.buttonStartDateForwardFast.TabIndex = 134;
			this.buttonStartDateForwardFast.TabStop = false;
			this.buttonStartDateForwardFast.Text = ">|";
			this.buttonStartDateForwardFast.UseVisualStyleBackColor = true;
			// 
			// buttonStartDateForward
			// 
			this.buttonStartDateForward.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonStartDateForward.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonStartDateForward.Location = new System.Drawing.Point(155, 58);
			this.buttonStartDateForward.Name = "buttonStartDateForward";
			this.buttonStartDateForward.Size = new System.Drawing.Size(22, 20);
			this.buttonStartDateForward.TabIndex = 133;
			this.buttonStartDateForward.TabStop = false;
			this.buttonStartDateForward.Text = ">";
			this.buttonStartDateForward.UseVisualStyleBackColor = true;
			// 
			// buttonStartDateReverse
			// 
			this.buttonStartDateReverse.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonStartDateReverse.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonStartDateReverse.Location = new System.Drawing.Point(106, 58);
			this.buttonStartDateReverse.Name = "buttonStartDateReverse";
			this.buttonStartDateReverse.Size = new System.Drawing.Size(22, 20);
			this.buttonStartDateReverse.TabIndex = 132;
			this.buttonStartDateReverse.TabStop = false;
			this.buttonStartDateReverse.Text = "<";
			this.buttonStartDateReverse.UseVisualStyleBackColor = true;
			// 
			// buttonStartDateReverseFast
			// 
			this.buttonStartDateReverseFast.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonStartDateReverseFast.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonStartDateReverseFast.Location = new System.Drawing.Point(82, 58);
			this.buttonStartDateReverseFast.Name = "buttonStartDateReverseFast";
			this.buttonStartDateReverseFast.Size = new System.Drawing.Size(22, 20);
			this.buttonStartDateReverseFast.TabIndex = 131;
			this.buttonStartDateReverseFast.TabStop = false;
			this.buttonStartDateReverseFast.Text = "|<";
			this.buttonStartDateReverseFast.UseVisualStyleBackColor = true;
			// 
			// label2
			// 
			this.label2.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.label2.AutoSize = true;
			this.label2.BackColor = System.Drawing.Color.Transparent;
			this.label2.Font = new System.Drawing.Font("Verdana", 8F);
			this.label2.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label2.Location = new System.Drawing.Point(747, 65);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(113, 13);
			this.label2.TabIndex = 120;
			this.label2.Text = "F&8 sætter status til";
			// 
			// label1
			// 
			this.label1.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.label1.AutoSize = true;
			this.label1.BackColor = System.Drawing.Color.Transparent;
			this.label1.Font = new System.Drawing.Font("Verdana", 8F);
			this.label1.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label1.Location = new System.Drawing.Point(747, 36);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(113, 13);
			this.label1.TabIndex = 100;
			this.label1.Text = "F&7 sætter status til";
			// 
			// checkedListBoxStatus
			// 
			this.checkedListBoxStatus.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.checkedListBoxStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.checkedListBoxStatus.CheckOnClick = true;
			this.checkedListBoxStatus.ContextMenu = this.contextMenuStatus;
			this.checkedListBoxStatus.ForeColor = System.Drawing.SystemColors.WindowText;
			this.checkedListBoxStatus.Location = new System.Drawing.Point(612, 35);
			this.checkedListBoxStatus.Name = "checkedListBoxStatus";
			this.checkedListBoxStatus.Size = new System.Drawing.Size(119, 107);
			this.checkedListBoxStatus.TabIndex = 25;
			this.toolTip1.SetToolTip(this.checkedListBoxStatus, "Dobbeltklik for at skifte mellem alle og ingen valgte.");
			// 
			// contextMenuStatus
			// 
			this.contextMenuStatus.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemAll,
            this.menuItemNone,
            this.menuItem4,
            this.menuItemBehov,
            this.menuItemNotBehov});
			// 
			// menuItemAll
			// 
			this.menuItemAll.Index = 0;
			this.menuItemAll.Text = "&Alle";
			// 
			// menuItemNone
			// 
			this.menuItemNone.Index = 1;
			this.menuItemNone.Text = "&Ingen";
			// 
			// menuItem4
			// 
			this.menuItem4.Index = 2;
			this.menuItem4.Text = "-";
			// 
			// menuItemBehov
			// 
			this.menuItemBehov.Index = 3;
			this.menuItemBehov.Text = "&Behov";
			// 
			// menuItemNotBehov
			// 
			this.menuItemNotBehov.Index = 4;
			this.menuItemNotBehov.Text = "I&kke behov";
			// 
			// buttonSearch
			// 
			this.buttonSearch.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonSearch.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonSearch.Location = new System.Drawing.Point(612, 151);
			this.buttonSearch.Name = "buttonSearch";
			this.buttonSearch.Size = new System.Drawing.Size(119, 20);
			this.buttonSearch.TabIndex = 75;
			this.buttonSearch.Text = "&Søg";
			this.buttonSearch.UseVisualStyleBackColor = true;
			// 
			// checkBoxAppend
			// 
			this.checkBoxAppend.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxAppend.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxAppend.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxAppend.Font = new System.Drawing.Font("Verdana", 8F);
			this.checkBoxAppend.Location = new System.Drawing.Point(247, 89);
			this.checkBoxAppend.Name = "checkBoxAppend";
			this.checkBoxAppend.Size = new System.Drawing.Size(88, 32);
			this.checkBoxAppend.TabIndex = 9;
			this.checkBoxAppend.Text = "Tilfø&j";
			this.toolTip1.SetToolTip(this.checkBoxAppend, "Tilføj til eksisterende resultat");
			this.checkBoxAppend.UseVisualStyleBackColor = false;
			// 
			// label16
			// 
			this.label16.AutoSize = true;
			this.label16.BackColor = System.Drawing.Color.Transparent;
			this.label16.Font = new System.Drawing.Font("Verdana", 8F);
			this.label16.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label16.Location = new System.Drawing.Point(553, 35);
			this.label16.Name = "label16";
			this.label16.Size = new System.Drawing.Size(43, 13);
			this.label16.TabIndex = 20;
			this.label16.Text = "Stat&us";
			// 
			// comboBoxDentist
			// 
			this.comboBoxDentist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxDentist.Font = new System.Drawing.Font("Verdana", 8F);
			this.comboBoxDentist.Location = new System.Drawing.Point(324, 62);
			this.comboBoxDentist.Name = "comboBoxDentist";
			this.comboBoxDentist.Size = new System.Drawing.Size(197, 21);
			this.comboBoxDentist.TabIndex = 8;
			// 
			// label15
			// 
			this.label15.AutoSize = true;
			this.label15.BackColor = System.Drawing.Color.Transparent;
			this.label15.Font = new System.Drawing.Font("Verdana", 8F);
			this.label15.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label15.Location = new System.Drawing.Point(249, 65);
			this.label15.Name = "label15";
			this.label15.Size = new System.Drawing.Size(65, 13);
			this.label15.TabIndex = 7;
			this.label15.Text = "&Behandler";
			// 
			// label14
			// 
			this.label14.AutoSize = true;
			this.label14.BackColor = System.Drawing.Color.Transparent;
			this.label14.Font = new System.Drawing.Font("Verdana", 8F);
			this.label14.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label14.Location = new System.Drawing.Point(7, 89);
			this.label14.Name = "label14";
			this.label14.Size = new System.Drawing.Size(58, 13);
			this.label14.TabIndex = 3;
			this.label14.Text = "S&lut dato";
			// 
			// label13
			// 
			this.label13.AutoSize = true;
			this.label13.BackColor = System.Drawing.Color.Transparent;
			this.label13.Font = new System.Drawing.Font("Verdana", 8F);
			this.label13.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label13.Location = new System.Drawing.Point(7, 35);
			this.label13.Name = "label13";
			this.label13.Size = new System.Drawing.Size(64, 13);
			this.label13.TabIndex = 0;
			this.label13.Text = "S&tart dato";
			// 
			// controlClinicSelector2
			// 
			this.controlClinicSelector2.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.controlClinicSelector2.Clinic = null;
			this.controlClinicSelector2.Location = new System.Drawing.Point(324, 32);
			this.controlClinicSelector2.Name = "controlClinicSelector2";
			this.controlClinicSelector2.Size = new System.Drawing.Size(203, 22);
			this.controlClinicSelector2.TabIndex = 6;
			// 
			// label29
			// 
			this.label29.AutoSize = true;
			this.label29.BackColor = System.Drawing.Color.Transparent;
			this.label29.Font = new System.Drawing.Font("Verdana", 8F);
			this.label29.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label29.Location = new System.Drawing.Point(249, 35);
			this.label29.Name = "label29";
			this.label29.Size = new System.Drawing.Size(38, 13);
			this.label29.TabIndex = 5;
			this.label29.Text = "Kl&inik";
			// 
			// groupBoxResults
			// 
			this.groupBoxResults.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.groupBoxResults.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.groupBoxResults.Controls.Add(this.listViewResult);
			this.groupBoxResults.Location = new System.Drawing.Point(0, 204);
			this.groupBoxResults.Name = "groupBoxResults";
			this.groupBoxResults.Size = new System.Drawing.Size(992, 461);
			this.groupBoxResults.TabIndex = 500;
			this.groupBoxResults.TabStop = false;
			this.groupBoxResults.Text = "&Resultat";
			// 
			// listViewResult
			// 
			this.listViewResult.AllowColumnToggling = false;
			this.listViewResult.AltColor1 = System.Drawing.Color.FromArgb(255, 255, 255);
			this.listViewResult.AltColor2 = System.Drawing.Color.FromArgb(240, 240, 255);
			this.listViewResult.CheckChangeOnDoubleClick = true;
			this.listViewResult.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewResult.CheckedDataObjects")));
			this.listViewResult.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderStartTime,
            this.columnHeaderDuration,
            this.columnHeaderBookingType,
            this.columnHeaderCpr,
            this.columnHeaderPatientName,
            this.columnHeaderStatus,
            this.columnHeaderText,
            this.columnHeaderSchool,
            this.columnHeaderClass,
            this.columnHeaderPatientStatus,
            this.columnHeaderModified,
            this.columnHeaderDentist,
            this.columnHeaderClinic,
            this.columnHeaderMessageDispatched,
            this.columnHeaderMessageInQueue});
			this.listViewResult.ConfigName = "FindBookingsResult";
			this.listViewResult.ContextMenu = this.contextMenuResult;
			this.listViewResult.DataList = null;
			this.listViewResult.DefaultSortedColumnIndex = 0;
			this.listViewResult.Dock = System.Windows.Forms.DockStyle.Fill;
			this.listViewResult.EnableSearch = false;
			this.listViewResult.Font = new System.Drawing.Font("Verdana", 8F);
			this.listViewResult.FullRowSelect = true;
			this.listViewResult.GridLines = true;
			this.listViewResult.ListViewFormat = null;
			this.listViewResult.Location = new System.Drawing.Point(4, 19);
			this.listViewResult.Name = "listViewResult";
			this.listViewResult.SelectedDataObject = null;
			this.listViewResult.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewResult.SelectedDataObjects")));
			this.listViewResult.Size = new System.Drawing.Size(984, 457);
			this.listViewResult.Sorting = System.Windows.Forms.SortOrder.Ascending;
			this.listViewResult.StatusMessageHandler = null;
			this.listViewResult.TabIndex = 10;
			this.listViewResult.UseColoredList = true;
			this.listViewResult.UseCompatibleStateImageBehavior = false;
			this.listViewResult.View = System.Windows.Forms.View.Details;
			// 
			// columnHeaderStartTime
			// 
			this.columnHeaderStartTime.Text = "Starttid";
			this.columnHeaderStartTime.Width = 110;
			// 
			// columnHeaderDuration
			// 
			this.columnHeaderDuration.Text = "Varighed";
			this.columnHeaderDuration.Width = 39;
			// 
			// columnHeaderBookingType
			// 
			this.columnHeaderBookingType.Text = "Aftaletype";
			this.columnHeaderBookingType.Width = 67;
			// 
			// columnHeaderCpr
			// 
			this.columnHeaderCpr.Text = "Cpr";
			this.columnHeaderCpr.Width = 94;
			// 
			// columnHeaderPatientName
			// 
			this.columnHeaderPatientName.Text = "Navn";
			this.columnHeaderPatientName.Width = 114;
			// 
			// columnHeaderStatus
			// 
			this.columnHeaderStatus.Text = "Status";
			// 
			// columnHeaderText
			// 
			this.columnHeaderText.Text = "Tekst";
			// 
			// columnHeaderSchool
			// 
			this.columnHeaderSchool.Text = "Skole";
			// 
			// columnHeaderClass
			// 
			this.columnHeaderClass.Text = "Klasse";
			// 
			// columnHeaderPatientStatus
			// 
			this.columnHeaderPatientStatus.Text = "Patientstatus";
			this.columnHeaderPatientStatus.Width = 84;
			// 
			// columnHeaderModified
			// 
			this.columnHeaderModified.Text = "Ændret";
			this.columnHeaderModified.Width = 86;
			// 
			// columnHeaderDentist
			// 
			this.columnHeaderDentist.Text = "Beh.";
			this.columnHeaderDentist.Width = 42;
			// 
			// columnHeaderClinic
			// 
			this.columnHeaderClinic.Text = "Klinik";
			this.columnHeaderClinic.Width = 62;
			// 
			// columnHeaderMessageDispatched
			// 
			this.columnHeaderMessageDispatched.Text = "Besked udsendt";
			this.columnHeaderMessageDispatched.Width = 103;
			// 
			// columnHeaderMessageInQueue
			// 
			this.columnHeaderMessageInQueue.Text = "Besked i kø";
			this.columnHeaderMessageInQueue.Width = 101;
			// 
			// contextMenuResult
			// 
			this.contextMenuResult.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemRemoveFromList});
			// 
			// menuItemRemoveFromList
			// 
			this.menuItemRemoveFromList.Index = 0;
			this.menuItemRemoveFromList.Text = "&Fjern fra liste";
			// 
			// contextMenuMain
			// 
			this.contextMenuMain.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {this.menuItemReset});
			// 
			// menuItemReset
			// 
			this.menuItemReset.Index = 0;
			this.menuItemReset.Text = "&Nulstil alle kriterier";
			// 
			// FindBookingsControl
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ContextMenu = this.contextMenuMain;
			this.Controls.Add(this.groupBoxResults);
			this.Controls.Add(this.GroupSearchParam);
			this.Name = "FindBookingsControl";
			this.Size = new System.Drawing.Size(993, 666);
			this.GroupSearchParam.ResumeLayout(false);
			this.GroupSearchParam.PerformLayout();
			this.groupBoxResults.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion
	}
}
