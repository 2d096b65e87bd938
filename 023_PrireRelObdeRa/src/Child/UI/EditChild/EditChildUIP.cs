/*
 * Builds and runs the screen for editing one child record. startFunction builds the control, turns
 * off optional tabs according to keyword flags, and requires a child object in its arguments,
 * whose details record it then loads. PrepareData loads the status keyword and the active persons.
 * DataReady then checks local-area access, fills the combo boxes, wires the event handlers and
 * registers the sub-UIPs: a few launch at once, most only when their tab is first selected. It can
 * also warn about a recent pregnancy schema for the mother. Save validates the form, lets a loaded
 * growth chart save first, writes child and details back through the data managers and tells the
 * loaded NBO wrapper. Push events from child processes are routed to other loaded child processes
 * through the task ids stored when each was launched.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

using PrireRel.General;
using PrireRel.Data;
using PrireRel.Data.Filters;
using static PrireRel.Framework.Statics;

using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Delegates;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.District.DL;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Relation.DL;

namespace PrireRel.ObdeRa.Child.UI.EditChild
{
    /// <summary>
    /// UIP that handles editing of isolated child data
    /// </summary>
    public class EditChildUIP : BaseUIPThreaded
    {
        /// <summary>
        /// The control that MainControl points to; every handler reads and writes form values
        /// through it, so startFunction must create it before any other member runs.
        /// </summary>
        private EditChildControl ctrl;
        /// <summary>
        /// Patient status keyword, loaded in PrepareData and used by DataReady to fill both status
        /// combo boxes with the same entries.
        /// </summary>
        private Keyword _statusKeyword = null;
        /// <summary>
        /// The record being edited; it comes only from the "childObject" argument and is replaced
        /// by the object the data manager returns on each Save.
        /// </summary>
        private ChildObject child = null;
        /// <summary>
        /// Details record looked up by the child's id; startFunction throws when it is not found,
        /// so later code relies on it being set.
        /// </summary>
        private ChildDetailsObject childDetails = null;
        /// <summary>
        /// Holds the sub-UIPs whose launch waits until their tab page is selected; addSubControls
        /// fills it and the two tab SelectedIndexChanged handlers ask it to check the newly
        /// selected tab.
        /// </summary>
        private DelayLoadedUIPList _delayUIPList = null;
        /// <summary>
        /// Static, so every instance shares it and each startFunction overwrites it with the
        /// configuration read at that time.
        /// </summary>
        private static GeneralConfig generalConfig = null;
        private NemSMSHelper nemSMS = null;
        /// <summary>
        /// Task ids of delay-loaded child processes, set in dlUIP_loadUIP when each one is
        /// launched; null means that tab has not been opened yet, so Save and the push router skip
        /// messages to it.
        /// </summary>
        private Guid? guidHealthChartUIP = null;
        private Guid? guidDietUIP = null;
        private Guid? guidGrowthChartUIP = null;
        private Guid? guidNBOSchemaWrapperUIP = null;
        /// <summary>
        /// Months back from now within which the mother's last pregnancy schema entry triggers the
        /// warning in DataReady; also shown in the warning text.
        /// </summary>
        private const int CONST_PREGNANCY_MONTHS = 6;
        private const string CONST_COMBOBOX_DISTRICT_WILDCARD = "-";
        private const string CONST_COMBOBOX_DISTRICT_DISPLAY = "Name";
        private const string CONST_COMBOBOX_PERSON_WILDCARD = "-";
        private const string CONST_COMBOBOX_PERSON_DISPLAY = "Name";
        private const string CONST_COMBOBOX_LOCALAREA_WILDCARD = "-";
        private const string CONST_COMBOBOX_LOCALAREA_DISPLAY = "Name";
        /// <summary>
        /// Created in startFunction for the child's id; populateControl passes its IsObservation
        /// result to the control, and its DataChanged event refreshes the archived label.
        /// </summary>
        private Journal.BM.ContinuationBusinessManager continuationBusinessManager = null;
        /// <summary>
        /// Set at the start of startFunction; DataReady logs the elapsed milliseconds so the log
        /// shows the full opening time.
        /// </summary>
        private DateTime performance;
        /// <summary>
        /// Subtitle as the control first showed it, captured once, so that rebuilding the subtitle
        /// on each name edit does not append the name to an already extended text.
        /// </summary>
        private string origSubtitle = null;
        /// <summary>
        /// Active persons loaded in PrepareData; DataReady uses the list for the first fill of the
        /// four person combo boxes.
        /// </summary>
        private PrireRel.Data.DataList activePersonsDataList;

        /// <summary>
        /// Init a new instance of the EditChildUIP.
        /// </summary>
        public EditChildUIP()
        {
            // The function id and name identify this UIP to the framework that launches it.
            FunctionID = "F1100";
            FunctionName = "Edit child record.";
        }

        public override void startFunction()
        {
            // Without arguments no child can be found, so this overload always ends in the "needs
            // a child object" exception.
            startFunction(null);
        }
        /// <summary>
        /// start the function
        /// </summary>
        /// <param name="args">The function args needed for the UIP</param>
        public override void startFunction(FunctionArguments args)
        {
            // Start time for the performance log line written at the end of DataReady.
            performance = DateTime.Now;
            EditChildUIP.generalConfig = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);
            ctrl = new EditChildControl();
            MainControl = ctrl;
            nemSMS = new NemSMSHelper();
            // Each disabled keyword switches off its tab page here, before DataReady calls
            // addSubControls, which registers delayed sub-UIPs only for pages still contained in
            // their tab control.
            if (!Data.DataManagerFactory.keywordManager.IsEDocEnabledByKeyword)
            {
                ctrl.DisableTabPageEdoc();
            }
            if (!Data.DataManagerFactory.keywordManager.IsAcadreEnabledByKeyword)
            {
                ctrl.DisableTabPageAcadre();
            }
            if (!Data.DataManagerFactory.keywordManager.IsSchoolHealthEnabledByKeyword)
            {
                ctrl.DisableTabPageSchoolHealth();
            }
            if (!Data.DataManagerFactory.keywordManager.EnableADBB)
            {
                ctrl.DisableTabPageADBBSchema();
            }
            if (!Data.DataManagerFactory.keywordManager.EnablePUF)
            {
                ctrl.DisableTabPagePUFSchema();
            }
            if (!Data.DataManagerFactory.keywordManager.EnableNBO)
            {
                ctrl.DisableTabPageNBOSchema();
            }
            if (!Data.DataManagerFactory.keywordManager.IsBrainAndHeartEnabledByKeyword)
            {
                ctrl.DisableTabPageBrainAndHeart();
            }
            // Editing either name box rebuilds the subtitle at once.
            ctrl.textBoxFirstName.TextChanged += updateSubTitle;
            ctrl.textBoxLastName.TextChanged += updateSubTitle;
            //this event get set because of loading and populating the control
            afterDataReady += new EventHandler(EditChildUIP_afterDataReady);
            // Must exist before DataReady runs addSubControls and before any tab selection reaches
            // the SelectedIndexChanged handlers.
            _delayUIPList = new DelayLoadedUIPList();
            //disable the tabcontrol so we wount get any event from any GUI Componets
            //the event get enable again after creation of UIP
            ctrl.tabControlLow.Enabled = false;
            ctrl.tabControlLow.SuspendLayout();
            if (args != null && args.Contains("childObject"))
            {
                child = (ChildObject)args["childObject"];
                // Details share the child's id, passed as its string form.
                childDetails = (ChildDetailsObject)Data.DataManagerFactory.ChildDetailsDataManager.GetObjectByID(child.ChildId.ToString());
                if (childDetails == null)
                {
                    throw new ApplicationException("childDetails object not found, the server creates it!");
                }
                log.Debug("-- Adding in 'Startfunction'");
            }
            // Also reached when args is null or lacks "childObject", so this UIP cannot start
            // without a child.
            if (child == null)
            {
                throw new ApplicationException("UIP needs a child object.");
            }
            ctrl.buttonYellowNote.Click += new System.EventHandler(this.buttonYellowNote_Click);
            // Only sets whether the NemSMS button is enabled, from the EnableNemSMS keyword flag.
            RecalcGUI(child, childDetails);
            ctrl.buttonSendNemSMS.Click += new System.EventHandler(this.buttonSendNemSMS_Click);
            // First subtitle build; it also captures origSubtitle before any name edit can change
            // the label.
            updateSubTitle(null, null);
            // Created only after the child check so ChildId is valid; Dispose detaches from it and
            // so expects startFunction to have reached this point.
            continuationBusinessManager = new Journal.BM.ContinuationBusinessManager(child.ChildId);
            continuationBusinessManager.DataChanged += continuationBusinessManager_DataChanged;
        }

        private void updateSubTitle(object sender, EventArgs e)
        {
            // Only the first call stores the label text; later calls reuse it as the prefix.
            if (origSubtitle == null)
            {
                origSubtitle = ctrl.labelSubtitle.Text;
            }
            // Age is computed from the stored child.Cpr, not from the CPR text box; when CalcAge
            // gives null or empty text the age part is left out. With prefix "Child", names "Ab"
            // and "Cd" and age text "2", the label becomes "CHILD - AB CD - 2".
            if (String.IsNullOrEmpty(UIHelper.CalcAge(child.Cpr)))
            {
                ctrl.labelSubtitle.Text = String.Format("{0} - {1} {2}", origSubtitle, ctrl.textBoxFirstName.Text, ctrl.textBoxLastName.Text).ToUpper();
            }
            else
            {
                ctrl.labelSubtitle.Text = String.Format("{0} - {1} {2} - {3}", origSubtitle, ctrl.textBoxFirstName.Text, ctrl.textBoxLastName.Text, UIHelper.CalcAge(child.Cpr)).ToUpper();
            }
        }

        private void buttonSendNemSMS_Click(object sender, EventArgs e)
        {
            // Launches function "M1110" with the child and up to three default recipients taken
            // from the notification combo boxes.
            LaunchFunctionEventAgrs lfea = new LaunchFunctionEventAgrs("M1110");
            lfea.FuncArgs.Add("ChildObject", child);
            // Index above 0 passes the selected value; index 0 and -1 (no selection) both pass
            // null.
            lfea.FuncArgs.Add("defaultreceipient1", ctrl.comboBoxNotificationRecipient.SelectedIndex > 0 ? ctrl.comboBoxNotificationRecipient.SelectedValue : null);
            lfea.FuncArgs.Add("defaultreceipient2", ctrl.comboBoxPrimaryDKALRecipient.SelectedIndex > 0 ? ctrl.comboBoxPrimaryDKALRecipient.SelectedValue : null);
            lfea.FuncArgs.Add("defaultreceipient3", ctrl.comboBoxSecondaryDKALRecipient.SelectedIndex > 0 ? ctrl.comboBoxSecondaryDKALRecipient.SelectedValue : null);
            OnFunctionLaunchRequest(this, lfea);
            // TaskID is read after the launch request, as dlUIP_loadUIP also does, to bring the
            // launched UIP forward.
            BringUIPtoFront(lfea.TaskID);
        }
        public override void Dispose()
        {
            // Detaches the two handlers attached in startFunction; continuationBusinessManager
            // must be non-null here.
            log.Debug("EDIT CHILD UIP DISPOSE");
            this.afterDataReady -= EditChildUIP_afterDataReady;
            continuationBusinessManager.DataChanged -= continuationBusinessManager_DataChanged;
            base.Dispose();
        }
        /// <summary>
        /// All data work done in a background thread, before the GUI is populated 
        /// </summary>
        protected override void PrepareData()
        {
            // Read here and used later in DataReady to fill the primary and secondary status combo
            // boxes.
            _statusKeyword = DataManagerFactory.keywordManager.GetKeyword("patientStatus");
            // Only persons with isActive set to true are loaded.
            activePersonsDataList = DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true));
        }

        protected override void DataReady()
        {
            log.Debug("Begin DataReady");
            // The signed-in user's person record, needed for the local-area check below.
            var person = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(TMCUser.UserId.ToString());
            // With local-area security on, the record is closed when none of the user's local
            // areas has the child's localArea as ClinicId. Example: user areas 3 and 5, child area
            // 4 gives All true and the record is blocked; child area 5 gives All false and it
            // opens. A user with no local areas gets All true, so every child with a local area is
            // blocked.
            if (DataManagerFactory.keywordManager.EnableLocalAreaSecurity && person.LocalAreas.All(x => x.ClinicId != child.localArea))
            {
                // A child with no local area opens for everyone, even though All is true for it.
                if (child.localArea != null)
                {
                    // The control is hidden before the message box, then UIPCancel reports
                    // Canceled and return skips all population below.
                    ctrl.Hide();
                    MessageBox.Show("Du kan ikke åbne denne journal, da du ikke er i samme lokalområde som borgeren. Kontakt din systemadministrator hvis du har spørgsmål.", "", MessageBoxButtons.OK);
                    UIPCancel(null, null);
                    return;
                }
            }
            // Both status combo boxes get the same keyword entries, with "" passed as the wildcard
            // text.
            _statusKeyword.Populate(ctrl.comboBoxStatusPrimary,"");
            _statusKeyword.Populate(ctrl.comboBoxStatusSecondary, "");
            if (child != null)
            {
                // Each person combo is filled from the active-person list and given the child's
                // current assignment for that role; InitComboBoxes below refills the same four
                // combo boxes from the selected local area's persons.
                DataManagerFactory.personDataManager.PopulateEnsurePresence(ctrl.comboBoxHealthcarePerson, activePersonsDataList, child.HealthcarePerson, "Name", "-");
                DataManagerFactory.personDataManager.PopulateEnsurePresence(ctrl.comboBoxSecondaryHealthcarePerson, activePersonsDataList, child.SecondaryHealthcarePerson, "Name", "-");
                DataManagerFactory.personDataManager.PopulateEnsurePresence(ctrl.comboBoxPhysioTherapist, activePersonsDataList, child.Physiotherapist, "Name", "-");
                DataManagerFactory.personDataManager.PopulateEnsurePresence(ctrl.comboBoxAssocPhysician, activePersonsDataList, child.Doctor, "Name", "-");
            }
            else
            {
                activePersonsDataList.Populate(ctrl.comboBoxHealthcarePerson, "Name", "-");
                activePersonsDataList.Populate(ctrl.comboBoxSecondaryHealthcarePerson, "Name", "-");
                activePersonsDataList.Populate(ctrl.comboBoxPhysioTherapist, "Name", "-");
                activePersonsDataList.Populate(ctrl.comboBoxAssocPhysician, "Name", "-");
            }
            // material for comboBoxes
            ctrl.comboBoxAdoptionCountry.Bind(Data.DataManagerFactory.countryDataManager.GetDataList(), "CountryName", "-");

            Data.DataManagerFactory.languageDataManager.GetDataList().Populate(ctrl.comboBoxIntepreterRequiredFrom, "Name", "-");
            Data.DataManagerFactory.languageDataManager.GetDataList().Populate(ctrl.comboBoxNativeLanguage, "Name", "-");
            Data.DataManagerFactory.countyDataManager.GetDataList().Populate(ctrl.comboBoxForwardMunicipal, "Name", "-");
            Data.DataManagerFactory.countyDataManager.GetDataList().Populate(ctrl.comboBoxHomeCounty, "Name", "-");

            // Must run after the person combo fill above, because it overwrites those combo boxes
            // with persons of the child's local area and selects the assigned ids.
            InitComboBoxes(child);
            PrireRel.ObdeRa.Data.DataManagerFactory.keywordManager.Populate("familieKategori", ctrl.comboBoxFamilyCategory, "");
            // Handlers are attached after the static lists are filled, but before populateControl,
            // which clears HasChanges after filling in case the watcher reacted to it.
            ctrl.textBoxCPRNo.TextChanged += textBoxCPRNo_TextChanged;
            ctrl.tabPageGrowth.Invalidated += tabPageGrowth_Invalidated;
            ctrl.tabControlChild.SelectedIndexChanged += tabControlChild_SelectedIndexChanged;
            ctrl.tabControlLow.SelectedIndexChanged += tabControl1_SelectedIndexChanged;
            ctrl.guiWatcher1.ContentChanged += guiWatcher1_ContentChanged;
            // Launches the immediate sub-UIPs and registers the delayed ones; it needs child set
            // and _delayUIPList created.
            addSubControls();
            DataManagerFactory.keywordManager.Populate("preferredEqualWeeks", ctrl.comboBoxPreferredTimeWeek, null);
            DataManagerFactory.keywordManager.Populate("preferredTime", ctrl.comboBoxPreferredTime, null);
            if (child != null)
            {
                // binding NemSMS to the combobox
                List<NemSMSComboWrapper> nemSMSRecipients = ChildUIHelper.ResolveNemSMSOrDigitalPostReceivers(child);
                ChildUIHelper.PopulateNemSMSComboWrapperComboBox(nemSMSRecipients, ctrl.comboBoxNotificationRecipient);
                ChildUIHelper.PopulateNemSMSComboWrapperComboBox(nemSMSRecipients, ctrl.comboBoxPrimaryDKALRecipient);
                ChildUIHelper.PopulateNemSMSComboWrapperComboBox(nemSMSRecipients, ctrl.comboBoxSecondaryDKALRecipient);
            }

            if (child != null)
            {
                // Fills every field from child and childDetails and resets HasChanges to false.
                populateControl();
            }
            else if (EditChildUIP.generalConfig.DefaultChairId != null) //Set default clinic and chair
            {
                // The configured default chair is loaded as a district; its clinic is selected as
                // local area, the district combo is refilled with that clinic's districts, and the
                // chair is selected in it.
                DistrictObject default_district = (DistrictObject)DataManagerFactory.districtDataManager.GetObjectByID(EditChildUIP.generalConfig.DefaultChairId.Value.ToString());
                ctrl.comboBoxLocalArea.SelectedValue = default_district.ClinicId.ToString();
                DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("clinicId", default_district.ClinicId.ToString())).Populate(ctrl.comboBoxDistrict, "Name");
                ctrl.comboBoxDistrict.SelectedValue = default_district.ChairId.ToString();
            }
            bool showPregnancyWarning = false;
            // No mother relation means no pregnancy check and no warning.
            var mother = RelationHelper.Mother(child.ChildId);
            if (mother != null)
            {
                // The mother's parentId selects whose pregnancy schema courses are read.
                var jsbm = new Parent.BM.PregnancySchema.PregnancyJournalSchemaBusinessManager((int)mother.GetItemInteger("parentId"), DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                // Only active courses are checked, and the loop stops at the first course that
                // matches.
                foreach (PrireRel.Journal.JournalSchemaCourseObject jsco in jsbm.getActiveCourses())
                {
                    PrireRel.Journal.JournalSchemaDataHeaderObject[] jsdha = jsbm.getHeaders(jsco);
                    if (jsdha != null && jsdha.Length > 0)
                    {
                        // Only the last header of each course is compared.
                        var jsdh = jsdha[jsdha.Length - 1];
                        // Warns when that entry was documented after now minus
                        // CONST_PREGNANCY_MONTHS months. For example, an entry documented four
                        // months ago is after the six-month cutoff and sets the warning, while one
                        // from seven months ago does not.
                        if (((Parent.BM.PregnancySchema.PregnancyJournalSchemaDataObject)jsbm.getDataObject(jsdh)).Documented > DateTime.Now.AddMonths(-CONST_PREGNANCY_MONTHS))
                        {
                            showPregnancyWarning = true;
                            break;
                        }
                    }
                }
            }
            // Re-enabled only now, so tab events cannot fire before the sub-UIPs and field values
            // are in place.
            ctrl.tabControlLow.Enabled = true;
            ctrl.tabControlLow.ResumeLayout();

            // Logged before the pregnancy message box, so the measured time does not include the
            // user's reaction.
            log.DebugFormat("Performance : {0} took {1} milliseconds to open, id={2}.", FunctionName, DateTime.Now.Subtract(performance).TotalMilliseconds, child.ChildId);
            if (showPregnancyWarning)
            {
                MessageBox.Show(String.Format("Mor har et udfyldt graviditetsskema indenfor de sidste {0} mdr.", CONST_PREGNANCY_MONTHS));
            }
            // Attached last, so the selections made by InitComboBoxes and populateControl do not
            // trigger the refill of districts and persons.
            ctrl.comboBoxLocalArea.SelectedIndexChanged += comboBoxLocalArea_SelectedIndexChanged;
        }
        /// <summary>
        /// Fills local area, district and the four person combo boxes from the child's own
        /// assignments; does nothing when obj is null.
        /// </summary>
        void InitComboBoxes(ChildObject obj)
        {
            if (obj != null)
            {
                DataList activeClinicsDataList = DataManagerFactory.localAreaDataManager.GetDataList(new SingleFieldFilter("isActive", true));
                // The local area list holds active clinics and is also given the child's current
                // localArea.
                DataManagerFactory.localAreaDataManager.PopulateEnsurePresence(ctrl.comboBoxLocalArea, activeClinicsDataList, child.localArea, "Name", "-");
                if (obj.localArea != null)
                {
                    // Values are set as strings; a null localArea selects index 0, which the code
                    // below treats as "no local area".
                    ctrl.comboBoxLocalArea.SelectedValue = obj.localArea.Value.ToString();
                }
                else
                {
                    ctrl.comboBoxLocalArea.SelectedIndex = 0;
                }

                IEnumerable<PersonObject> personCollection;
                // A real local area narrows districts and persons to that area; index 0 falls back
                // to all active districts and persons.
                if (ctrl.comboBoxLocalArea.SelectedIndex > 0)
                {
                    LocalArea.DL.LocalAreaObject lao = (LocalArea.DL.LocalAreaObject)ctrl.comboBoxLocalArea.SelectedItem;
                    DataManagerFactory.districtDataManager.PopulateEnsurePresence(ctrl.comboBoxDistrict, lao.ActiveDistricts(DataManagerFactory.districtDataManager), obj.District, "Name", "-");
                    personCollection = lao.ActivePersons(DataManagerFactory.personDataManager);
                }
                else
                {
                    DataList DistrictDataList = DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("isActive", true));
                    DataManagerFactory.districtDataManager.PopulateEnsurePresence(ctrl.comboBoxDistrict, DistrictDataList, obj.District, "Name", "-");
                    personCollection = DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)).ToArray<PersonObject>();
                }
                // A null District leaves the selection as PopulateEnsurePresence set it.
                if (obj.District != null)
                {
                    ctrl.comboBoxDistrict.SelectedValue = obj.District.Value.ToString();
                }
                // add person
                DataManagerFactory.personDataManager.PopulateEnsurePresence(ctrl.comboBoxHealthcarePerson, personCollection, obj.HealthcarePerson, "Name", "-");
                if (obj.HealthcarePerson != null)
                {
                    ctrl.comboBoxHealthcarePerson.SelectedValue = obj.HealthcarePerson.Value.ToString();
                }
                DataManagerFactory.personDataManager.PopulateEnsurePresence(ctrl.comboBoxSecondaryHealthcarePerson, personCollection, obj.SecondaryHealthcarePerson, "Name", "-");
                if (obj.SecondaryHealthcarePerson != null)
                {
                    ctrl.comboBoxSecondaryHealthcarePerson.SelectedValue = obj.SecondaryHealthcarePerson.Value.ToString();
                }
                DataManagerFactory.personDataManager.PopulateEnsurePresence(ctrl.comboBoxAssocPhysician, personCollection, obj.Doctor, "Name", "-");
                if (obj.Doctor != null)
                {
                    ctrl.comboBoxAssocPhysician.SelectedValue = obj.Doctor.Value.ToString();
                }
                DataManagerFactory.personDataManager.PopulateEnsurePresence(ctrl.comboBoxPhysioTherapist, personCollection, obj.Physiotherapist, "Name", "-");
                if (obj.Physiotherapist != null)
                {
                    ctrl.comboBoxPhysioTherapist.SelectedValue = obj.Physiotherapist.Value.ToString();
                }
            }

        }

        /// <summary>
        /// Remembers the five current selections, refills districts and persons for the new local
        /// area, then restores each selection only if the refilled list still contains it.
        /// </summary>
        void comboBoxLocalArea_SelectedIndexChanged(object sender, EventArgs e)
        {
            object curDistrict = ctrl.comboBoxDistrict.SelectedValue;
            object curHealthCarePerson = ctrl.comboBoxHealthcarePerson.SelectedValue;
            object curSecondaryHealthCarePerson = ctrl.comboBoxSecondaryHealthcarePerson.SelectedValue;
            object curPhysician = ctrl.comboBoxAssocPhysician.SelectedValue;
            object curPhysiotherapist = ctrl.comboBoxPhysioTherapist.SelectedValue;
            // if a Localarea is supplied, filter on districts in this area
            IEnumerable<DistrictObject> districts;
            IEnumerable<PersonObject> persons;
            if (ctrl.comboBoxLocalArea.SelectedIndex > 0)
            {
                LocalArea.DL.LocalAreaObject lao = (LocalArea.DL.LocalAreaObject)ctrl.comboBoxLocalArea.SelectedItem;
                districts = lao.ActiveDistricts(DataManagerFactory.districtDataManager);
                persons = lao.ActivePersons(DataManagerFactory.personDataManager);
            }
            else
            {
                districts = DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("isActive", true)).ToArray<DistrictObject>();
                persons = DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)).ToArray<PersonObject>();
            }
            // Plain Populate is used here, so a previous value is restored only if the new list
            // has it; otherwise ContainsValue is false and the combo keeps whatever Populate
            // selected. Example: district 12 selected, new area has no 12, so 12 is not restored.
            DataManagerFactory.districtDataManager.Populate(ctrl.comboBoxDistrict, districts, "Name", "-");
            DataManagerFactory.personDataManager.Populate(ctrl.comboBoxHealthcarePerson, persons, "Name", "-");
            DataManagerFactory.personDataManager.Populate(ctrl.comboBoxSecondaryHealthcarePerson, persons, "Name", "-");
            DataManagerFactory.personDataManager.Populate(ctrl.comboBoxAssocPhysician, persons, "Name", "-");
            DataManagerFactory.personDataManager.Populate(ctrl.comboBoxPhysioTherapist, persons, "Name", "-");
            if (curDistrict != null && ctrl.comboBoxDistrict.ContainsValue(curDistrict))
            {
                ctrl.comboBoxDistrict.SelectedValue = curDistrict;
            }
            if (curHealthCarePerson != null && ctrl.comboBoxHealthcarePerson.ContainsValue(curHealthCarePerson))
            {
                ctrl.comboBoxHealthcarePerson.SelectedValue = curHealthCarePerson;
            }
            if (curSecondaryHealthCarePerson != null && ctrl.comboBoxSecondaryHealthcarePerson.ContainsValue(curSecondaryHealthCarePerson))
            {
                ctrl.comboBoxSecondaryHealthcarePerson.SelectedValue = curSecondaryHealthCarePerson;
            }
            if (curPhysician != null && ctrl.comboBoxAssocPhysician.ContainsValue(curPhysician))
            {
                ctrl.comboBoxAssocPhysician.SelectedValue = curPhysician;
            }
            if (curPhysiotherapist != null && ctrl.comboBoxPhysioTherapist.ContainsValue(curPhysiotherapist))
            {
                ctrl.comboBoxPhysioTherapist.SelectedValue = curPhysiotherapist;
            }
        }

        void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            // Any change in the watched controls marks the UIP as having unsaved changes.
            HasChanges = true;
        }
        /// <summary>
        /// Three sub-UIPs are launched at once into panels, one waits for tabPageHealthcare but
        /// shows in panelAssociatedGroups, and the rest wait for their own tab page and are
        /// registered only if that page is still in its tab control.
        /// </summary>
        public void addSubControls()
        {
            // The relations sub-UIP receives this UIP as "parentUIP" as well as the child.
            AddUIPToViewPort("F2400", new FunctionArguments() { { "childObject", child }, { "parentUIP", this } }, ctrl.panelRelations);
            AddUIPToViewPort("F9500", new FunctionArguments() { { "entityObject", child } }, ctrl.tabPageActivities);
            // "F6000" is launched here with "consent" set to true into the consent tab, and
            // registered again below, without that argument, for the continuation tab.
            AddUIPToViewPort("F6000", new FunctionArguments() { { "entityObject", child }, { "consent", true } }, ctrl.tabPageConsent);
            AddUIPDelayedToViewPort("F16000", _delayUIPList, new FunctionArguments() { { "displayMode", "slave" }, { "entityObject", child } }, ctrl.tabPageHealthcare, ctrl.panelAssociatedGroups);
            // Registers the two document tabs only when at least one of their pages is still
            // present.
            AddEdocAndAcadra();
            // Added delayed
            AddUIPDelayedToTabPage("F6000", _delayUIPList, new FunctionArguments() { { "entityObject", child } }, ctrl.tabControlChild, ctrl.tabPageContinuation);
            AddUIPDelayedToTabPage("F5400", _delayUIPList, new FunctionArguments() { { "Child", child } }, ctrl.tabControlChild, ctrl.tabPageGrowth);
            AddUIPDelayedToTabPage("F20000", _delayUIPList, new FunctionArguments() { { "child", child } }, ctrl.tabControlChild, ctrl.tabPageInfants);
            AddUIPDelayedToTabPage("F4201", _delayUIPList, new FunctionArguments() { { "childObject", child } }, ctrl.tabControlChild, ctrl.tabPageADBBSchema);
            AddUIPDelayedToTabPage("F4301", _delayUIPList, new FunctionArguments() { { "childObject", child } }, ctrl.tabControlChild, ctrl.tabPagePUFSchema);
            AddUIPDelayedToTabPage("F4401", _delayUIPList, new FunctionArguments() { { "childObject", child } }, ctrl.tabControlChild, ctrl.tabPageNBOSchema);
            AddUIPDelayedToTabPage("F21000", _delayUIPList, new FunctionArguments() { { "child", child } }, ctrl.tabControlChild, ctrl.tabPageSchoolChildren);
            AddUIPDelayedToTabPage("F5200", _delayUIPList, new FunctionArguments() { { "childObject", child } }, ctrl.tabControlChild, ctrl.tabPageDiet);
            AddUIPDelayedToTabPage("F5100", _delayUIPList, new FunctionArguments() { { "Child", child } }, ctrl.tabControlChild, ctrl.tabPageHealth);
            AddUIPDelayedToTabPage("F11300", _delayUIPList, new FunctionArguments() { { "child", child } }, ctrl.tabControlChild, ctrl.tabPageSightHearingSchema);
            AddUIPDelayedToTabPage("F72300", _delayUIPList, new FunctionArguments() { { "childObject", child } }, ctrl.tabControlChild, ctrl.tabPageSchoolHealth);
            AddUIPDelayedToTabPage("F72400", _delayUIPList, new FunctionArguments() { { "childObject", child } }, ctrl.tabControlChild, ctrl.tabPageBrainAndHeart);
            AddUIPDelayedToTabPage("F4101", _delayUIPList, new FunctionArguments() { { "childObject", child } }, ctrl.tabControlLow, ctrl.tabPageEvents);
            AddUIPDelayedToTabPage("F4500", _delayUIPList, new FunctionArguments() { { "entityObject", child } }, ctrl.tabControlLow, ctrl.tabPageHistory);
            AddUIPDelayedToTabPage("M100", _delayUIPList, new FunctionArguments() { { "entityObject", child } }, ctrl.tabControlLow, ctrl.tabPageDocuments);
            AddUIPDelayedToTabPage("F80010", _delayUIPList, new FunctionArguments() { { "IPerson", child } }, ctrl.tabControlLow, ctrl.tabPageMedComMessages);
            AddUIPDelayedToTabPage("F4600", _delayUIPList, new FunctionArguments() { { "entityObject", child } }, ctrl.tabControlLow, ctrl.tabPageMessages);
        }
        
        private void AddEdocAndAcadra()
        {
            // One FunctionArguments object is built and shared by both registrations.
            if (ctrl.tabControlChild.TabPages.Contains(ctrl.tabPageEdoc) || ctrl.tabControlChild.TabPages.Contains(ctrl.tabPageAcadre))
            {
                var fa = new FunctionArguments();
                if (child != null)
                {
                    // Arguments carry the child's id, its CPR and the CPR of every relation
                    // returned by RelationHelper.Relations.
                    fa["entityId"] = child.ChildId;
                    fa["childCpr"] = child.Cpr;
                    IList<String> relationsCpr = new List<string>();
                    // Each relation is cast to ParentObject to read its Cpr.
                    foreach (ParentObject parent in RelationHelper.Relations(child.ChildId)) 
                    {
                        relationsCpr.Add(parent.Cpr);
                    }
                    fa["relationsCpr"] = relationsCpr;
                }
                if (ctrl.tabControlChild.TabPages.Contains(ctrl.tabPageEdoc))
                {
                    AddUIPDelayedToTabPage("M101", _delayUIPList, fa, ctrl.tabControlChild, ctrl.tabPageEdoc);
                }
                if (ctrl.tabControlChild.TabPages.Contains(ctrl.tabPageAcadre))
                {
                    AddUIPDelayedToTabPage("M102", _delayUIPList, fa, ctrl.tabControlChild, ctrl.tabPageAcadre);
                }
            }
        }

        /// <summary>
        /// Launches at once; the given arguments replace lfea.FuncArgs, and the view port is where
        /// the launched UIP is shown.
        /// </summary>
        private void AddUIPToViewPort(string functionId, FunctionArguments functionArguments, ScrollableControl viewPort) {
            var lfea = new LaunchFunctionEventAgrs(functionId);
            lfea.FuncArgs = functionArguments;
            lfea.ViewPort = viewPort;
            OnFunctionLaunchRequest(this, lfea);
        }

        /// <summary>
        /// Delayed launch where the triggering tab page and the view port that shows the UIP are
        /// different controls.
        /// </summary>
        private void AddUIPDelayedToViewPort(string functionId, DelayLoadedUIPList delayUIPList, FunctionArguments functionArguments, TabPage tabPage, ScrollableControl viewPort)
        {
            DelayLoadedUIP dlUIP = new DelayLoadedUIP(new LaunchFunctionEventAgrs(functionId) { FuncArgs = functionArguments, ViewPort = viewPort }, tabPage);
            dlUIP.LoadUIP += dlUIP_loadUIP;
            delayUIPList.Add(dlUIP);
        }

        private void AddUIPDelayedToTabPage(string functionId, DelayLoadedUIPList delayUIPList, FunctionArguments functionArguments, TabControl tabControl, TabPage tabPage)
        {
            // A page that is no longer in its tab control gets no registration, so its sub-UIP can
            // never be launched.
            if (tabControl.TabPages.Contains(tabPage))
            {
                // The tab page is both the trigger and the view port.
                DelayLoadedUIP dlUIP = new DelayLoadedUIP(new LaunchFunctionEventAgrs(functionId) { FuncArgs = functionArguments, ViewPort = tabPage }, tabPage);
                dlUIP.LoadUIP += dlUIP_loadUIP;
                delayUIPList.Add(dlUIP);
            }
        }

        private void EditChildUIP_afterDataReady(Object sender, EventArgs e)
        {
        }
        public void populateControl()
        {
            // Passes whether the continuation is an observation; clearing HasChanges afterwards
            // keeps changes raised while filling from marking the UIP dirty.
            ctrl.populateControl(child, childDetails, continuationBusinessManager.IsObservation());
            HasChanges = false;
        }



        /// <summary>
        /// End the function, return to wherever UIP was called from.
        /// </summary>
        private void UIPCancel(Object sender, EventArgs args)
        {
            // Reports the function as Canceled to whatever launched it; DataReady uses this when
            // local-area access is denied.
            FunctionCompleteEventArgs ctCompleteArgs = new FunctionCompleteEventArgs();
            ctCompleteArgs.CompletionStatus = enumFunctionCompletionStatus.Canceled;

            OnFunctionCompletion(this, ctCompleteArgs);
        }

        private void UIPDone(Object sender, EventArgs args)
        {
            // Reports Successful completion the same way UIPCancel reports Canceled.
            FunctionCompleteEventArgs ctCompleteArgs = new FunctionCompleteEventArgs();
            ctCompleteArgs.CompletionStatus = enumFunctionCompletionStatus.Successful;

            OnFunctionCompletion(this, ctCompleteArgs);
        }
        public override bool Save()
        {
            // An invalid form stops Save before anything is written, and false is returned.
            if (!ctrl.guiValidator1.IsValid(true))
            {
                return false;
            }
            // A loaded growth chart is told to save first; if it still has changes afterwards,
            // Save stops and returns false without updating child or details.
            if (guidGrowthChartUIP != null)
            {
                IUIProcess uip = GetChildProcess((Guid)guidGrowthChartUIP);
                FunctionArguments fa = new FunctionArguments();
                fa["GrowthChartPerformSave"] = true;
                uip.NotifyEnvironmentChange(fa);
                if (uip.HasChanges)
                {
                    return false;
                }
            }
            // Copies the form values into child and childDetails before they are sent to the data
            // managers.
            populateObject();
            // The objects returned by Update replace the in-memory ones, so later edits and
            // populateControl work on the saved state.
            child = (ChildObject)DataManagerFactory.childDataManager.Update(child);
            childDetails = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.Update(childDetails);
            // A loaded NBO schema wrapper is told that the details were saved, with the same
            // "ChildDetailsDataSaved" key the push router reacts to.
            if (guidNBOSchemaWrapperUIP != null)
            {
                log.Debug("NBOSchemaWrapper guid present which means it has been loaded. Now telling it about the save.");
                FunctionArguments fa = new FunctionArguments();
                fa.Add("ChildDetailsDataSaved", true);
                GetChildProcess((Guid)guidNBOSchemaWrapperUIP).NotifyEnvironmentChange(fa);
            }
            HasChanges = false;
            // Refills the form from the saved objects, which also resets HasChanges.
            populateControl();
            return true;
        }
        private void SaveChild(object sender, EventArgs e)
        {
            Save();
        }
        private void RevertChanges(object sender, EventArgs e)
        {
            // On Yes, the form is refilled from child and childDetails as held in memory,
            // discarding unsaved edits, and a confirmation is shown.
            if (MessageBox.Show("Er du sikker på at du vil opgive ændringerne?",
                "Confirmation",
                MessageBoxButtons.YesNo,
                MessageBoxIcon.Asterisk,
                MessageBoxDefaultButton.Button1) == DialogResult.Yes)
            {
                populateControl();
                MessageBox.Show("Indhold genskabt",
                    "Genskab indhold",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Asterisk,
                    MessageBoxDefaultButton.Button1);
            }
        }
        private void textBoxCPRNo_TextChanged(object sender, EventArgs e)
        {
            // Age is computed from the typed CPR text, so it follows edits before they are saved.
            ctrl.textBoxAge.Text = UIHelper.CalcAge(ctrl.textBoxCPRNo.Text);
        }

        private void tabPageGrowth_Invalidated(object sender, InvalidateEventArgs e)
        {
        }

        private void tabControlChild_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Passing the newly selected tab lets the list launch any delayed sub-UIP waiting for
            // it, which ends in dlUIP_loadUIP.
            _delayUIPList.check(ctrl.tabControlChild.SelectedTab);
        }
        private void tabControl1_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Same as above for the lower tab control.
            _delayUIPList.check(ctrl.tabControlLow.SelectedTab);
        }
        /// <summary>
        /// Launches a delayed sub-UIP, redraws its view port and, by function id, stores its task
        /// id, subscribes to its pushes, or both: "F20000", "F21000" and "F4600" push only, "F5100"
        /// and "F5200" store an id only, "F5400" and "F4401" do both.
        /// </summary>
        void dlUIP_loadUIP(object sender, LaunchFunctionEventAgrs lfea)
        {
            OnFunctionLaunchRequest(this, lfea);
            lfea.ViewPort.Invalidate();
            if (lfea.FunctionID == "F20000")
            {
                // TaskID is available after OnFunctionLaunchRequest and is used to find the
                // launched child process.
                GetChildProcess(lfea.TaskID).ObjectPush += new UIPObjectPushEventHandlerDelegate(EditChildUIP_ObjectPush);
            }
            if (lfea.FunctionID == "F21000")
            {
                GetChildProcess(lfea.TaskID).ObjectPush += new UIPObjectPushEventHandlerDelegate(EditChildUIP_ObjectPush);
            }
            if (lfea.FunctionID == "F5100")
            {
                guidHealthChartUIP = lfea.TaskID;
            }
            if (lfea.FunctionID == "F5200")
            {
                guidDietUIP = lfea.TaskID;
            }
            if (lfea.FunctionID == "F5400")
            {
                guidGrowthChartUIP = lfea.TaskID;
                GetChildProcess(lfea.TaskID).ObjectPush += new UIPObjectPushEventHandlerDelegate(EditChildUIP_ObjectPush);
            }
            if (lfea.FunctionID == "F4600") {
                GetChildProcess(lfea.TaskID).ObjectPush += new UIPObjectPushEventHandlerDelegate(EditChildUIP_ObjectPush);
            }
            if (lfea.FunctionID == "F4401") {
                guidNBOSchemaWrapperUIP = lfea.TaskID;
                GetChildProcess(lfea.TaskID).ObjectPush += new UIPObjectPushEventHandlerDelegate(EditChildUIP_ObjectPush);
            }
        }

        private void buttonYellowNote_Click(object sender, EventArgs e)
        {
            // The yellow note dialog works on childDetails and is modal, owned by the form holding
            // the control; the button colour is refreshed from childDetails after it closes.
            FormYellowNote fyn = new FormYellowNote(childDetails);
            fyn.ShowDialog(MainControl.FindForm());
            ctrl.updateYellowButtonColor(childDetails);
        }
        #region dataEntry

        private void _objChild_Changed(object sender, DataObjectChangedEventArgs e)
        {
            // Both objects' handlers are detached while ctrl.ChildChanged runs, so a change it
            // makes to child or childDetails does not call this handler again; HasChanges is saved
            // and restored so the refresh leaves the unsaved state as it was.
            log.Debug("-- Removing in 'Event'");
            child.Changed -= _objChild_Changed;
            childDetails.Changed -= _objChild_Changed;
            bool hasChanges = this.HasChanges;
            ctrl.ChildChanged(child, childDetails);
            this.HasChanges = hasChanges;
            log.Debug("-- Adding in 'Event'");
            childDetails.Changed += _objChild_Changed;
            child.Changed += _objChild_Changed;
        }

        private void populateObject()
        {
            // Copies control values into child and childDetails; Save calls this just before the
            // updates.
            ctrl.populateObject(child, childDetails);
        }

        #endregion
        #region logging
        /// <summary>
        /// One logger shared by all instances, named after this class.
        /// </summary>
        private static log4net.ILog log = log4net.LogManager.GetLogger(
            System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        #endregion
        public void PrintJournal()
        {
            // Launches function "F740" with the child so its journal can be printed.
            var lfea = new LaunchFunctionEventAgrs("F740");
            lfea.FuncArgs["childObject"] = child;
            OnFunctionLaunchRequest(this, lfea);
        }
        public bool CanPrintJournal
        {
            get
            {
                // Printing is offered only while a child is set.
                return child != null;
            }
        }

        private void RecalcGUI(ChildObject child, ChildDetailsObject childDetails)
        {
            // The NemSMS button is enabled only when the EnableNemSMS keyword flag is set.
            ctrl.buttonSendNemSMS.Enabled = DataManagerFactory.keywordManager.EnableNemSMS;   
        }
        /// <summary>
        /// standard UIP delegate
        /// </summary>
        /// <param name="sender">UIP calling</param>
        /// <param name="objects">the pushed objects</param>
        private void EditChildUIP_ObjectPush(IUIProcess sender, ObjectPushEventArgs objects)
        {
            log.DebugFormat("Got a push event from {0} - {1}.", sender.FunctionID, sender.FunctionName);
            if (objects.PushedObjects != null)
            {
                // Logs the result of MoveNext, which shows only whether the pushed collection has
                // at least one entry.
                log.DebugFormat("Push event first argument is : {0}", objects.PushedObjects.GetEnumerator().MoveNext());
                if (objects.PushedObjects.Contains("HealthChartDataSaved"))
                {
                    if (guidHealthChartUIP != null)
                    {
                        log.Debug("HealthChartUIP guid present which means it has been loaded. Now telling it about the push.");
                        GetChildProcess((Guid)guidHealthChartUIP).NotifyEnvironmentChange(objects.PushedObjects);
                    }
                }
                else if (objects.PushedObjects.Contains("DietDataSaved"))
                {
                    if (guidDietUIP != null)
                    {
                        log.Debug("DietUIP guid present which means it has been loaded. Now telling it about the push.");
                        GetChildProcess((Guid)guidDietUIP).NotifyEnvironmentChange(objects.PushedObjects);
                    }
                }
                else if (objects.PushedObjects.Contains("GrowthChartHasChanges"))
                {
                    // Unsaved growth chart edits count as unsaved changes of this UIP.
                    HasChanges = true;
                }
                else if (objects.PushedObjects.Contains("GrowthChartRequestSave"))
                {
                    // This Save in turn sends "GrowthChartPerformSave" to the growth chart before
                    // writing child and details.
                    Save();
                }
                else if (objects.PushedObjects.Contains("createMessage"))
                {
                    // Opens the NemSMS function exactly as the button does, using the current
                    // recipient selections.
                    buttonSendNemSMS_Click(null, null);
                }
                else if (objects.PushedObjects.Contains("ChildDetailsDataSaved"))
                {
                    log.Debug("Got push message from outside. Now calling populateControl");
                    // Refills the form from the in-memory objects and clears HasChanges.
                    populateControl();
                }
                else if (objects.PushedObjects.Contains("BirthInformationSaved"))
                {
                    if (sender.FunctionID == "F4401")
                    {
                        if (guidGrowthChartUIP != null)
                        {
                            log.Debug("GrowthChartUIP guid present which means it has been loaded. Now telling it about the push.");
                            GetChildProcess((Guid)guidGrowthChartUIP).NotifyEnvironmentChange(objects.PushedObjects);
                        }
                    }
                    else if (sender.FunctionID == "F5400")
                    {
                        if (guidNBOSchemaWrapperUIP != null)
                        {
                            log.Debug("NBOSchemaWrapper guid present which means it has been loaded. Now telling it about the push.");
                            GetChildProcess((Guid)guidNBOSchemaWrapperUIP).NotifyEnvironmentChange(objects.PushedObjects);
                        }
                    }
                }
            }
        }

        public void ExportJournal(string directoryName)
        {
            // Hands the directory name and the current child to ExportHelper.
            PrireRel.ObdeRa.Export.ExportHelper.ExportJournal(directoryName, child);
        }

        private void continuationBusinessManager_DataChanged(object sender, EventArgs e)
        {
            // Refreshes the archived label from the child's Archived value and the current
            // observation state whenever continuation data changes.
            ctrl.ConfigureArchivedLabel(child.Archived, continuationBusinessManager.IsObservation());
        }

        private delegate void DataReadyFunc();
    }
}
