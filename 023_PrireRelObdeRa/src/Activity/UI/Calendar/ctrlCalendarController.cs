/*
 * A WinForms user control that places one shared ControlCalendar on whichever of three tab pages
 * (day, week, month) is selected, beside a navigation panel with a date picker, buttons and filter
 * combo boxes. Calendar callbacks for create, edit and delete go out through this control's own
 * events. Filter, tab and activity-type list changes raise ParametersChanged so a listener can
 * reload. State is mirrored both ways: the panel drives the calendar's date and zoom, and the
 * calendar's column, span and zoom changes are written back with the panel's handlers detached or
 * a flag set, so nothing echoes. Appearance comes from a static CalendarConfig and is reapplied
 * whenever that config reports a change.
 */
#region

using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using PrireRel.Calendar;
using PrireRel.Calendar.Interfaces;
using PrireRel.Data;
using PrireRel.Framework;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Config;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.District.DL;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.ObdeRa.Person.DL;
using Button = PrireRel.ObdeRa.Controls.Button;
using ComboBox = PrireRel.ObdeRa.Controls.ComboBox;
using DateTimePicker = PrireRel.ObdeRa.Controls.DateTimePicker;
using Label = PrireRel.ObdeRa.Controls.Label;
using TabControl = PrireRel.ObdeRa.Controls.TabControl;
using DataObject = PrireRel.Data.DataObject;
using Statics = PrireRel.Framework.Statics;

#endregion

namespace PrireRel.ObdeRa.Activity.UI.Calendar
{
    public class ctrlCalendarController : UserControl
    {
        private static ActivityDataManager adm = (ActivityDataManager) DataManagerFactory.activityDataManager;
        private static PersonDataManager pdm = (PersonDataManager) DataManagerFactory.personDataManager;
        private static DistrictDataManager ddm = (DistrictDataManager) DataManagerFactory.districtDataManager;
        /// <summary>
        /// Shared by every instance and not to be confused with the instance field CC, which holds
        /// the calendar control.
        /// </summary>
        private static CalendarConfig cc = (CalendarConfig) ConfigFactory.configuration(CalendarConfig.ConfigID);
        internal Button buttonCreateBooking;
        internal Button buttonRemoveBooking;
        internal DateTimePicker dateTimePickerFromDate;
        internal ComboBox comboBoxHealthCarePerson;
        internal Label label1;
        internal Label labelLocalArea;
        private System.Windows.Forms.Panel panelNavigation;
        internal ComboBox comboBoxLocalArea;
        private Container components = null;
        internal TabControl tabControlSpanSelector;
        private TabPage tabPageDay;
        private TabPage tabPageWeek;
        private TabPage tabPageMonth;
        internal Label labelShowDayAs;
        internal ComboBox comboBoxShowDayAs;
        internal ComboBox comboBoxDistrict;
        internal Label labelDistrict;
        internal int panelDateSelectionOriginalHeight;
        internal Button buttonToDay;
        internal Button buttonDateLeft;
        internal Button buttonDateRight;

        #region controls

        /// <summary>
        /// Assigned only by the two-argument constructor; the parameterless constructor leaves it
        /// null, and most handlers below dereference it.
        /// </summary>
        internal ControlCalendar CC;

        #endregion

        private DataList activityTypes;
        /// <summary>
        /// Set only while CC_SpanModeChanged runs, so the tab handler moves the calendar without
        /// raising ParametersChanged for a change that started in the calendar.
        /// </summary>
        private bool swithWithoutParametersChanged;

        private void init()
        {
            activityTypes = DataManagerFactory.activityTypeDataManager.GetDataList();
            activityTypes.DataListChanged += activityTypes_DataListChanged;

            // This array becomes the data source and replaces the three items the designer added;
            // its index order 0, 1, 2 matches the zoom mapping in the handlers below.
            var showas = new ArrayList();
            string i = "Hele dagen";
            showas.Add(i);
            i = "Formiddag";
            showas.Add(i);
            i = "Eftermiddag";
            showas.Add(i);
            comboBoxShowDayAs.DataSource = showas.ToArray();

            CC.Create += CC_Create;
            CC.Delete += CC_Delete;
            CC.Edit += CC_Edit;
            CC.SelectedColumnChanged += CC_SelectedColumnChanged;
            CC.SpanModeChanged += CC_SpanModeChanged;
            CC.ZoomModeChanged += CC_ZoomModeChanged;
            // Index 0 is set before the handler is attached, so the initial selection does not
            // push a zoom mode into the calendar.
            comboBoxShowDayAs.SelectedIndex = 0;
            comboBoxShowDayAs.SelectedIndexChanged += comboBoxShowDayAs_SelectedIndexChanged;

            // The calendar is placed on the tab the constructor selected; the tab handler later
            // relies on a page being empty when it does not hold CC.
            tabControlSpanSelector.SelectedTab.Controls.Clear();
            tabControlSpanSelector.SelectedTab.Controls.Add(CC);
            setCalendarFromConfig();
            cc.ConfigChangedEvent += cc_ConfigChangedEvent;
        }

        /// <summary>
        /// Called once from init and again on every config change; the general and slot fonts are
        /// separate Font instances built from the same name and size.
        /// </summary>
        private void setCalendarFromConfig()
        {
            CC.Config.CalendarFontGeneral = new Font(cc.CalendarFontName, cc.CalendarFontSize);
            CC.Config.CalendarFontSlot = new Font(cc.CalendarFontName, cc.CalendarFontSize);
            CC.Config.ShowSaturday = cc.ShowSaturday;
            CC.Config.ShowSunday = cc.ShowSunday;
            CC.Config.WorkDayStartHour = cc.WorkDayStartHour;
            CC.Config.WorkDayEndHour = cc.WorkDayEndHour;
            CC.Config.ColumnWidthBeforeColorOnly = cc.ColumnWidthBeforeColorOnly;
            CC.Config.AvailabilityBackgroundColor = cc.BookingAvailabilityBackgroundColor;
            CC.Config.ColumnShowDayNamesDay = cc.ShowDayNamesDay;
            CC.Config.ColumnShowDayNamesWeek = cc.ShowDayNamesWeek;
            CC.Config.ColumnShowDayNamesMonth = cc.ShowDayNamesMonth;
        }

        public ctrlCalendarController()
        {
            InitializeComponent();
        }


        public ctrlCalendarController(ControlCalendar cc, CalendarOptions.SpanModeOptions spanMode)
            : this()
        {
            CC = cc;
            cc.Config.SetObdeRaColors();
            // The enum's integer value is used directly as the tab index.
            tabControlSpanSelector.SelectedIndex = (int) spanMode;
            // The span mode is read back from the tab via spanMode(), which maps any index other
            // than 1 or 2 to Day.
            CC.SpanMode = this.spanMode();
            // Must run after CC is assigned, because it wires the calendar's events and places it
            // on a tab page.
            init();
        }

        /// <summary>
        ///     Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                // Detaching from the static cc matters most, because that object holds
                // a reference to this control for as long as it has the handler attached.
                if (activityTypes != null)
                    activityTypes.DataListChanged -= activityTypes_DataListChanged;
                cc.ConfigChangedEvent -= cc_ConfigChangedEvent;
                if (CC != null)
                {
                    CC.Create -= CC_Create;
                    CC.Delete -= CC_Delete;
                    CC.Edit -= CC_Edit;
                    CC.SelectedColumnChanged -= CC_SelectedColumnChanged;
                    CC.SpanModeChanged -= CC_SpanModeChanged;
                    CC.ZoomModeChanged -= CC_ZoomModeChanged;
                }
                comboBoxShowDayAs.SelectedIndexChanged -= comboBoxShowDayAs_SelectedIndexChanged;
                // The calendar passed to the constructor is disposed along with this controller,
                // so the caller must not reuse it afterwards.
                if (CC != null)
                    CC.Dispose();

                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        private void InitializeComponent()
        {
            this.panelNavigation = new System.Windows.Forms.Panel();
            this.labelLocalArea = new PrireRel.ObdeRa.Controls.Label();
            this.labelDistrict = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxShowDayAs = new PrireRel.ObdeRa.Controls.ComboBox();
            this.dateTimePickerFromDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.comboBoxLocalArea = new PrireRel.ObdeRa.Controls.ComboBox();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxDistrict = new PrireRel.ObdeRa.Controls.ComboBox();
            this.labelShowDayAs = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxHealthCarePerson = new PrireRel.ObdeRa.Controls.ComboBox();
            this.buttonCreateBooking = new PrireRel.ObdeRa.Controls.Button();
            this.buttonDateLeft = new PrireRel.ObdeRa.Controls.Button();
            this.buttonDateRight = new PrireRel.ObdeRa.Controls.Button();
            this.buttonRemoveBooking = new PrireRel.ObdeRa.Controls.Button();
            this.buttonToDay = new PrireRel.ObdeRa.Controls.Button();
            this.tabControlSpanSelector = new PrireRel.ObdeRa.Controls.TabControl();
            this.tabPageDay = new System.Windows.Forms.TabPage();
            this.tabPageWeek = new System.Windows.Forms.TabPage();
            this.tabPageMonth = new System.Windows.Forms.TabPage();
            this.panelNavigation.SuspendLayout();
            this.tabControlSpanSelector.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelNavigation
            // 
            this.panelNavigation.BackColor = System.Drawing.Color.White;
            this.panelNavigation.Controls.Add(this.labelLocalArea);
            this.panelNavigation.Controls.Add(this.labelDistrict);
            this.panelNavigation.Controls.Add(this.comboBoxShowDayAs);
            this.panelNavigation.Controls.Add(this.dateTimePickerFromDate);
            this.panelNavigation.Controls.Add(this.comboBoxLocalArea);
            this.panelNavigation.Controls.Add(this.label1);
            this.panelNavigation.Controls.Add(this.comboBoxDistrict);
            this.panelNavigation.Controls.Add(this.labelShowDayAs);
            this.panelNavigation.Controls.Add(this.comboBoxHealthCarePerson);
            this.panelNavigation.Controls.Add(this.buttonCreateBooking);
            this.panelNavigation.Controls.Add(this.buttonDateLeft);
            this.panelNavigation.Controls.Add(this.buttonDateRight);
            this.panelNavigation.Controls.Add(this.buttonRemoveBooking);
            this.panelNavigation.Controls.Add(this.buttonToDay);
            this.panelNavigation.Dock = System.Windows.Forms.DockStyle.Left;
            this.panelNavigation.Location = new System.Drawing.Point(0, 0);
            this.panelNavigation.Name = "panelNavigation";
            this.panelNavigation.Size = new System.Drawing.Size(152, 408);
            this.panelNavigation.TabIndex = 0;
            // 
            // labelLocalArea
            // 
            this.labelLocalArea.BackColor = System.Drawing.Color.Transparent;
            this.labelLocalArea.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelLocalArea.Location = new System.Drawing.Point(8, 128);
            this.labelLocalArea.Name = "labelLocalArea";
            this.labelLocalArea.Size = new System.Drawing.Size(128, 16);
            this.labelLocalArea.TabIndex = 6;
            this.labelLocalArea.Text = "Lokalområde";
            // 
            // labelDistrict
            // 
            this.labelDistrict.BackColor = System.Drawing.Color.Transparent;
            this.labelDistrict.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelDistrict.Location = new System.Drawing.Point(8, 176);
            this.labelDistrict.Name = "labelDistrict";
            this.labelDistrict.Size = new System.Drawing.Size(128, 16);
            this.labelDistrict.TabIndex = 8;
            this.labelDistrict.Text = "Distrikt";
            // 
            // comboBoxShowDayAs
            // 
            this.comboBoxShowDayAs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxShowDayAs.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxShowDayAs.Items.AddRange(new object[] {
            "Hele dagen",
            "Formiddag",
            "Eftermiddag"});
            this.comboBoxShowDayAs.Location = new System.Drawing.Point(8, 288);
            this.comboBoxShowDayAs.Name = "comboBoxShowDayAs";
            this.comboBoxShowDayAs.Size = new System.Drawing.Size(136, 19);
            this.comboBoxShowDayAs.TabIndex = 13;
            this.comboBoxShowDayAs.ItemHeight = 12;
            // 
            // dateTimePickerFromDate
            // 
            this.dateTimePickerFromDate.Location = new System.Drawing.Point(8, 8);
            this.dateTimePickerFromDate.Name = "dateTimePickerFromDate";
            this.dateTimePickerFromDate.Size = new System.Drawing.Size(136, 20);
            this.dateTimePickerFromDate.TabIndex = 0;
            this.dateTimePickerFromDate.ValueChanged += new System.EventHandler(this.dateTimePickerFromDate_ValueChanged);
            // 
            // comboBoxLocalArea
            // 
            this.comboBoxLocalArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxLocalArea.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxLocalArea.Location = new System.Drawing.Point(8, 144);
            this.comboBoxLocalArea.Name = "comboBoxLocalArea";
            this.comboBoxLocalArea.Size = new System.Drawing.Size(136, 19);
            this.comboBoxLocalArea.TabIndex = 7;
            this.comboBoxLocalArea.ItemHeight = 12;
            this.comboBoxLocalArea.SelectedIndexChanged += new System.EventHandler(this.comboBoxLocalArea_SelectedIndexChanged);
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(8, 224);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(128, 16);
            this.label1.TabIndex = 10;
            this.label1.Text = "Fagperson";
            // 
            // comboBoxDistrict
            // 
            this.comboBoxDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxDistrict.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxDistrict.Location = new System.Drawing.Point(8, 192);
            this.comboBoxDistrict.Name = "comboBoxDistrict";
            this.comboBoxDistrict.Size = new System.Drawing.Size(136, 19);
            this.comboBoxDistrict.TabIndex = 9;
            this.comboBoxDistrict.ItemHeight = 12;
            this.comboBoxDistrict.SelectedIndexChanged += new System.EventHandler(this.comboBoxDistrict_SelectedIndexChanged);
            // 
            // labelShowDayAs
            // 
            this.labelShowDayAs.BackColor = System.Drawing.Color.Transparent;
            this.labelShowDayAs.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelShowDayAs.Location = new System.Drawing.Point(8, 272);
            this.labelShowDayAs.Name = "labelShowDayAs";
            this.labelShowDayAs.Size = new System.Drawing.Size(128, 16);
            this.labelShowDayAs.TabIndex = 12;
            this.labelShowDayAs.Text = "Vis";
            // 
            // comboBoxHealthCarePerson
            // 
            this.comboBoxHealthCarePerson.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxHealthCarePerson.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxHealthCarePerson.Location = new System.Drawing.Point(8, 240);
            this.comboBoxHealthCarePerson.Name = "comboBoxHealthCarePerson";
            this.comboBoxHealthCarePerson.Size = new System.Drawing.Size(136, 19);
            this.comboBoxHealthCarePerson.TabIndex = 11;
            this.comboBoxHealthCarePerson.ItemHeight = 12;
            this.comboBoxHealthCarePerson.SelectedIndexChanged += new System.EventHandler(this.comboBoxHealthCarePerson_SelectedIndexChanged);
            // 
            // buttonCreateBooking
            // 
            this.buttonCreateBooking.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCreateBooking.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreateBooking.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCreateBooking.Location = new System.Drawing.Point(48, 64);
            this.buttonCreateBooking.Name = "buttonCreateBooking";
            this.buttonCreateBooking.Size = new System.Drawing.Size(56, 20);
            this.buttonCreateBooking.TabIndex = 4;
            this.buttonCreateBooking.Text = "&Opret";
            this.buttonCreateBooking.Click += new System.EventHandler(this.buttonCreateBooking_Click);
            // 
            // buttonDateLeft
            // 
            this.buttonDateLeft.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonDateLeft.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonDateLeft.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonDateLeft.Location = new System.Drawing.Point(8, 32);
            this.buttonDateLeft.Name = "buttonDateLeft";
            this.buttonDateLeft.Size = new System.Drawing.Size(32, 20);
            this.buttonDateLeft.TabIndex = 1;
            this.buttonDateLeft.Text = "<<";
            // 
            // buttonDateRight
            // 
            this.buttonDateRight.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonDateRight.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonDateRight.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonDateRight.Location = new System.Drawing.Point(112, 32);
            this.buttonDateRight.Name = "buttonDateRight";
            this.buttonDateRight.Size = new System.Drawing.Size(32, 20);
            this.buttonDateRight.TabIndex = 3;
            this.buttonDateRight.Text = ">>";
            // 
            // buttonRemoveBooking
            // 
            this.buttonRemoveBooking.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonRemoveBooking.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonRemoveBooking.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonRemoveBooking.Location = new System.Drawing.Point(48, 96);
            this.buttonRemoveBooking.Name = "buttonRemoveBooking";
            this.buttonRemoveBooking.Size = new System.Drawing.Size(56, 20);
            this.buttonRemoveBooking.TabIndex = 5;
            this.buttonRemoveBooking.Text = "&Slet";
            this.buttonRemoveBooking.Click += new System.EventHandler(this.buttonRemoveBooking_Click);
            // 
            // buttonToDay
            // 
            this.buttonToDay.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonToDay.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonToDay.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonToDay.Location = new System.Drawing.Point(48, 32);
            this.buttonToDay.Name = "buttonToDay";
            this.buttonToDay.Size = new System.Drawing.Size(56, 20);
            this.buttonToDay.TabIndex = 2;
            this.buttonToDay.Text = "Dags dato";
            this.buttonToDay.Click += new System.EventHandler(this.buttonToDay_Click);
            // 
            // tabControlSpanSelector
            // 
            this.tabControlSpanSelector.AllowCloseTabs = false;
            this.tabControlSpanSelector.AllowTabReordering = false;
            this.tabControlSpanSelector.Controls.Add(this.tabPageDay);
            this.tabControlSpanSelector.Controls.Add(this.tabPageWeek);
            this.tabControlSpanSelector.Controls.Add(this.tabPageMonth);
            this.tabControlSpanSelector.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tabControlSpanSelector.ItemSize = new System.Drawing.Size(54, 21);
            this.tabControlSpanSelector.Location = new System.Drawing.Point(152, 0);
            this.tabControlSpanSelector.Name = "tabControlSpanSelector";
            this.tabControlSpanSelector.SelectedIndex = 0;
            this.tabControlSpanSelector.Size = new System.Drawing.Size(736, 408);
            this.tabControlSpanSelector.TabIndex = 1;
            this.tabControlSpanSelector.SelectedIndexChanged += new System.EventHandler(this.tabControlSpanSelector_SelectedIndexChanged);
            // 
            // tabPageDay
            // 
            this.tabPageDay.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tabPageDay.Location = new System.Drawing.Point(4, 25);
            this.tabPageDay.Name = "tabPageDay";
            this.tabPageDay.Size = new System.Drawing.Size(728, 379);
            this.tabPageDay.TabIndex = 0;
            this.tabPageDay.Text = "Dag";
            // 
            // tabPageWeek
            // 
            this.tabPageWeek.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tabPageWeek.Location = new System.Drawing.Point(4, 25);
            this.tabPageWeek.Name = "tabPageWeek";
            this.tabPageWeek.Size = new System.Drawing.Size(728, 379);
            this.tabPageWeek.TabIndex = 1;
            this.tabPageWeek.Text = "Uge";
            // 
            // tabPageMonth
            // 
            this.tabPageMonth.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tabPageMonth.Location = new System.Drawing.Point(4, 25);
            this.tabPageMonth.Name = "tabPageMonth";
            this.tabPageMonth.Size = new System.Drawing.Size(728, 379);
            this.tabPageMonth.TabIndex = 2;
            this.tabPageMonth.Text = "Måned";
            // 
            // ctrlCalendarController
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.tabControlSpanSelector);
            this.Controls.Add(this.panelNavigation);
            this.Name = "ctrlCalendarController";
            this.Size = new System.Drawing.Size(888, 408);
            this.panelNavigation.ResumeLayout(false);
            this.tabControlSpanSelector.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private void ccvDateChanged(DateTime dt)
        {
        }

        private void cleverListView1_StatusMessageOutput(string s)
        {
            TMCStatusMessageHandler.Info(s, false);
        }

        private void buttonCreateBooking_Click(object sender, EventArgs e)
        {
            // Delegates to the calendar instead of raising this control's Create event directly.
            CC.InvokeCreate();
        }

        private void buttonRemoveBooking_Click(object sender, EventArgs e)
        {
            CC.InvokeDelete();
        }

        private void dateTimePickerFromDate_ValueChanged(object sender, EventArgs e)
        {
            // Only user or button changes reach here; the calendar-driven handlers detach this
            // method while they set the picker, so GotoDate is not called back into the calendar.
            CC.GotoDate(dateTimePickerFromDate.Value);
        }

        private void comboBoxActivityStatus_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                ParametersChanged(sender, null);
            }
            catch (Exception)
            {
            }
        }

        private void comboBoxDistrict_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                // Any exception from raising ParametersChanged, including the one thrown when no
                // listener is attached, is caught and dropped, and the new selection stays in
                // place.
                ParametersChanged(sender, null);
            }
            catch (Exception)
            {
            }
        }

        private void comboBoxLocalArea_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                ParametersChanged(sender, null);
            }
            catch (Exception)
            {
            }
        }

        private void comboBoxHealthCarePerson_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                ParametersChanged(sender, null);
            }
            catch (Exception)
            {
            }
        }


        private void tabControlSpanSelector_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Nothing is moved or raised unless Statics.TMCIsRunning is set.
            if (!Statics.TMCIsRunning)
                return;
            switch (tabControlSpanSelector.SelectedIndex)
            {
                case 0:
                    // In WinForms, adding a control to a new parent removes it from the old one,
                    // so the page CC left becomes empty; the count check skips the add when CC
                    // already sits on the selected page.
                    if (tabPageDay.Controls.Count == 0)
                    {
                        tabPageDay.Controls.Add(CC);
                    }
                    break;
                case 1:
                    if (tabPageWeek.Controls.Count == 0)
                    {
                        tabPageWeek.Controls.Add(CC);
                    }
                    break;
                case 2:
                    if (tabPageMonth.Controls.Count == 0)
                    {
                        tabPageMonth.Controls.Add(CC);
                    }
                    break;
            }

            // Raised with the tab control as sender.
            if (!swithWithoutParametersChanged) ParametersChanged(sender, null);
        }

        /// <summary>
        /// The default branch covers an index of -1, when no tab is selected, and returns Day.
        /// </summary>
        internal CalendarOptions.SpanModeOptions spanMode()
        {
            switch (tabControlSpanSelector.SelectedIndex)
            {
                case 0:
                    return CalendarOptions.SpanModeOptions.Day;
                case 1:
                    return CalendarOptions.SpanModeOptions.Week;
                case 2:
                    return CalendarOptions.SpanModeOptions.Month;
                default:
                    return CalendarOptions.SpanModeOptions.Day;
            }
        }

        private void buttonToDay_Click(object sender, EventArgs e)
        {
            // Goes through the picker so that its ValueChanged handler is what moves the calendar.
            dateTimePickerFromDate.Value = DateTime.Now;
        }


        /// <summary>
        /// Day is the clicked date, start and end the chosen times, and the person and district are
        /// whatever CC_Create found among the selected resources, or null.
        /// </summary>
        internal delegate void CreateDataEvent(DateTime Day, DateTime start, DateTime end, PersonObject po, DistrictObject dis);

        internal delegate void DeleteDataEvent(DataObject[] dObj);

        internal delegate void EditDataEvent(DataObject[] dObj);

        internal event CreateDataEvent Create;
        internal event EditDataEvent Edit;
        internal event DeleteDataEvent Delete;
        internal event EventHandler ParametersChanged;

        /// <summary>
        /// Matches exact runtime types, so a subclass of PersonObject or DistrictObject is not
        /// picked up, and when several resources share a type the last one wins. Example: resources
        /// [CalendarDate for the 3rd, PersonObject p] give Create(3rd, StartTime, EndTime, p,
        /// null). Without a CalendarDate the day falls back to DateTime.Now.
        /// </summary>
        private void CC_Create(DateTime StartTime, DateTime EndTime, ICalendarResource[] CalendarResources)
        {
            PersonObject po = null;
            DistrictObject dis = null;
            DateTime selectedDate = DateTime.Now; // bad but have to have something
            foreach (ICalendarResource CalendarResource in CalendarResources)
            {
                if (CalendarResource.GetType().Equals(typeof (PersonObject)))
                {
                    po = (PersonObject) CalendarResource;
                }
                if (CalendarResource.GetType().Equals(typeof (DistrictObject)))
                {
                    dis = (DistrictObject) CalendarResource;
                }

                if (CalendarResource.GetType().Equals(typeof (CalendarDate)))
                {
                    selectedDate = ((CalendarDate) CalendarResource).ResourceDate;
                }
            }

            Create(selectedDate, StartTime, EndTime, po, dis);
        }

        private void CC_Delete(DataObject[] DataObjects)
        {
            // The array is passed on unchanged to the Delete listeners.
            Delete(DataObjects);
        }

        private void CC_Edit(DataObject[] DataObjects)
        {
            // The array is passed on unchanged to the Edit listeners.
            Edit(DataObjects);
        }

        private void CC_SelectedResourcesChanged(ICalendarResource[] CalendarResources)
        {
            foreach (ICalendarResource CalendarResource in CalendarResources)
            {
                if (CalendarResource.GetType().Equals(typeof (CalendarDate)))
                {
                    var cd = (CalendarDate) CalendarResource;
                    dateTimePickerFromDate.ValueChanged -= dateTimePickerFromDate_ValueChanged;
                    dateTimePickerFromDate.Value = cd.ResourceDate;
                    dateTimePickerFromDate.ValueChanged += dateTimePickerFromDate_ValueChanged;
                }
            }
        }

        private void CC_SelectedColumnChanged(CalendarColumn Col)
        {
            // The handler is detached so syncing the picker to the clicked column does not send a
            // GotoDate back to the calendar.
            dateTimePickerFromDate.ValueChanged -= dateTimePickerFromDate_ValueChanged;
            dateTimePickerFromDate.Value = Col._Date;
            dateTimePickerFromDate.ValueChanged += dateTimePickerFromDate_ValueChanged;
        }

        private void CC_SpanModeChanged(CalendarOptions.SpanModeOptions Mode)
        {
            // Setting SelectedIndex below fires the tab handler, which moves CC to the new page,
            // while this flag keeps it from raising ParametersChanged. A mode outside the three
            // cases leaves the tab unchanged.
            swithWithoutParametersChanged = true;
            switch (Mode)
            {
                case CalendarOptions.SpanModeOptions.Day:
                    tabControlSpanSelector.SelectedIndex = 0;
                    break;
                case CalendarOptions.SpanModeOptions.Week:
                    tabControlSpanSelector.SelectedIndex = 1;
                    break;
                case CalendarOptions.SpanModeOptions.Month:
                    tabControlSpanSelector.SelectedIndex = 2;
                    break;
            }
            // Input is handed back to the calendar after the tab switch, before the flag is
            // cleared.
            CC.Focus();
            CC.Select();
            swithWithoutParametersChanged = false;
        }

        private void comboBoxShowDayAs_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (!Statics.TMCIsRunning)
                return;
            // Indexes 0, 1 and 2 set zoom None, Morning and Afternoon; any other index leaves the
            // zoom as it is.
            switch (comboBoxShowDayAs.SelectedIndex)
            {
                case 0:
                    CC.ZoomMode = CalendarOptions.ZoomModeOptions.None;
                    break;
                case 1:
                    CC.ZoomMode = CalendarOptions.ZoomModeOptions.Morning;
                    break;
                case 2:
                    CC.ZoomMode = CalendarOptions.ZoomModeOptions.Afternoon;
                    break;
            }
        }

        private void CC_ZoomModeChanged(CalendarOptions.ZoomModeOptions Mode)
        {
            // Detached so that writing the combo does not set CC.ZoomMode again; a mode other than
            // these three leaves the combo unchanged.
            comboBoxShowDayAs.SelectedIndexChanged -= comboBoxShowDayAs_SelectedIndexChanged;
            if (Mode == CalendarOptions.ZoomModeOptions.None)
                comboBoxShowDayAs.SelectedIndex = 0;
            if (Mode == CalendarOptions.ZoomModeOptions.Morning)
                comboBoxShowDayAs.SelectedIndex = 1;
            if (Mode == CalendarOptions.ZoomModeOptions.Afternoon)
                comboBoxShowDayAs.SelectedIndex = 2;
            comboBoxShowDayAs.SelectedIndexChanged += comboBoxShowDayAs_SelectedIndexChanged;
        }


        private void cc_ConfigChangedEvent()
        {
            // Reapplies every copied setting, not only the one that changed.
            setCalendarFromConfig();
        }

        private void activityTypes_DataListChanged(object sender, DataListChangedEventArgs e)
        {
            // Any change to the activity-type list asks listeners to reload, with null sender and
            // arguments.
            ParametersChanged(null, null);
        }
    }
}
