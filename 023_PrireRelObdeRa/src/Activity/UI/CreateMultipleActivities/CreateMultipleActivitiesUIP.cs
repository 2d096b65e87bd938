/*
 * Books one activity for each checked person in a list, either by asking the activity data manager
 * for free time slots or by placing bookings back to back from a chosen start time. startFunction
 * builds the control, fills the person list from the passed arguments and loads the combo boxes
 * with defaults before wiring the event handlers, so every handler depends on it having run first.
 * The selected tab decides the path: save sends tab 0 to BookWithAvailabilityCheck and tab 1 to
 * BookWithoutAvailabilityCheck, and the tab handler switches the time pickers on or off to match.
 * Both booking methods return null after a message when an input check fails, which makes save
 * stop without completing; otherwise the created activities are listed in a dialog, optionally
 * printed, and the function reports successful completion.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using PrireRel.ObdeRa.Framework;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using static PrireRel.Framework.Statics;
using PrireRel.General;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Activity.UI.Calendar;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.District.DL;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.ObdeRa.LocalArea.DL;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.Relation.DL;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Class.DL;


namespace PrireRel.ObdeRa.Activity.UI.CreateMultipleActivities
{
    public class CreateMultipleActivitiesUIP : BaseUIPThreaded
    {
        /// <summary>
        /// The screen control, created in startFunction; every handler and helper reads its
        /// widgets, so none of them may run before startFunction.
        /// </summary>
        private ctrlCreateMultipleActivities ctrl;
        private ActivityConfig ac;
        /// <summary>
        /// Calendar settings; only the weekend flags are read here, to show or hide the Saturday
        /// and Sunday checkboxes that feed the day mask.
        /// </summary>
        private CalendarConfig cc;
        private DistrictDataManager ddm;
        /// <summary>
        /// Person data manager passed to LocalAreaObject.ActiveDentists when the specialist boxes
        /// are filled for a specific local area.
        /// </summary>
        private PersonDataManager pdm;
        /// <summary>
        /// Logger for the search criteria and the time slots returned by the availability search,
        /// all written at debug level.
        /// </summary>
        private static log4net.ILog log = log4net.LogManager.GetLogger (MethodBase.GetCurrentMethod().DeclaringType);

        public CreateMultipleActivitiesUIP()
        {
            FunctionID = "F9110";
            FunctionName = "Opret aktiviteter";
        }

        #region Events
        /// <summary>
        /// Parameterless entry point; delegates with null arguments, so the person list starts
        /// empty and only the combo boxes get filled.
        /// </summary>
        public override void startFunction()
        {
            startFunction(null);
        }

        /// <summary>
        /// Setup order matters: the control must exist before any box is filled, the local area
        /// must be chosen before the district and person boxes are populated from it, and handlers
        /// are attached near the end so that setting defaults does not fire them.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            cc = (CalendarConfig)(ConfigFactory.configuration(CalendarConfig.ConfigID));
            ac = (ActivityConfig)(ConfigFactory.configuration(ActivityConfig.ConfigID));
            ddm = (DistrictDataManager)DataManagerFactory.districtDataManager;
            pdm = (PersonDataManager)DataManagerFactory.personDataManager;

            ctrl = new ctrlCreateMultipleActivities();
            MainControl = ctrl;
            ctrl.listViewChildren.ListViewFormat = new MultiActivitiesViewFormat();

            ctrl.checkBoxSaturday.Visible = cc.ShowSaturday;
            ctrl.checkBoxSunday.Visible = cc.ShowSunday;

            List<IPerson> adults = new List<IPerson>();
            if (args != null)
            {
                // The value is read with "as", so it must enumerate IPerson objects; each one is
                // added directly to the bookable list.
                if (args.Contains("childAndParentObjects"))
                {
                    adults.AddRange(args["childAndParentObjects"] as IEnumerable<IPerson>);
                }
                if (args.Contains("classObjects"))
                {
                    // Each class in the array adds its children, but classes reporting zero
                    // children are skipped without a lookup.
                    foreach (ClassObject co in (ClassObject[])args["classObjects"])
                    {
                        if (co.NumberOfChildren > 0)
                        {
                            adults.AddRange(RelationHelper.GetChildrenFromClass(co));
                        }
                    }
                }
            }
            // Every loaded person starts checked, so by default all of them get a booking.
            ctrl.listViewChildren.Populate(adults);
            ctrl.listViewChildren.CheckAllItems();

            // Default location and chair
            GeneralConfig config = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);

            // Booking type and status
            DataManagerFactory.activityTypeDataManager.GetDataList(new DataFilterList()
            {
                new SingleFieldFilter("isArchived", false),
                new SingleFieldNotFilter("bookingCategory", (int)BookingCategory.Special)
            }).Populate(ctrl.comboBoxActivityType, "Description");
            DataManagerFactory.keywordManager.Populate("bookingStatus", ctrl.comboBoxActivityStatus);
            // save parses this box's selected value for every activity, so the first status is
            // selected whenever the keyword list has entries.
            if (ctrl.comboBoxActivityStatus.Items.Count > 0)
            {
                ctrl.comboBoxActivityStatus.SelectedIndex = 0;
            }
            ctrl.textBoxDuration.Text = "5"; // Enable Create button

            // Local area combobox
            ctrl.comboBoxLocalArea.Bind(DataManagerFactory.localAreaDataManager.GetDataList(new SingleFieldFilter("isActive", true)), "Name", string.Empty);
            // A configured id of -1 picks the first entry; any other id is selected only when the
            // box holds that value, otherwise the selection left by binding stays.
            if (config.DefaultLocalAreaId == -1)
            {
                ctrl.comboBoxLocalArea.SelectedIndex = 0;
            }
            else if (ctrl.comboBoxLocalArea.ContainsValue(config.DefaultLocalAreaId.ToString()))
            {
                ctrl.comboBoxLocalArea.SelectedValue = config.DefaultLocalAreaId.ToString();
            }

            // District combobox
            PopulateDistrictComboBoxes();
            // DefaultChairId is nullable; the district box holds chair ids as values, so the
            // configured chair is preselected only when it is among the districts just loaded for
            // the chosen local area.
            if (config.DefaultChairId != null && ctrl.comboBoxDistrict.ContainsValue(config.DefaultChairId.Value.ToString()))
            {
                ctrl.comboBoxDistrict.SelectedValue = config.DefaultChairId.Value.ToString();
            }

            // Dentist combobox
            this.PopulatePersonComboBoxes();
            if (ctrl.comboBoxSpecialist.Items.Count > 0)
            {
                if (ctrl.comboBoxSpecialist.ContainsValue(TMCUser.UserId.ToString()))
                {
                    ctrl.comboBoxSpecialist.SelectedValue = TMCUser.UserId.ToString();
                }
                else
                {
                    ctrl.comboBoxSpecialist.SelectedIndex = 0;
                }
            }
            if (ctrl.comboBoxSpecialistNoAvailability.Items.Count > 0)
            {
                if (ctrl.comboBoxSpecialistNoAvailability.ContainsValue(TMCUser.UserId.ToString()))
                {
                    ctrl.comboBoxSpecialistNoAvailability.SelectedValue = TMCUser.UserId.ToString();
                }
                else
                {
                    ctrl.comboBoxSpecialistNoAvailability.SelectedIndex = 0;
                }
            }

            // Meeting time checkbox
            ctrl.checkBoxMeetingTime.Checked = false;
            ctrl.dateTimePickerMeetingTime.Enabled = false;
            ctrl.checkBoxMeetingTime.CheckedChanged += new EventHandler(checkBoxMeetingTime_CheckedChanged);

            // Not available options
            DataManagerFactory.keywordManager.Populate("preferredTime", ctrl.comboBoxHourMask, null);
            DataManagerFactory.keywordManager.Populate("preferredEqualWeeks", ctrl.comboBoxWeekMask, null);
            // The week mask starts on its third entry and the hour mask on its first; both
            // selected values are parsed as integers for the availability search, so each box
            // needs a selection.
            ctrl.comboBoxWeekMask.SelectedIndex = 2;
            ctrl.comboBoxHourMask.SelectedIndex = 0;

            ctrl.comboBoxLocalArea.SelectedIndexChanged += new EventHandler(comboBoxLocalArea_SelectedIndexChanged); // Event must be added after default local area has been set.
            // Both create buttons go through save and differ only in whether the created bookings
            // are printed.
            ctrl.buttonCreate.Click += new EventHandler(buttonSave_Click);
            ctrl.buttonCreateAndPrint.Click += new EventHandler(buttonCreateAndPrint_Click);
            ctrl.buttonCancel.Click += new EventHandler(buttonCancel_Click);
            // Any content change re-runs validation to enable or disable the Create button.
            ctrl.guiWatcher1.ContentChanged += new EventHandler(guiWatcher1_ContentChanged);
            ctrl.tabControl1.SelectedIndexChanged += new EventHandler(tabControl1_SelectedIndexChanged);


            // Sets the initial Create button state from the control's validation before the user
            // changes anything; NoTimeMode is then applied as for tab 0.
            if (ctrl.validateInput(true))
            {
                ctrl.buttonCreate.Enabled = true;
            }
            else
            {
                ctrl.buttonCreate.Enabled = false;
            }
            NoTimeMode();
        }

        /// <summary>
        /// Local area entry 0 gives both district boxes every active district; any other entry
        /// gives only that area's active districts. Both boxes always receive the same list, one
        /// for each booking tab.
        /// </summary>
        private void PopulateDistrictComboBoxes()
        {
            // District combobox
            if (ctrl.comboBoxLocalArea.SelectedIndex == 0)
            {
                ctrl.comboBoxDistrict.Bind(DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("isActive", true)), "Name");
                ctrl.comboBoxDistrictNoAvailability.Bind(DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("isActive", true)), "Name");
            }
            else
            {
                LocalAreaObject lao = (LocalAreaObject)ctrl.comboBoxLocalArea.SelectedItem;

                DataManagerFactory.districtDataManager.Populate(ctrl.comboBoxDistrict, lao.ActiveDistricts(DataManagerFactory.districtDataManager), "Name");
                DataManagerFactory.districtDataManager.Populate(ctrl.comboBoxDistrictNoAvailability, lao.ActiveDistricts(DataManagerFactory.districtDataManager), "Name");
            }
        }

        /// <summary>
        /// Mirrors PopulateDistrictComboBoxes for people: entry 0 binds all active persons,
        /// otherwise the selected area's active dentists are fetched once and the same list fills
        /// both boxes.
        /// </summary>
        private void PopulatePersonComboBoxes()
        {
            // Dentist combobox
            if (ctrl.comboBoxLocalArea.SelectedIndex == 0)
            {
                ctrl.comboBoxSpecialist.Bind(DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)), "Name");
                ctrl.comboBoxSpecialistNoAvailability.Bind(DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)), "Name");
            }
            else
            {
                LocalAreaObject lao = (LocalAreaObject)ctrl.comboBoxLocalArea.SelectedItem;
                ArrayList list = lao.ActiveDentists(pdm);

                DataManagerFactory.personDataManager.Populate(ctrl.comboBoxSpecialist, list, "Name");
                DataManagerFactory.personDataManager.Populate(ctrl.comboBoxSpecialistNoAvailability, list, "Name");
            }
        }

        /// <summary>
        /// Keeps the meeting picker usable only while its checkbox is checked; TimeMode and
        /// NoTimeMode also set it when the tab changes.
        /// </summary>
        private void checkBoxMeetingTime_CheckedChanged(object sender, EventArgs e)
        {
            ctrl.dateTimePickerMeetingTime.Enabled = ctrl.checkBoxMeetingTime.Checked;
        }

        public override void Dispose()
        {
            base.Dispose();
        }

        /// <summary>
        /// Builds a bit mask with one bit per checked weekday, Sunday as bit 0 up to Saturday as
        /// bit 6; e.g. Monday, Wednesday and Friday give 2 + 8 + 32 = 42.
        /// </summary>
        private int calcDayMask()
        {
            int dayMask = 0;
            if (ctrl.checkBoxSunday.Checked)
                dayMask += 1;
            if (ctrl.checkBoxMonday.Checked)
                dayMask += 2;
            if (ctrl.checkBoxTuesday.Checked)
                dayMask += 4;
            if (ctrl.checkBoxWednesday.Checked)
                dayMask += 8;
            if (ctrl.checkBoxThursday.Checked)
                dayMask += 16;
            if (ctrl.checkBoxFriday.Checked)
                dayMask += 32;
            if (ctrl.checkBoxSaturday.Checked)
                dayMask += 64;
            return dayMask;
        }

        /// <summary>
        /// Both mask helpers parse the combo box's selected value as an integer, so the box must
        /// have a selection whose value is numeric.
        /// </summary>
        private int calcWeekMask()
        {
            return int.Parse(ctrl.comboBoxWeekMask.SelectedValue.ToString());
        }

        private int calcHourMask()
        {
            return int.Parse(ctrl.comboBoxHourMask.SelectedValue.ToString());
        }

        /// <summary>
        /// The Create button state is re-evaluated on every tab switch; then tab 0 turns the time
        /// inputs off and any other tab turns them on.
        /// </summary>
        private void tabControl1_SelectedIndexChanged(object sender, EventArgs e)
        {
            guiWatcher1_ContentChanged(null, null);

            if (ctrl.tabControl1.SelectedIndex == 0)
            {
                //time is uninteresting
                NoTimeMode();
            }

            else
            {
                //time is interesting!
                TimeMode();
            }
        }

        /// <summary>
        /// Disabling only locks the pickers; they keep their values, and BookWithAvailabilityCheck
        /// still reads the time picker as the search start.
        /// </summary>
        private void NoTimeMode()
        {
            //if notimemode, we dont need to set a time nor a meeting time.;
            ctrl.dateTimePickerTime.Enabled = false;
            ctrl.dateTimePickerMeetingTime.Enabled = false;
            ctrl.checkBoxMeetingTime.Enabled = false;
        }

        /// <summary>
        /// Restores what NoTimeMode turned off; the checkbox's own handler does not fire here
        /// because its value does not change, so the meeting picker state is set directly.
        /// </summary>
        private void TimeMode()
        {
            ctrl.dateTimePickerTime.Enabled = true;
            ctrl.checkBoxMeetingTime.Enabled = true;
            ctrl.dateTimePickerMeetingTime.Enabled = ctrl.checkBoxMeetingTime.Checked; // Checks if meeting time checkbox already has been clicked
        }

        private void buttonSave_Click(object sender, EventArgs e)
        {
            save(false);
        }

        /// <summary>
        /// Shared by both create buttons; print only adds a call to PrintHelper after the result
        /// dialog closes.
        /// </summary>
        private void save(bool print)
        {
            //validate the listview of checked children...
            if (ctrl.listViewChildren.CheckedItems.Count == 0)
            {
                System.Windows.Forms.MessageBox.Show(MainControl, "Ingen valgt!", "",
                    System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk);
                return;
            }

            // Only the date part is compared, so any time today counts as today and is not treated
            // as past.
            DateTime selected = ctrl.dateTimePickerDate.Value;
            selected = selected.Date;

            //Check for historical data
            if (selected.CompareTo(DateTime.Now.Date) < 0 &&
                Microsoft.VisualBasic.Interaction.MsgBox("Valgt dato ligger før dags dato. Fortsæt alligevel?", Microsoft.VisualBasic.MsgBoxStyle.YesNo, "") == Microsoft.VisualBasic.MsgBoxResult.No)
            {
                return; // canceled...
            }
            // Tab 1 books without checking availability, tab 0 searches for free slots, and any
            // other index does nothing. A null result means a message was already shown, so the
            // function stays open; an empty list still shows the dialog and completes as
            // successful.
            if (ctrl.tabControl1.SelectedIndex == 1)
            {
                //Book without availability check
                List<ActivityObject> CreatedBookingsAL = BookWithoutAvailabilityCheck();
                if (CreatedBookingsAL == null) return;
                ShowCreatedBookings(CreatedBookingsAL);
                if (print) printBookings(CreatedBookingsAL);
                FunctionCompleteEventArgs eArg = new FunctionCompleteEventArgs();
                eArg.CompletionStatus = enumFunctionCompletionStatus.Successful;
                OnFunctionCompletion(this, eArg);
            }
            else if (ctrl.tabControl1.SelectedIndex == 0)
            #region Booking with availability check
            {
                List<ActivityObject> CreatedBookingsAL = BookWithAvailabilityCheck();
                if (CreatedBookingsAL == null) return;
                ShowCreatedBookings(CreatedBookingsAL);
                if (print) printBookings(CreatedBookingsAL);
                FunctionCompleteEventArgs eArg = new FunctionCompleteEventArgs();
                eArg.CompletionStatus = enumFunctionCompletionStatus.Successful;
                OnFunctionCompletion(this, eArg);
            }
            #endregion
        }

        /// <summary>
        /// Passes the created activities to PrintHelper.PrintActivities; since the result dialog is
        /// modal, printing starts only after it is closed.
        /// </summary>
        private void printBookings(List<ActivityObject> activityObjectst)
        {
            PrireRel.ObdeRa.Print.PrintHelper.PrintActivities(activityObjectst);                                
        }


        private void buttonCreateAndPrint_Click(object sender, EventArgs e)
        {
            save(true); //save and print!
        }

        /// <summary>
        /// Reports completion with Canceled status without creating anything.
        /// </summary>
        private void buttonCancel_Click(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs eArg = new FunctionCompleteEventArgs();
            eArg.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            OnFunctionCompletion(this, eArg);
        }

        /// <summary>
        /// Called with false, unlike the true used in startFunction; here the result only sets the
        /// Create button.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            if (ctrl.validateInput(false))
            {
                ctrl.buttonCreate.Enabled = true;
            }
            else
            {
                ctrl.buttonCreate.Enabled = false;
            }
        }

        /// <summary>
        /// Logs each returned slot's start time and chair id; an empty array logs one line and
        /// returns.
        /// </summary>
        private void DebugPrintTimeSlots(TimeSlotObject[] al)
        {
            log.Debug("--------TSO's (timeslotobjects) returned from server----------");
            if (al.Length == 0)
            {
                log.Debug("nothing to list, the amout of timeslots was zero.");
                return;
            }
            log.Debug("count = " + al.Length);
            foreach (TimeSlotObject tso in al)
            {
                log.Debug("Time=" + tso.StartTime.ToString() + " Chair=" + tso.ChairId);
            }
            log.Debug("End of list.");
        }

        /// <summary>
        /// Repopulating the district and person boxes replaces their selections, so each box's
        /// previous item is captured first and reselected by id if the new list still holds it;
        /// e.g. a district with chair id 12 stays selected when the new area also has chair 12,
        /// otherwise the box keeps what the rebind selected.
        /// </summary>
        private void comboBoxLocalArea_SelectedIndexChanged(object sender, EventArgs e)
        {
            DistrictObject districtObj = (DistrictObject)ctrl.comboBoxDistrict.SelectedItem;
            DistrictObject na_districtObj = (DistrictObject)ctrl.comboBoxDistrictNoAvailability.SelectedItem;

            PopulateDistrictComboBoxes();

            // Restore previous selection
            if (districtObj != null)
            {
                if (ctrl.comboBoxDistrict.ContainsValue(districtObj.ChairId.ToString()))
                {
                    ctrl.comboBoxDistrict.SelectedValue = districtObj.ChairId.ToString();
                }
            }
            if (na_districtObj != null)
            {
                if (ctrl.comboBoxDistrictNoAvailability.ContainsValue(na_districtObj.ChairId.ToString()))
                {
                    ctrl.comboBoxDistrictNoAvailability.SelectedValue = na_districtObj.ChairId.ToString();
                }
            }
     
            // Persons are captured only here, after the district boxes are done, which is fine
            // because the person boxes are untouched until PopulatePersonComboBoxes.
            PersonObject pers = (PersonObject)ctrl.comboBoxSpecialist.SelectedItem;
            PersonObject na_pers = (PersonObject)ctrl.comboBoxSpecialistNoAvailability.SelectedItem;

            this.PopulatePersonComboBoxes();

            if (pers != null)
            {
                if (ctrl.comboBoxSpecialist.ContainsValue(pers.Id.ToString()))
                {
                    ctrl.comboBoxSpecialist.SelectedValue = pers.Id.ToString();
                }
            }
            if (na_pers != null)
            {
                if (ctrl.comboBoxSpecialistNoAvailability.ContainsValue(na_pers.Id.ToString()))
                {
                    ctrl.comboBoxSpecialistNoAvailability.SelectedValue = na_pers.Id.ToString();
                }
            }
        }

        /// <summary>
        /// Day mask sent as criteria.DayMask, same bits as calcDayMask; e.g. all seven days checked
        /// give 127.
        /// </summary>
        private int CalcDayMask()
        {
            int dayMask = 0;
            if (ctrl.checkBoxSunday.Checked)
                dayMask += 1;
            if (ctrl.checkBoxMonday.Checked)
                dayMask += 2;
            if (ctrl.checkBoxTuesday.Checked)
                dayMask += 4;
            if (ctrl.checkBoxWednesday.Checked)
                dayMask += 8;
            if (ctrl.checkBoxThursday.Checked)
                dayMask += 16;
            if (ctrl.checkBoxFriday.Checked)
                dayMask += 32;
            if (ctrl.checkBoxSaturday.Checked)
                dayMask += 64;
            return dayMask;
        }

        /// <summary>
        /// Sends one search to FindAvailableTime and hands the returned slots out in order, one per
        /// checked person, or slot 0 to everyone when same start time is checked. Returns null
        /// after a message when person, district or duration is missing or too few slots come back;
        /// otherwise returns only the activities whose Create returned non-null.
        /// </summary>
        private List<ActivityObject> BookWithAvailabilityCheck()
        {
            log.Debug("Searching for availability...");
            List<ActivityObject> CreatedBookingsAL = new List<ActivityObject>();

            if (ctrl.comboBoxSpecialist.SelectedValue == null)
            {
                System.Windows.Forms.MessageBox.Show("Der er ikke valgt nogen person", "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk);
                return null;
            }
            if (ctrl.comboBoxDistrict.SelectedItem == null)
            {
                System.Windows.Forms.MessageBox.Show("Der er ikke valgt noget distrikt", "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk);
                return null;
            }
            // Only the exact texts "0" and empty are rejected; the duration text is later parsed
            // as an integer for both the search length and each end time.
            if (ctrl.textBoxDuration.Text == "0" | ctrl.textBoxDuration.Text == "")
            {
                System.Windows.Forms.MessageBox.Show("Varighed på søgningen skal være større end 0 minutter!", "Søgning", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk);
                return null;
            }

            //Create an activity per Child
            ActivityObject AO;
            //Tag dato fra datetimepicker
            DateTime aDate = ctrl.dateTimePickerDate.Value;
            //Tag TID fra datetimepickeren
            DateTime aTime = ctrl.dateTimePickerTime.Value;
            //sæt det sammen
            DateTime aStartTIME = new DateTime(aDate.Year, aDate.Month,
                aDate.Day, aTime.Hour, aTime.Minute, 0);
            //Tag slut datoen, som på nuværende tidspunkt er identisk med startdatoen
            DateTime endDate;
         
            //Byg den criteria med stolen og dentistens id der skal søges på
            TimeSlotCriteria criteria = new TimeSlotCriteria();
            // Chair and dentist ids are the selected values of the availability tab's boxes. The
            // search start combines the date picker's day with the time picker's hour and minute,
            // seconds set to 0.
            criteria.ChairId = int.Parse(ctrl.comboBoxDistrict.SelectedValue.ToString());
            criteria.DentistId = int.Parse(ctrl.comboBoxSpecialist.SelectedValue.ToString());
            // With same start time one slot is enough for everyone; otherwise one slot per checked
            // person is requested, e.g. 4 checked people ask for Count 4.
            if (ctrl.checkBoxSameStartTime.Checked)
            {
                criteria.Count = 1;
            }
            else
            {
                criteria.Count = ctrl.listViewChildren.CheckedItems.Count;
            }
            criteria.HourMask = int.Parse(ctrl.comboBoxHourMask.SelectedValue.ToString());
            criteria.WeekMask = int.Parse(ctrl.comboBoxWeekMask.SelectedValue.ToString());
            criteria.DayMask = CalcDayMask();
            criteria.Length = int.Parse(ctrl.textBoxDuration.Text); //indhent standard længde
            criteria.StartTime = aStartTIME;
            TimeSlotObject[] AllAvailableTSO;

            //Byg et huskeark med ledige tider.
            ActivityDataManager BDM = (ActivityDataManager)DataManagerFactory.activityDataManager;

            log.Debug("count request =" + criteria.Count);
            log.Debug("person id =" + criteria.DentistId);
            log.Debug("district id =" + criteria.ChairId);
            log.Debug("duration =" + criteria.Length);
            log.Debug("start time =" + criteria.StartTime);
            log.Debug("daymask =" + criteria.DayMask);
            log.Debug("hourmask =" + criteria.HourMask);
            log.Debug("weekmask =" + criteria.WeekMask);
 
            // The result is read for Length without a null check, so this call must return an
            // array, possibly empty.
            AllAvailableTSO = BDM.FindAvailableTime(criteria);

            #region Indledende validering af gyldigheden af returnerede tider...
            //if the return value was empty
            if (AllAvailableTSO.Length == 0)
            {
                System.Windows.Forms.MessageBox.Show("Kunne ikke finde nogen ledige tider for person " + ((PersonObject)ctrl.comboBoxSpecialist.SelectedItem).Name + " på distrikt " + ((ChairObject)ctrl.comboBoxDistrict.SelectedItem).Name + ".");
                return null;
            }
            //if the return value was not large enough (same start time allows to skip this validation)
            if ((AllAvailableTSO.Length < ctrl.listViewChildren.CheckedItems.Count) && (!ctrl.checkBoxSameStartTime.Checked))
            {
                System.Windows.Forms.MessageBox.Show("Kunne ikke finde nok ledige tider for person "
                    + ((PersonObject)ctrl.comboBoxSpecialist.SelectedItem).Name +
                    " på distrikt " + ((ChairObject)ctrl.comboBoxDistrict.SelectedItem).Name
                    + ".  (Fandt " + AllAvailableTSO.Length +
                    " - skulle bruge " + ctrl.listViewChildren.CheckedItems.Count);
                return null;
            }
            #endregion

            DebugPrintTimeSlots(AllAvailableTSO);

            //Create bookings for all children with the indtimediate search result.
            int index = 0;
            // index walks the slot array in step with this loop; the count check above guarantees
            // a slot whenever it advances.
            foreach (IPerson Child in ctrl.listViewChildren.CheckedDataObjects)
            {

                AO = new ActivityObject();

                // This path fills PatientId, while BookWithoutAvailabilityCheck fills ChildId for
                // the same person.
                AO.PatientId = Child.EntityId;

                if (Child is ChildObject)
                {
                    AO.ChildFamilyCategory = ((ChildObject)Child).FamilyCategory;
                }


                #region Email or SMS notification
                // The notification media value always ends up as 2 here.
                int NotMedia = 0;
                //Abekat via tekstbesked
                NotMedia += 2;
                #endregion
                AO.NotificationMedia = NotMedia;

                TimeSlotObject TSO;
                if (ctrl.checkBoxSameStartTime.Checked)
                {
                    TSO = AllAvailableTSO[0];
                }
                else
                {
                    TSO = AllAvailableTSO[index];
                    index++;
                }

                //Indgå den rigtige starttidspunkt
                aStartTIME = TSO.StartTime;
                #region indgå starttid
                // The slot's start time replaces the searched start time, so each person starts at
                // the time the search found free.
                AO.StartTime = aStartTIME;
                #endregion

                #region indgå møde starttidspunkt
                // The meeting time uses the slot's date with the meeting picker's hour and minute.
                // Enabled is also checked, so on tab 0, where NoTimeMode disables the picker, the
                // meeting time falls back to the start time.
                if (ctrl.dateTimePickerMeetingTime.Enabled && ctrl.checkBoxMeetingTime.Checked)
                {
                    AO.MeetingTime = new DateTime(aStartTIME.Year, aStartTIME.Month,
                                 aStartTIME.Day,
                                 ctrl.dateTimePickerMeetingTime.Value.Hour,
                                 ctrl.dateTimePickerMeetingTime.Value.Minute, 0);
                }
                else
                {
                    AO.MeetingTime = aStartTIME;
                }
                //Hvis mødetiden er efter opstartstidspunktet - så sæt mødetiden til starttidspunktet
                if (AO.MeetingTime > AO.StartTime)
                {
                    AO.MeetingTime = aStartTIME;                    
                }
                #endregion

                //Indgå den rigtige sluttidspunkt
                endDate = aStartTIME;
                // End time is start plus the duration text in minutes; e.g. a 09:20 slot with
                // duration 20 ends at 09:40.
                endDate = endDate.AddMinutes(int.Parse(ctrl.textBoxDuration.Text));
                AO.EndTime = endDate;

                AO.Notes = ctrl.textBoxNote.Text;

                #region indgå stole/distrikt
                // Each activity gets its own one-element chair list holding the selected
                // district's chair id.
                List<int> chairIds = new List<int>();
                ChairObject chair = (ChairObject)ctrl.comboBoxDistrict.SelectedItem;
                chairIds.Add(chair.ChairId);
                AO.ChairIds = chairIds;
                #endregion

                // The primary specialist is the selected item's DentistId, while the search used
                // the box's selected value.
                AO.PrimarySpecialistId = ((PersonObject)ctrl.comboBoxSpecialist.SelectedItem).DentistId;

                #region indgå status
                AO.Status = int.Parse(ctrl.comboBoxActivityStatus.SelectedValue.ToString());
                #endregion

                #region indgå behandlingstype
                AO.BookingTypeId = int.Parse(ctrl.comboBoxActivityType.SelectedValue.ToString());
                #endregion


                // The progress counter counts successes, so after 2 created out of 5 checked it
                // shows (3/5); a failed create leaves the counter unchanged for the next person.
                TMCStatusMessageHandler.Info("(" + (CreatedBookingsAL.Count + 1) + "/" + ctrl.listViewChildren.CheckedItems.Count +
                    ") Opretter aftale for " + Child.PersonFirstName + " " + Child.PersonLastName + "...", false);


                //Forsøg at oprette aftalen på en gang
                AO = (ActivityObject)BDM.Create(AO);
                // A null from Create leaves that person out of the result; the loop continues with
                // the next slot.
                if (AO != null)
                {
                    //Succces - tilføj den under...
                    CreatedBookingsAL.Add(AO);
                }
                TMCStatusMessageHandler.Info("");
            }
            return CreatedBookingsAL;
        }

        /// <summary>
        /// Shows a modal list of the created activities with CPR, name, start and meeting time,
        /// each row tagged with its activity. MeetingTime is read through Value, so each listed
        /// activity needs a meeting time; both booking methods set one on the object they pass to
        /// Create.
        /// </summary>
        private void ShowCreatedBookings(List<ActivityObject> CreatedBookingsAL)
        {
            System.Windows.Forms.ListViewItem lvi;
            frmGenericList gList = new frmGenericList(true, new string[] { "CPR", "Navn", "Tidspunkt", "Møde tidspunkt" });
            gList.Text = "Oprettede aftaler";
            foreach (ActivityObject AO in CreatedBookingsAL)
            {
                lvi = new System.Windows.Forms.ListViewItem(new string[] {
                Formatter.MassageCPRString(AO.PatientCpr),
                AO.PatientName,
                AO.StartTime.ToString("ddd dd/MM-yyyy HH:mm"),
                AO.MeetingTime.Value.ToString("HH:mm")
                });
                lvi.Tag = AO;
                gList.AddListItem(lvi);
            }
            gList.Width = 600;
            gList.ShowDialog(MainControl);
        }

        /// <summary>
        /// Places bookings from the picked date and time without any search: with same start time
        /// all persons share it, otherwise each starts where the previous booking ended. Returns
        /// null after a message when person or district is missing, else the successfully created
        /// activities.
        /// </summary>
        private List<ActivityObject> BookWithoutAvailabilityCheck()
        {
            List<ActivityObject> CreatedBookingsAL = new List<ActivityObject>();
            if (ctrl.comboBoxSpecialistNoAvailability.SelectedValue == null)
            {
                System.Windows.Forms.MessageBox.Show("Der er ikke valgt nogen person", "",
                    System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk);
                return null;
            }
            if (ctrl.comboBoxDistrictNoAvailability.SelectedItem == null)
            {
                System.Windows.Forms.MessageBox.Show("Der er ikke valgt noget distrikt", "",
                    System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk);
                return null;
            }

            
            //Tag dato fra datetimepicker
            DateTime aDate = ctrl.dateTimePickerDate.Value;
            //Tag TID fra datetimepickeren
            DateTime aTime = ctrl.dateTimePickerTime.Value;
            //sæt det sammen
            DateTime aStartTIME = new DateTime(aDate.Year, aDate.Month, aDate.Day, aTime.Hour, aTime.Minute, 0);
            // The duration is not checked in this method; it is parsed for each end time inside
            // the loop.
            DateTime endDate;

            //Create an activity per Child

            foreach (IPerson Child in ctrl.listViewChildren.CheckedDataObjects)
            {
                ActivityObject AO = new ActivityObject();

                // This path fills ChildId where the availability path fills PatientId.
                AO.ChildId = Child.EntityId;

                if (Child is ChildObject)
                {
                    AO.ChildFamilyCategory = ((ChildObject)Child).FamilyCategory;
                }

                #region Email or SMS notification
                int NotMedia = 0;
                //Abekat via tekstbesked
                NotMedia += 2;
                #endregion
                AO.NotificationMedia = NotMedia;

                // Start, end and chair ids are set through SetItem by field name here, while the
                // remaining fields use properties.
                AO.SetItem("startTime", aStartTIME);
                
                // Same meeting-time rule as the availability path; on tab 1 the picker is enabled
                // once its checkbox is checked, so the chosen hour and minute apply on the start
                // date.
                if (ctrl.dateTimePickerMeetingTime.Enabled && ctrl.checkBoxMeetingTime.Checked)
                {
                    AO.MeetingTime = new DateTime(aStartTIME.Year, aStartTIME.Month,
                        aStartTIME.Day,
                        ctrl.dateTimePickerMeetingTime.Value.Hour,
                        ctrl.dateTimePickerMeetingTime.Value.Minute,0);
                }
                else
                {
                    AO.MeetingTime = aStartTIME;
                }
                //Hvis mødetiden er efter opstartstidspunktet - så sæt mødetiden til starttidspunktet
                if (AO.MeetingTime > AO.StartTime)
                {
                    AO.MeetingTime = aStartTIME;
                }

                //Indgå den rigtige sluttidspunkt
                endDate = aStartTIME;
                // E.g. start 08:00 with duration 15 ends at 08:15.
                endDate = endDate.AddMinutes(int.Parse(ctrl.textBoxDuration.Text));
                AO.SetItem("endTime", endDate);

                #region indgå stole/distrikt
                IList<int> chairIds = new List<int>();
                ChairObject chair = (ChairObject)ctrl.comboBoxDistrictNoAvailability.SelectedItem;
                chairIds.Add(chair.ChairId);
                AO.SetItem("chairIds", chairIds);
                #endregion

                AO.PrimarySpecialistId = ((PersonObject)ctrl.comboBoxSpecialistNoAvailability.SelectedItem).DentistId;

                #region indgå status
                AO.Status = int.Parse(ctrl.comboBoxActivityStatus.SelectedValue.ToString());
                #endregion

                #region indgå behandlingstype
                AO.BookingTypeId = int.Parse(ctrl.comboBoxActivityType.SelectedValue.ToString());
                #endregion

                AO.Notes = ctrl.textBoxNote.Text;

                TMCStatusMessageHandler.Info("(" + (CreatedBookingsAL.Count + 1) + "/" + ctrl.listViewChildren.CheckedItems.Count +
                    ") Opretter aktivitet for " + Child.PersonFirstName + " " + Child.PersonLastName + "...", false);
                AO = (ActivityObject)DataManagerFactory.activityDataManager.Create(AO);
                if (AO != null)
                {
                    //Succces - tilføj den under...
                    CreatedBookingsAL.Add(AO);
                    // The start only advances after a successful create; e.g. start 08:00,
                    // duration 15 and three people give 08:00, 08:15 and 08:30, while a failed
                    // create makes the next person try the same start.
                    if (!ctrl.checkBoxSameStartTime.Checked)
                    {
                        aStartTIME = endDate;
                    }
                }
                TMCStatusMessageHandler.Info("");

            }
            return CreatedBookingsAL;
        }

        #endregion

        /// <summary>
        /// Enables the whole control and moves focus to the activity type box once the data is
        /// ready.
        /// </summary>
        protected override void DataReady()
        {
            ctrl.Enabled = true;
            ctrl.comboBoxActivityType.Focus();
        }

        /// <summary>
        /// Left empty: all loading for this screen happens in startFunction.
        /// </summary>
        protected override void PrepareData()
        {
            
            
        }


    }
}
