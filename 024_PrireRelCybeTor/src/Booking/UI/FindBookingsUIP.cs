/*
 * Builds and runs a screen that searches bookings by date range, status, clinic and dentist, and
 * lists the results. startFunction creates the control, wires its handlers and sets the defaults:
 * today to seven days on, the configured default clinic, the current user as dentist when listed,
 * and the two status shortcut boxes. The search button turns the chosen criteria into a filter
 * list, asks the booking data manager for matching rows, and either replaces or appends to the
 * list view. The handlers share the control in findBookingsControl and the clinic remembered at
 * start, so they only work after startFunction has run.
 */
using PrireRel.Data.Filters;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Booking.UI
{
    using System;
    using System.Windows.Forms;
    using System.Reflection;
    using log4net;
    using PrireRel.Calendar.Interfaces;
    using static PrireRel.Configuration.Statics;
    using PrireRel.Controls;
    using PrireRel.Data;
    using PrireRel.Data.Filters;
    using static PrireRel.Framework.Statics;
    using PrireRel.General;
    using PrireRel.General.Dentist;
    using PrireRel.CybeTor.Controls;
    using PrireRel.CybeTor.Data;
    using PrireRel.CybeTor.Framework;

    public class FindBookingsUIP : BlankContextUIPBase
    {
        /// <summary>
		/// The logger.
		/// </summary>
		public ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Created in startFunction(FunctionArguments) and null before that, so every handler below
        /// relies on that call having happened.
        /// </summary>
        private FindBookingsControl findBookingsControl;
        /// <summary>
        /// Holds the clinic the selector showed right after the control was created, before any
        /// default clinic is applied. Reset restores it when no default clinic is configured.
        /// </summary>
        private PrireRel.CybeTor.Clinic.DL.ClinicObject originalClinic;

        public FindBookingsUIP()
        {
            this.FunctionID = "M4500";
            this.FunctionName = "Aftalesøgning";
        }

        public override void startFunction()
        {
            base.startFunction();
            // The argument overload does all the setup. This overload hands it null, which that
            // overload also passes on to its own base call.
            this.startFunction(null);
        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);
            this.findBookingsControl = new FindBookingsControl();
            // Registers the new control as the screen's main control before any of its parts are
            // configured.
            this.MainControl = this.findBookingsControl;

            this.MenuItemEscapeKey = new CommandBase();
            this.MenuItemEscapeKey.Click += this.MenuItemEscapeKey_Click;

            this.findBookingsControl.listViewResult.ListViewFormat = new FindBookingsListViewFormat();
            this.findBookingsControl.listViewResult.SelectedIndexChanged += this.listView1_SelectedIndexChanged;
            // Called directly with nulls so the "Valgt" label shows 0 at once, without waiting for
            // a selection event.
            this.listView1_SelectedIndexChanged(null, null);
            this.findBookingsControl.buttonSearch.Click += this.buttonSearch_Click;
            this.findBookingsControl.buttonSearch.Enabled = true;
            this.refreshGuiCount();
            // Must run before the default clinic is applied below. Otherwise Reset would restore
            // the configured clinic instead of the selector's own starting one.
            this.originalClinic = this.findBookingsControl.controlClinicSelector2.Clinic;

            if (TMCGeneralConfig.DefaultClinicId.HasValue)
            {
                this.findBookingsControl.controlClinicSelector2.ClinicId = TMCGeneralConfig.DefaultClinicId.Value;
            }
            
            // The handler is hooked only after the default clinic is set, so that assignment is
            // not handled here. The direct call below then binds the dentist list for whichever
            // clinic is now shown.
            this.findBookingsControl.controlClinicSelector2.ClinicChanged += this.controlClinicSelector2_ClinicChanged;
            this.controlClinicSelector2_ClinicChanged(this.findBookingsControl.controlClinicSelector2, new ClinicChangedEventArgs(this.findBookingsControl.controlClinicSelector2.Clinic));

            // Works only because the dentist combo was bound by the call above. If the user is not
            // among that clinic's dentists, the combo keeps whatever Bind selected.
            if (this.findBookingsControl.comboBoxDentist.ContainsValue(TMCUser.UserId))
            {
                this.findBookingsControl.comboBoxDentist.SelectedValue = TMCUser.UserId;
            }

            // The dates are set before the ValueChanged handlers are hooked, so the from/to
            // ordering handlers do not fire during setup.
            this.findBookingsControl.DateTimePickerFromDate.Value = DateTime.Now;
            this.findBookingsControl.DateTimePickerToDate.Value = DateTime.Now.AddDays(7);
            this.findBookingsControl.DateTimePickerFromDate.ValueChanged += this.DateTimePickerFromDate_ValueChanged;
            this.findBookingsControl.DateTimePickerToDate.ValueChanged += this.DateTimePickerToDate_ValueChanged;

            // Both shortcut boxes get the same status keyword list. Each then gets its own default
            // from the user's configured date span for F7 or F8.
            DataManagerFactory.KeywordDataManager.Populate("bookingStatus", this.findBookingsControl.ComboBoxStatusShortcutF7);
            DataManagerFactory.KeywordDataManager.Populate("bookingStatus", this.findBookingsControl.ComboBoxStatusShortcutF8);
            BookingStatusComboBoxHelper.SetDefaultStatusForComboBoxF7(findBookingsControl.ComboBoxStatusShortcutF7,LoggedUserProfile.UserConfig.BookingListStatusComboDateSpanF7);
            BookingStatusComboBoxHelper.SetDefaultStatusForComboBoxF8(findBookingsControl.ComboBoxStatusShortcutF8, LoggedUserProfile.UserConfig.BookingListStatusComboDateSpanF8);

            DataManagerFactory.KeywordDataManager.Populate("bookingStatus", this.findBookingsControl.checkedListBoxStatus, false, true);
            this.findBookingsControl.menuItemAll.Click += this.menuItemAll_Click;
            this.findBookingsControl.menuItemNone.Click += this.menuItemNone_Click;
            this.findBookingsControl.menuItemNotBehov.Click += this.menuItemNotBehov_Click;
            this.findBookingsControl.menuItemBehov.Click += this.menuItemBehov_Click;

            // ItemCheck keeps the search button enabled only while at least one status is, or is
            // about to be, checked.
            this.findBookingsControl.checkedListBoxStatus.DoubleClick += this.checkedListBoxStatus_DoubleClick;
            this.findBookingsControl.checkedListBoxStatus.ItemCheck += this.checkedListBoxStatus_ItemCheck;

            this.findBookingsControl.contextMenuStatus.Popup += this.ContextMenuStatus_Popup;
            this.findBookingsControl.menuItemRemoveFromList.Click += this.menuItemRemoveFromList_Click;
            this.findBookingsControl.contextMenuResult.Popup += this.contextMenuResult_Popup;
            this.findBookingsControl.listViewResult.KeyDown += this.listViewResult_KeyDown;

            this.findBookingsControl.menuItemReset.Click += this.menuItemReset_Click;

            // All ten date buttons share one handler, which tells them apart by comparing the
            // sender with each button.
            this.findBookingsControl.buttonStartDateReverseFast.Click += this.buttonDateNavi_Click;
            this.findBookingsControl.buttonStartDateReverse.Click += this.buttonDateNavi_Click;
            this.findBookingsControl.buttonStartDateNow.Click += this.buttonDateNavi_Click;
            this.findBookingsControl.buttonStartDateForward.Click += this.buttonDateNavi_Click;
            this.findBookingsControl.buttonStartDateForwardFast.Click += this.buttonDateNavi_Click;

            this.findBookingsControl.buttonToDateReverseFast.Click += this.buttonDateNavi_Click;
            this.findBookingsControl.buttonToDateReverse.Click += this.buttonDateNavi_Click;
            this.findBookingsControl.buttonToDateNow.Click += this.buttonDateNavi_Click;
            this.findBookingsControl.buttonToDateForward.Click += this.buttonDateNavi_Click;
            this.findBookingsControl.buttonToDateForwardFast.Click += this.buttonDateNavi_Click;

            // Each change is passed with the user configuration to the helper. The "as" cast
            // yields null if the sender is not a PrireRel ComboBox.
            findBookingsControl.ComboBoxStatusShortcutF7.SelectedValueChanged += (sender, eventArgs) =>
                {
                    BookingStatusComboBoxHelper.HandleF7ComboBoxChangeDateSpan(LoggedUserProfile.UserConfig, sender as PrireRel.Controls.ComboBox);
                };

            findBookingsControl.ComboBoxStatusShortcutF8.SelectedValueChanged += (sender, eventArgs) =>
                {
                    BookingStatusComboBoxHelper.HandleF8ComboBoxChangeDateSpan(LoggedUserProfile.UserConfig, sender as PrireRel.Controls.ComboBox);
                };
        }

		
        /// <summary>
        /// Handle the date navigation button click events.
        /// </summary>
        /// <param name="sender">The navigation button sending the event</param>
        /// <param name="e">The EventArgs for the event</param>
        private void buttonDateNavi_Click(object sender, EventArgs e)
        {
            // Fast reverse on the from date goes to the first of the month, or back one month when
            // already on the first. For example, 17 March becomes 1 March, and 1 March becomes 1
            // February.
            if (sender.Equals(findBookingsControl.buttonStartDateReverseFast))
            {
                DateTime fromDate = this.findBookingsControl.DateTimePickerFromDate.Value;
                if (fromDate.Day > 1)
                {
                    // Building a new DateTime from year, month and day drops the time of day, so
                    // the result is midnight.
                    this.findBookingsControl.DateTimePickerFromDate.Value = new DateTime(fromDate.Year, fromDate.Month, 1);
                }
                else
                {
                    this.findBookingsControl.DateTimePickerFromDate.Value = fromDate.AddMonths(-1);
                }
            }
            else if (sender.Equals(findBookingsControl.buttonStartDateReverse))
            {
                this.findBookingsControl.DateTimePickerFromDate.Value = this.findBookingsControl.DateTimePickerFromDate.Value.AddDays(-1);
            }
            else if (sender.Equals(findBookingsControl.buttonStartDateNow))
            {
                this.findBookingsControl.DateTimePickerFromDate.Value = DateTime.Now;
            }
            else if (sender.Equals(findBookingsControl.buttonStartDateForward))
            {
                this.findBookingsControl.DateTimePickerFromDate.Value = this.findBookingsControl.DateTimePickerFromDate.Value.AddDays(1);
            }
            else if (sender.Equals(findBookingsControl.buttonStartDateForwardFast))
            {
                // Goes to the first of the next month. For example, 17 March and 31 March both
                // become 1 April. Starting from day 1 avoids AddMonths clamping the day.
                this.findBookingsControl.DateTimePickerFromDate.Value = new DateTime(this.findBookingsControl.DateTimePickerFromDate.Value.Year, this.findBookingsControl.DateTimePickerFromDate.Value.Month, 1).AddMonths(1);
            }
            else if (sender.Equals(findBookingsControl.buttonToDateReverseFast))
            {
                // Fast reverse on the to date always lands on the last day of the previous month.
                // For example, 15 March steps back to 15 February; the first of February plus a
                // month minus a day is 28 February (non-leap year), so the result is 28 February
                // at midnight.
                DateTime toDate = this.findBookingsControl.DateTimePickerToDate.Value.AddMonths(-1);
                DateTime endDate = new DateTime(toDate.Year, toDate.Month, 1).AddMonths(1).AddDays(-1);
                int day = endDate.Day;
                this.findBookingsControl.DateTimePickerToDate.Value = new DateTime(toDate.Year, toDate.Month, day);
            }
            else if (sender.Equals(findBookingsControl.buttonToDateReverse))
            {
                this.findBookingsControl.DateTimePickerToDate.Value = this.findBookingsControl.DateTimePickerToDate.Value.AddDays(-1);
            }
            else if (sender.Equals(findBookingsControl.buttonToDateNow))
            {
                this.findBookingsControl.DateTimePickerToDate.Value = DateTime.Now;
            }
            else if (sender.Equals(findBookingsControl.buttonToDateForward))
            {
                this.findBookingsControl.DateTimePickerToDate.Value = this.findBookingsControl.DateTimePickerToDate.Value.AddDays(1);
            }
            else if (sender.Equals(findBookingsControl.buttonToDateForwardFast))
            {
                // The day found here is the last day of the current month: the first of the month,
                // plus one month, minus one day. For April that gives 30.
                int day = new DateTime(this.findBookingsControl.DateTimePickerToDate.Value.Year, this.findBookingsControl.DateTimePickerToDate.Value.Month, 1).AddMonths(1).AddDays(-1).Day;
                // If the to date is before month end, it moves to month end; otherwise it moves to
                // the end of the next month. For example, 10 April becomes 30 April, while 30
                // April becomes 30 May and then 31 May.
                if (this.findBookingsControl.DateTimePickerToDate.Value.Day < day)
                {
                    this.findBookingsControl.DateTimePickerToDate.Value = new DateTime(this.findBookingsControl.DateTimePickerToDate.Value.Year, this.findBookingsControl.DateTimePickerToDate.Value.Month, day);
                }
                else
                {
                    // AddMonths may clamp the day, but only the month and year of the result are
                    // used, so clamping does not matter here.
                    DateTime newToDate = this.findBookingsControl.DateTimePickerToDate.Value.AddMonths(1);
                    DateTime newEndDate = new DateTime(newToDate.Year, newToDate.Month, 1).AddMonths(1).AddDays(-1);
                    int endDay = newEndDate.Day;
                    this.findBookingsControl.DateTimePickerToDate.Value = new DateTime(newToDate.Year, newToDate.Month, endDay);
                }
            }
        }

        private void menuItemReset_Click(object sender, EventArgs e)
        {
            // Clears results and returns the dates, clinic, shortcut boxes, append box and status
            // list to their starting values. ClinicChanged is hooked by now, so a change event
            // raised by the selector here rebinds the dentist list.
            this.findBookingsControl.listViewResult.Items.Clear();
            this.refreshGuiCount();
            this.findBookingsControl.DateTimePickerFromDate.Value = DateTime.Now;
            this.findBookingsControl.DateTimePickerToDate.Value = DateTime.Now.AddDays(7);

            if (TMCGeneralConfig.DefaultClinicId.HasValue)
            {
                findBookingsControl.controlClinicSelector2.ClinicId = TMCGeneralConfig.DefaultClinicId.Value;
            }
            else
            {
                findBookingsControl.controlClinicSelector2.Clinic = this.originalClinic;
            }

            BookingStatusComboBoxHelper.SetDefaultStatusForComboBoxF7(findBookingsControl.ComboBoxStatusShortcutF7, LoggedUserProfile.UserConfig.BookingListStatusComboDateSpanF7);
            BookingStatusComboBoxHelper.SetDefaultStatusForComboBoxF8(findBookingsControl.ComboBoxStatusShortcutF8, LoggedUserProfile.UserConfig.BookingListStatusComboDateSpanF8);

            this.findBookingsControl.checkBoxAppend.Checked = false;
            this.findBookingsControl.checkedListBoxStatus.CheckAll();
        }

        private void ContextMenuStatus_Popup(object sender, EventArgs e)
        {
            // Each menu entry is enabled only when choosing it would change the checks. "None"
            // needs something checked, and "All" needs something unchecked.
            this.findBookingsControl.menuItemNone.Enabled = this.findBookingsControl.checkedListBoxStatus.CheckedItems.Count > 0;
            this.findBookingsControl.menuItemAll.Enabled = !(this.findBookingsControl.checkedListBoxStatus.Items.Count == this.findBookingsControl.checkedListBoxStatus.CheckedItems.Count);
            this.findBookingsControl.menuItemBehov.Enabled = false;
            // The "Behov" entry differs from the current state when any Behov status is unchecked
            // or any other status is checked. The loop stops at the first such item. Iterating
            // over a copy of Items keeps the loop independent of the live collection.
            foreach (KeywordItem ki in new System.Collections.ArrayList(this.findBookingsControl.checkedListBoxStatus.Items))
            {
                int index = this.findBookingsControl.checkedListBoxStatus.Items.IndexOf(ki);
                if (this.isBehov(ki))
                {
                    if (!this.findBookingsControl.checkedListBoxStatus.GetItemChecked(index))
                    {
                        this.findBookingsControl.menuItemBehov.Enabled = true;
                        break;
                    }
                }
                else if (this.findBookingsControl.checkedListBoxStatus.GetItemChecked(index))
                {
                    this.findBookingsControl.menuItemBehov.Enabled = true;
                    break;
                }
            }

            // The mirror test for the "not Behov" entry. For example, with statuses 100 and 300
            // and only 100 checked, "Behov" stays disabled and "not Behov" is enabled.
            this.findBookingsControl.menuItemNotBehov.Enabled = false;
            foreach (KeywordItem ki in new System.Collections.ArrayList(this.findBookingsControl.checkedListBoxStatus.Items))
            {
                int index = this.findBookingsControl.checkedListBoxStatus.Items.IndexOf(ki);
                if (this.isBehov(ki))
                {
                    if (this.findBookingsControl.checkedListBoxStatus.GetItemChecked(index))
                    {
                        this.findBookingsControl.menuItemNotBehov.Enabled = true;
                        break;
                    }
                }
                else if (!this.findBookingsControl.checkedListBoxStatus.GetItemChecked(index))
                {
                    this.findBookingsControl.menuItemNotBehov.Enabled = true;
                    break;
                }
            }
        }

        /// <summary>
        /// ItemCheck fires before the item's state changes. So the changing item is judged by
        /// e.NewValue, and every other item by its current check.
        /// </summary>
        private void checkedListBoxStatus_ItemCheck(object sender, ItemCheckEventArgs e)
        {

            // The button starts disabled and is turned back on at the first item that will be
            // checked. For example, if only item 2 is checked and the user unchecks it, nothing
            // matches and the button stays off. An empty list also leaves it off.
            this.findBookingsControl.buttonSearch.Enabled = false;
            for (int i = 0; i < this.findBookingsControl.checkedListBoxStatus.Items.Count; i++)
            {
                if (i.Equals(e.Index))
                {
                    if (e.NewValue == CheckState.Checked)
                    {
                        this.findBookingsControl.buttonSearch.Enabled = true;
                        return;
                    }
                }
                else
                {
                    if (this.findBookingsControl.checkedListBoxStatus.GetItemChecked(i))
                    {
                        this.findBookingsControl.buttonSearch.Enabled = true;
                        return;
                    }
                }
            }
        }

        private void controlClinicSelector2_ClinicChanged(Object sender, ClinicChangedEventArgs args)
        {
            PrireRel.CybeTor.Clinic.DL.ClinicObject selectedClinic = args.Clinic;

            // Remembers the dentist choice before rebinding, because Bind replaces the combo's
            // contents.
            object selectedValue = this.findBookingsControl.comboBoxDentist.SelectedValue;

            // With no clinic, all dentists are offered and the tooltip is cleared. Otherwise the
            // list is limited by a filter on the clinic's id, and the tooltip shows the clinic
            // name.
            if (selectedClinic == null)
            {
                this.findBookingsControl.comboBoxDentist.Bind(DataManagerFactory.DentistDataManager.GetDataList(), "Name", "Alle");
                this.findBookingsControl.toolTip1.SetToolTip(this.findBookingsControl.controlClinicSelector2, "");
            }
            else
            {
                this.findBookingsControl.toolTip1.SetToolTip(this.findBookingsControl.controlClinicSelector2, selectedClinic.Name);
                DentistClinicFilter filter = new DentistClinicFilter(selectedClinic.ClinicId);
                this.findBookingsControl.comboBoxDentist.Bind(DataManagerFactory.DentistDataManager.GetDataList(filter), "Name", "Alle");
            }

            // The previous dentist is restored only if they exist in the new list. Otherwise the
            // combo keeps whatever Bind selected.
            if (selectedValue != null)
            {
                if (this.findBookingsControl.comboBoxDentist.ContainsValue(selectedValue))
                {
                    this.findBookingsControl.comboBoxDentist.SelectedValue = selectedValue;
                }
            }
        }

        /// <summary>
		/// Double click mark all and "unmark" all.
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void checkedListBoxStatus_DoubleClick(object sender, EventArgs e)
        {
            // Toggles the list: anything unchecked means check all; all checked means uncheck all.
            // An empty list has equal counts (0 and 0), so it takes the uncheck branch.
            if (this.findBookingsControl.checkedListBoxStatus.CheckedItems.Count != this.findBookingsControl.checkedListBoxStatus.Items.Count)
            {
                this.findBookingsControl.checkedListBoxStatus.CheckAll();
            }
            else
            {
                this.findBookingsControl.checkedListBoxStatus.UnCheckAll();
            }
        }

        private void menuItemBehov_Click(object sender, EventArgs e)
        {
            // Sets every item to checked exactly when isBehov says so, leaving only those statuses
            // selected. Each item's value must parse as an int, or int.Parse throws.
            foreach (KeywordItem ki in new System.Collections.ArrayList(this.findBookingsControl.checkedListBoxStatus.Items))
            {
                int val = int.Parse(ki.Value);
                int index = this.findBookingsControl.checkedListBoxStatus.Items.IndexOf(ki);
                this.findBookingsControl.checkedListBoxStatus.SetItemChecked(index, this.isBehov(ki));
            }
        }

        private void menuItemNotBehov_Click(object sender, EventArgs e)
        {
            // The inverse of menuItemBehov_Click: checks exactly the statuses outside the isBehov
            // range.
            foreach (KeywordItem ki in new System.Collections.ArrayList(this.findBookingsControl.checkedListBoxStatus.Items))
            {
                int val = int.Parse(ki.Value);
                int index = this.findBookingsControl.checkedListBoxStatus.Items.IndexOf(ki);
                this.findBookingsControl.checkedListBoxStatus.SetItemChecked(index, !this.isBehov(ki));
            }
        }

        /// <summary>
        /// A status counts as Behov when its numeric value lies in the inclusive range 0 to 199. So
        /// 0 and 199 match, while 200 and any negative value do not.
        /// </summary>
        private bool isBehov(KeywordItem ki)
        {
            int i = int.Parse(ki.Value);
            if ((i >= 0) && (i <= 199))
            {
                return true;
            }
            return false;
        }

        private void menuItemNone_Click(object sender, EventArgs e)
        {
            this.findBookingsControl.checkedListBoxStatus.UnCheckAll();
        }

        private void menuItemAll_Click(object sender, EventArgs e)
        {
            this.findBookingsControl.checkedListBoxStatus.CheckAll();
        }
        
        private void DateTimePickerToDate_ValueChanged(object sender, EventArgs e)
		{
            // Keeps the from date on or before the to date, comparing whole days only, so two
            // times on the same day never trigger it. For example, if the to date is set to 3 May
            // while the from date is 5 May, the from date becomes 3 May with the to date's time.
            // The from handler then finds the order valid, so the two handlers do not loop.
            if (this.findBookingsControl.DateTimePickerToDate.Value.Date < this.findBookingsControl.DateTimePickerFromDate.Value.Date)
            {
                this.findBookingsControl.DateTimePickerFromDate.Value = this.findBookingsControl.DateTimePickerToDate.Value;
            }
        }

        private void DateTimePickerFromDate_ValueChanged(object sender, EventArgs e)
        {            
            // The mirror rule: a from date moved past the to date pulls the to date along with it.
            if (this.findBookingsControl.DateTimePickerFromDate.Value.Date > this.findBookingsControl.DateTimePickerToDate.Value.Date)
            {
                this.findBookingsControl.DateTimePickerToDate.Value = this.findBookingsControl.DateTimePickerFromDate.Value;
            }
        }

        private void buttonSearch_Click(object sender, EventArgs e)
        {
            // With append unchecked the old rows are cleared first. With append checked the new
            // rows are added after the existing ones.
            if (!this.findBookingsControl.checkBoxAppend.Checked)
            {
                this.findBookingsControl.listViewResult.Items.Clear();
            }
            this.refreshGuiCount();
            // The button is disabled while the query runs and re-enabled once the list is filled.
            this.findBookingsControl.buttonSearch.Enabled = false;
            DataFilterList filters = new DataFilterList();
            
            DateTime fromDate = this.findBookingsControl.DateTimePickerFromDate.Value;
            DateTime toDate = this.findBookingsControl.DateTimePickerToDate.Value;

            // The picker values are passed with their time of day. How the bounds are applied is
            // left to SingleFieldDateRangeFilter.
            filters.Add(new SingleFieldDateRangeFilter("startTime", fromDate, toDate));

            // A status filter is added only when some statuses are unchecked. All checked means no
            // status restriction. For example, with 5 of 8 checked, the filter carries those 5
            // values.
            if (this.findBookingsControl.checkedListBoxStatus.CheckedItems.Count != this.findBookingsControl.checkedListBoxStatus.Items.Count)
            {
                System.Collections.Generic.List<int> l = new System.Collections.Generic.List<int>();
                foreach (KeywordItem ki in this.findBookingsControl.checkedListBoxStatus.CheckedItems)
                {
                    int a = int.Parse(ki.Value);
                    l.Add(a);
                }
                filters.Add(new SingleFieldMultiValueFilter("status", l));
            }

            if (this.findBookingsControl.controlClinicSelector2.ClinicSelected)
            {
                // The clinic id is turned into a string by concatenation with an empty string
                // before being passed to the filter.
                filters.Add(new BookingClinicFilter(this.findBookingsControl.controlClinicSelector2.Clinic.ClinicId + "", DataManagerFactory.ChairDataManager));
            }
            // Index 0 is treated as no dentist choice. Any later entry adds a filter on the
            // selected value parsed as an int.
            if (this.findBookingsControl.comboBoxDentist.SelectedIndex > 0)
            {
                filters.Add(new BookingOtherDentistsFilter(int.Parse(this.findBookingsControl.comboBoxDentist.SelectedValue.ToString())));
            }

            DataList datalist =  DataManagerFactory.BookingDataManager.GetDataList(filters);
            // The append flag is passed on, so Populate knows whether to add to the rows already
            // shown.
            this.findBookingsControl.listViewResult.Populate(datalist, this.findBookingsControl.checkBoxAppend.Checked);
            this.refreshGuiCount();
            this.findBookingsControl.buttonSearch.Enabled = true;
        }

        private void contextMenuResult_Popup(object sender, EventArgs e)
        {
            // Enabled whenever the list has rows, even if none is selected. Removing then simply
            // does nothing.
            this.findBookingsControl.menuItemRemoveFromList.Enabled = this.findBookingsControl.listViewResult.Items.Count > 0;
        }

        private void menuItemRemoveFromList_Click(object sender, EventArgs e)
        {
            // Iterates over a copy because removing items changes the live SelectedItems
            // collection.
            foreach (ListViewItem item in new System.Collections.ArrayList(this.findBookingsControl.listViewResult.SelectedItems))
            {
                this.findBookingsControl.listViewResult.Items.Remove(item);
            }
        }

        /// <summary>
        /// F7 and F8 give the selected bookings the status chosen in their shortcut box, as the
        /// booking list does, and the rows show it.
        /// </summary>
        private void listViewResult_KeyDown(object sender, KeyEventArgs e)
        {
            // Any key other than F7 or F8 picks no box and returns without change.
            PrireRel.Controls.ComboBox comboBox = e.KeyCode == Keys.F7 ? this.findBookingsControl.ComboBoxStatusShortcutF7 : e.KeyCode == Keys.F8 ? this.findBookingsControl.ComboBoxStatusShortcutF8 : null;
            if (comboBox == null)
            {
                return;
            }
            // For each selected booking, the status is set on the object, saved through the data
            // manager, and then the row is redrawn from that object. The box's selected value must
            // parse as an int.
            foreach (BookingObject booking in this.findBookingsControl.listViewResult.SelectedDataObjects)
            {
                booking.Status = int.Parse(comboBox.SelectedValue.ToString());
                DataManagerFactory.BookingDataManager.Update(booking);
                this.findBookingsControl.listViewResult.Rebuild(booking);
            }
        }

        private void refreshGuiCount()
        {
            // Shows the number of rows currently in the result list. It is called after clearing
            // and after each search.
            this.findBookingsControl.LabelTotalNumber.Text ="Total : " + this.findBookingsControl.listViewResult.Items.Count;
        }
        /// <summary>
        /// Shows how many rows are selected. It runs on each selection change and once at startup.
        /// </summary>
        private void listView1_SelectedIndexChanged(object sender, EventArgs e)
        {
            this.findBookingsControl.LabelNumSelected.Text = "Valgt : " + this.findBookingsControl.listViewResult.SelectedItems.Count;
        }

        private void MenuItemEscapeKey_Click(object sender, EventArgs e)
        {
            // Bound to the escape command created in startFunction.
            this.Close();
        }

        public override void Dispose()
        {
            base.Dispose();
        }
    }
}
