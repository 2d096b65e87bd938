/*
 * Drives a form for creating or editing one availability entry. startFunction builds the control,
 * wires its Save and Cancel buttons and fills the local area and district lists. It then either
 * loads an availability object passed in the arguments or prefills a new one from optional local
 * area, person, district, start time and end time arguments. The update flag set on that path
 * later makes Save call Update or Create on the availability data manager. Save and Cancel both
 * end the function through OnFunctionCompletion, and Save also hands back the stored object.
 */
using System;
using System.Collections;
using System.Globalization;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.District.DL;
using PrireRel.ObdeRa.LocalArea.DL;

namespace PrireRel.ObdeRa.Activity.UI.ManageAvailability {
    public class ManageAvailabilityUIP : BaseUIP {
        ctrlManageAvailability _ctrlMA;
        AvailabilityObject _availabilityObject;
        /// <summary>
        /// Picks Update (true) or Create (false) in Save. startFunction sets it on each non-null
        /// argument path, and it starts out true.
        /// </summary>
        bool update = true;

        /// <summary>
        /// Cast once when the object is built and reused by the local area handler, so each
        /// selection change doesn't fetch the managers again.
        /// </summary>
        DistrictDataManager ddm = (DistrictDataManager)DataManagerFactory.districtDataManager;
        PersonDataManager pdm = (PersonDataManager)DataManagerFactory.personDataManager;

        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        enum enumMode : int {
            Child,
            Group,
            Class,
            Institution,
            None
        }

        #region Constructors
        public ManageAvailabilityUIP()
            : base() {
            FunctionID = "F19100";
            FunctionName = "Tilgængelighed";
        }
        #endregion //Constructors

        #region Overrides
        public override void Dispose() {
            base.Dispose();
        }

        public override void startFunction(FunctionArguments args) {
            // The control must exist before anything else runs, because every later step reads
            // from or writes into _ctrlMA.
            _ctrlMA = new ctrlManageAvailability();
            MainControl = _ctrlMA;

            _ctrlMA.buttonCancel.Click += new EventHandler(buttonCancel_Click);
            _ctrlMA.buttonSave.Click += new EventHandler(buttonSave_Click);

            DataManagerFactory.localAreaDataManager.GetDataList().Populate(_ctrlMA.comboBoxLocalArea, "Name");
            DataManagerFactory.districtDataManager.GetDataList().Populate(_ctrlMA.comboBoxDistrict, "Name");

            // Opened from the menu, startFunction() hands an empty argument list, so a new
            // availability is made as when opened from the calendar.
            if (null != args) {
                // Only active persons are loaded. The list is used on both paths: it fills the
                // specialist combo for an existing object or for a new one.
                DataList persons = DataManagerFactory.personDataManager.GetDataList(
                    new SingleFieldFilter("isActive", true)
                );

                if (args["availabilityObject"] != null) { // Get from object 
                    _availabilityObject = (AvailabilityObject)args["availabilityObject"];

                    // The stored DentistId goes in along with the active-person list, so the combo
                    // is filled around the specialist the availability already has.
                    DataManagerFactory.personDataManager.PopulateEnsurePresence(_ctrlMA.comboBoxSpecialist, persons, _availabilityObject.DentistId, "Name");

                    _ctrlMA.populateControl(_availabilityObject);
                    // Marks the object as existing, so Save sends it to Update instead of Create.
                    update = true;
                } else {
                    persons.Populate(_ctrlMA.comboBoxSpecialist, "Name");
                    update = false;
                    _availabilityObject = new AvailabilityObject();

                    LocalAreaObject localArea = null;

                    // The optional arguments are applied in order: local area, then person, then
                    // district. A later argument can overwrite the local area selection made by an
                    // earlier one.
                    if (null != args["localarea"]) {
                        localArea = (LocalAreaObject)args["localarea"];
                        _ctrlMA.comboBoxLocalArea.SelectedItem = localArea;
                    }
                    //For create new availability object pr person
                    if (null != args["person"]) {
                        _ctrlMA.comboBoxLocalArea.SelectedValue = "-1";
                        PersonObject person = (PersonObject)args["person"];
                        _ctrlMA.comboBoxSpecialist.SelectedItem = person;
                    }
                    
                    //For create new availability object pr district
                    if (null != args["district"]) {
                        // A district argument moves the local area combo to its first entry before
                        // the district is chosen, replacing any local area set above.
                        _ctrlMA.comboBoxLocalArea.SelectedIndex = 0;
                        DistrictObject district = (DistrictObject)args["district"];
                        _ctrlMA.comboBoxDistrict.SelectedItem = district;
                    }

                    #region Set start/end-time
                    if (null != args["startTime"]) { // From schedule's slot, contains both date and time
                        #region Set start date and time
                        // The same DateTime goes to both pickers. One shows the date part and the
                        // other the time part.
                        _ctrlMA.dateTimePickerStartDate.Value = (DateTime)args["startTime"];
                        _ctrlMA.dateTimePickerStartTime.Value = (DateTime)args["startTime"];

                        CultureInfo cultureInfo = new CultureInfo("da-DK");
                        // The week number comes from the Danish calendar, with weeks starting on
                        // Monday and the first week holding at least four days. An even week
                        // selects entry 0 and an odd week entry 1. For example, week 14 gives 14 %
                        // 2 = 0, so index 0, and week 15 gives index 1.
                        if ((cultureInfo.Calendar.GetWeekOfYear(_ctrlMA.dateTimePickerStartDate.Value, CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday) % 2) == 0) {
                            _ctrlMA.comboBoxWeekType.SelectedIndex = 0;
                        } else {
                            _ctrlMA.comboBoxWeekType.SelectedIndex = 1;
                        }

                        // Each weekday maps to its DayOfWeek value plus one. Sunday (0) becomes 1
                        // and Wednesday (3) becomes 4, so index 0 is never chosen here.
                        switch (((DateTime)args["startTime"]).DayOfWeek) {
                            case DayOfWeek.Sunday:
                                _ctrlMA.comboBoxDayOfWeek.SelectedIndex = 1;
                                break;
                            case DayOfWeek.Monday:
                                _ctrlMA.comboBoxDayOfWeek.SelectedIndex = 2;
                                break;
                            case DayOfWeek.Tuesday:
                                _ctrlMA.comboBoxDayOfWeek.SelectedIndex = 3;
                                break;
                            case DayOfWeek.Wednesday:
                                _ctrlMA.comboBoxDayOfWeek.SelectedIndex = 4;
                                break;
                            case DayOfWeek.Thursday:
                                _ctrlMA.comboBoxDayOfWeek.SelectedIndex = 5;
                                break;
                            case DayOfWeek.Friday:
                                _ctrlMA.comboBoxDayOfWeek.SelectedIndex = 6;
                                break;
                            case DayOfWeek.Saturday:
                                _ctrlMA.comboBoxDayOfWeek.SelectedIndex = 7;
                                break;
                            default:
                                break;
                        }
                        #endregion
                    }

                    #region Set end date and time
                    // The end time is handled apart from the start time, so either can be given
                    // without the other.
                    if (null != args["endTime"]) {
                        _ctrlMA.dateTimePickerEndDate.Value = (DateTime)args["endTime"];
                        _ctrlMA.dateTimePickerEndTime.Value = (DateTime)args["endTime"];
                    }
                    #endregion
                    #endregion
                }
            }
        }

        public override void startFunction() {
            // An empty argument list has no "availabilityObject" entry, so this overload always
            // takes the new-availability path.
            startFunction(new FunctionArguments());
        }
        #endregion //Overrides

        #region Event Handling
        private void buttonSave_Click(object sender, EventArgs e) {
            Save();
        }

        /// <summary>
        /// Ends the function as Canceled without saving. HasChanges is left as it is.
        /// </summary>
        private void buttonCancel_Click(object sender, EventArgs e) {
            FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
            args.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            OnFunctionCompletion(this, args);
        }

        /// <summary>
        /// Any content change marks the function dirty and turns on the Save button.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, EventArgs e) {
            HasChanges = true;
            _ctrlMA.buttonSave.Enabled = true;
        }
        #endregion //Event Handling
        
        #region Methods
        public override bool Save() {
            // Validation runs first. On failure Save returns false before the object or the
            // database is touched.
            if (!_ctrlMA.validateInput(false)) {
                return false;
            }
            // Values are copied from the control into the object before base.Save and the data
            // manager call, so both see the edited fields.
            _ctrlMA.populateObject(_availabilityObject);
            base.Save();
            if (update) {
                // The object returned by the data manager replaces the local one, and that
                // replacement is what goes back to the caller in ReturnValues.
                _availabilityObject = (AvailabilityObject)DataManagerFactory.availabilityDataManager.Update(_availabilityObject);
            } else {
                _availabilityObject = (AvailabilityObject)DataManagerFactory.availabilityDataManager.Create(_availabilityObject);
            }
            // Cleared only after the Update or Create call has returned.
            HasChanges = false;
            PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("Tilgængelighed er gemt", true);
            
            FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
            args.CompletionStatus = enumFunctionCompletionStatus.Successful;
            args.ReturnValues["availabilityObject"] = _availabilityObject;
            OnFunctionCompletion(this, args);
            return true;
        }

        private void comboBoxLocalArea_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Reloads the district list so it holds only districts whose clinicId matches the
            // chosen local area's value.
            ddm.GetDataList(new SingleFieldFilter("clinicId", _ctrlMA.comboBoxLocalArea.SelectedValue.ToString()))
                .Populate(_ctrlMA.comboBoxDistrict, "Name");

            // Fill dentists, filtered by isActive and that is within local area
            ArrayList dentists = ((LocalAreaObject)_ctrlMA.comboBoxLocalArea.SelectedItem).ActiveDentists(pdm);
            Populator.Populate(_ctrlMA.comboBoxSpecialist, dentists, "Name", "UniqueKey", true, "Name");

            // choose the user profile
            try
            {
                // Tries to preselect the logged-in user as specialist. The empty catch means any
                // failure in this lookup or selection is ignored, and the specialist selection
                // stays as it was.
                _ctrlMA.comboBoxSpecialist.SelectedItem = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(PrireRel.Framework.Statics.TMCUser.UserId.ToString());
            }
            catch { }
        }
        #endregion //Methods
    }
}
