/*
 * Drives the edit screen for one parent record. startFunction requires a parentObject argument and
 * builds an EditParentControl. It then fills the lookup combos and registers embedded
 * sub-functions: a few are launched at once into panels, and most wait until their tab is
 * selected. Finally it copies the parent's fields into the controls. DataReady then enforces
 * local-area access, enables the tabs and wires the tab-change handlers that trigger the deferred
 * loads. Save validates the form, copies the controls back into the shared parent field, persists
 * it through the parent data manager and notifies a waiting caller. The ctrl, parent and
 * continuationBusinessManager fields are used by nearly every method, so startFunction must run
 * before any handler or Save.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Text;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.Framework;
using static PrireRel.Framework.Statics;
using PrireRel.Journal;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Export;
using PrireRel.ObdeRa.Journal;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Print;
using PrireRel.ObdeRa.Child.BM.HealthChart;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.District.DL;
using PrireRel.ObdeRa.LocalArea.DL;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI;
using static PrireRel.ObdeRa.Parent.DL.ParentObject;

namespace PrireRel.ObdeRa.Parent.UI.EditParent
{
    /// <summary>
    /// Derives from BaseUIPThreaded and overrides its PrepareData hook (left empty) and its
    /// DataReady hook. Work that needs loaded data and the access check sits in DataReady.
    /// </summary>
    public class EditParentUIP : BaseUIPThreaded
    {
        /// <summary>
        /// The view created in startFunction. Every handler and Save dereference it, so none of
        /// them may run before startFunction.
        /// </summary>
        private EditParentControl ctrl;
        /// <summary>
        /// The parent being edited. It comes from the parentObject argument and is passed to the
        /// embedded sub-functions at start. After each Save it is replaced by the object the data
        /// manager returns.
        /// </summary>
        private PrireRel.ObdeRa.Parent.DL.ParentObject parent;

        /// <summary>
        /// Keyword that feeds ComboBoxStatus. Its items are bound with Text displayed and Value as
        /// the selected value that Save parses into Category.
        /// </summary>
        private Keyword statusKeyword;

        private Keyword GlobalSettings;

        /// <summary>
        /// Display member and wildcard text passed to the populate helpers. Throughout this class,
        /// SelectedIndex 0 in these combos is treated as no choice.
        /// </summary>
        private const string CONST_COMBOBOX_DISTRICT_WILDCARD = "";
        private const string CONST_COMBOBOX_DISTRICT_DISPLAY = "Name";
        private const string CONST_COMBOBOX_PERSON_WILDCARD = "";
        private const string CONST_COMBOBOX_PERSON_DISPLAY = "Name";
        private const string CONST_COMBOBOX_LOCALAREA_WILDCARD = "";
        private const string CONST_COMBOBOX_LOCALAREA_DISPLAY = "Name";

        /// <summary>
        /// Tab pages whose sub-functions are launched on demand. AddUIPDelayedToTabPage fills it,
        /// and it is checked against the selected tab on every tab change once DataReady has wired
        /// the handlers.
        /// </summary>
        private DelayLoadedUIPList _delayUIPList;

        private NemSMSHelper nemSMS;
        /// <summary>
        /// Continuation data for this parent. Its IsObservation result feeds the archived label and
        /// the archived layout, and its DataChanged event keeps the label current.
        /// </summary>
        private ContinuationBusinessManager continuationBusinessManager;

        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Item for the year combos, with Name displayed and YearValue as the numeric year. A blank
        /// entry with YearValue 0 stands for no year.
        /// </summary>
        private class Year
        {
            public string Name { get; set; }
            public int YearValue { get; set; }

            public Year(string name, int yearValue)
            {
                Name = name;
                YearValue = yearValue;
            }
        }
        /// <summary>
        /// Item for the month combos, with Name displayed and MonthValue as a zero-based index into
        /// the month name list (0 is the first month). The blank entry also uses 0.
        /// </summary>
        private class Month
        {
            public string Name { get; set; }
            public int MonthValue { get; set; }

            public Month(string name, int monthValue)
            {
                Name = name;
                MonthValue = monthValue;
            }
        }

        /// <summary>
        /// Sets the fixed function id and name the framework uses for this screen; they are the
        /// same for every instance.
        /// </summary>
        public EditParentUIP()
        {
            FunctionID = "F2100";
            FunctionName = "Edit Parent";
        }

        /// <summary>
        /// Start time set at the top of startFunction; the afterDataReady handler logs the
        /// milliseconds elapsed since then.
        /// </summary>
        DateTime performance;

        /// <summary>
        /// The main function start point
        /// PrireRel framework calls this function when a new function has been
        /// lauched; the control it sets as MainControl will be
        /// inserted into the ViewPort.
        /// </summary>
        public override void startFunction()
        {
            // Passes null arguments, which the overload rejects with InvalidOperationException, so
            // this entry point always throws. The screen can only be opened with a parentObject
            // argument.
            startFunction(null);
        }

        /// <summary>
        /// The main function start point
        /// PrireRel framework calls this function when a new function has been
        /// lauched; the control it sets as MainControl will be
        /// inserted into the ViewPort.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            // Taken first so that the logged open time covers the whole setup, including the later
            // data loading.
            performance = DateTime.Now;
            log.Debug("Open parent begin");
            log.Debug("parent uip start function");

            GlobalSettings = DataManagerFactory.keywordManager.GetKeyword("GlobalSettings");

            // Missing arguments and arguments without a parentObject key fail the same way, before
            // any control is created.
            if (args == null)
                throw new InvalidOperationException("This UIP expects a parent object to be passed in.");

            if (!args.Contains("parentObject"))
                throw new InvalidOperationException("This UIP expects a parent object to be passed in.");
            // The control must exist and be set as MainControl before the lookups, handlers and
            // sub-function launches below, since they all target its child controls.
            ctrl = new EditParentControl();

            MainControl = ctrl;
            nemSMS = new NemSMSHelper();

            // Optional integration pages are switched off by keyword. Later deferred registrations
            // check whether each page is still in its tab control, so a page taken out is skipped.
            if (!DataManagerFactory.keywordManager.IsEDocEnabledByKeyword)
            {
                ctrl.DisableTabPageEdoc();
            }

            if (!DataManagerFactory.keywordManager.IsAcadreEnabledByKeyword)
            {
                ctrl.DisableTabPageAcadre();
            }


            _delayUIPList = new DelayLoadedUIPList();

            // The tabs stay disabled, with layout suspended, until DataReady passes the local-area
            // check. DataReady re-enables them and resumes layout, so these two calls must stay
            // paired with it.
            ctrl.TabControlPersonalInformation.Enabled = false;
            ctrl.TabControlPersonalInformation.SuspendLayout();

            // FillUIFromParentObject sets these text boxes after this point, so the subtitle is
            // also built during the initial load.
            ctrl.TextBoxFirstname.TextChanged += updateSubtitle;
            ctrl.TextBoxLastname.TextChanged += updateSubtitle;


            // The handler only logs how long opening took.
            afterDataReady += EditChildUIP_afterDataReady;


            // The cast throws InvalidCastException if the argument is not a ParentObject.
            parent = (PrireRel.ObdeRa.Parent.DL.ParentObject)args["parentObject"];

            // Lookups are populated before FillUIFromParentObject so that setting SelectedValue
            // there can find matching entries. For an absent value the fill selects "-1", and
            // FillParentObjectFromUI maps "-1" back to null.
            DataManagerFactory.countryDataManager.GetDataList().Populate(ctrl.ComboBoxPersonalRelationCitizenship, "CountryName", "-");
            DataManagerFactory.languageDataManager.GetDataList().Populate(ctrl.comboBoxNativeLanguage, "Name", "-");
            DataManagerFactory.languageDataManager.GetDataList().Populate(ctrl.comboBoxIntepreterRequiredFrom, "Name", "-");
            DataManagerFactory.countyDataManager.GetDataList().Populate(ctrl.comboBoxForwardMunicipality, "Name", "-");
            statusKeyword = DataManagerFactory.keywordManager.GetKeyword("patientStatus");
            ctrl.ComboBoxStatus.DataSource = statusKeyword.Items;
            ctrl.ComboBoxStatus.DisplayMember = "Text";
            ctrl.ComboBoxStatus.ValueMember = "Value";

            // Immediate launches go into fixed panels: this one, and the relations and activities
            // views below. The tab-page sub-functions are only registered for deferred loading.
            AddUIPToViewPort("F2402", new FunctionArguments { { "parentObject", parent } }, ctrl.panelChildAssociation);
            // F6000 is registered twice with the same parent: here on the upper tab control, and
            // again below with consent set to true on the lower one.
            AddUIPDelayedToTabPage("F6000", _delayUIPList, new FunctionArguments { { "entityObject", parent } }, ctrl.TabControlPersonalInformation, ctrl.tabPageContinuation);

            // The pregnancy page is kept only when IsFemale is true. Otherwise it is removed, and
            // because AddUIPDelayedToTabPage skips pages absent from their tab control, nothing is
            // registered for it.
            if (IsFemale(parent))
            {
                AddUIPDelayedToTabPage("F7000", _delayUIPList, new FunctionArguments { { "parentObject", parent } }, ctrl.TabControlPersonalInformation, ctrl.TabPagePregnancy);
            }
            else
            {
                ctrl.RemoveTabPage(ctrl.TabControlPersonalInformation, ctrl.TabPagePregnancy);
            }
            AddUIPDelayedToTabPage("F3501", _delayUIPList, new FunctionArguments { { "parentObject", parent } }, ctrl.TabControlPersonalInformation, ctrl.tabPageEPDS);
            // The welfare sub-function uses the same parity test. A CPR that parses and ends in an
            // even digit gets F4105; an odd last digit, or text that does not parse, gets F4115.
            var parentWelfareFunctionId = IsFemale(parent) ? "F4105" : "F4115";
            AddUIPDelayedToTabPage(parentWelfareFunctionId, _delayUIPList, new FunctionArguments { { "parentObject", parent } }, ctrl.TabControlPersonalInformation, ctrl.tabPageParentWelfare);
            AddUIPDelayedToTabPage("F3601", _delayUIPList, new FunctionArguments { { "parentObject", parent } }, ctrl.TabControlPersonalInformation, ctrl.tabPageBrilato);
            AddUIPDelayedToTabPage("F3801", _delayUIPList, new FunctionArguments { { "parentObject", parent } }, ctrl.TabControlPersonalInformation, ctrl.tabPageWHOWellBeing);
            AddUIPDelayedToTabPage("F3901", _delayUIPList, new FunctionArguments { { "parentObject", parent } }, ctrl.TabControlPersonalInformation, ctrl.tabPageAlcohol);
            // These two pass the parent's Id and Cpr under the entityId and childCpr keys, with an
            // empty relationsCpr list.
            AddUIPDelayedToTabPage("M101", _delayUIPList, new FunctionArguments { { "entityId", parent.Id }, { "childCpr", parent.Cpr }, { "relationsCpr", new List<string>() } }, ctrl.TabControlPersonalInformation, ctrl.tabPageEdoc);
            AddUIPDelayedToTabPage("M102", _delayUIPList, new FunctionArguments { { "entityId", parent.Id }, { "childCpr", parent.Cpr }, { "relationsCpr", new List<string>() } }, ctrl.TabControlPersonalInformation, ctrl.tabPageAcadre);


            // Relations view launched at once into its panel, with displayMode set to slave.
            AddUIPToViewPort("F16000", new FunctionArguments { { "displayMode", "slave" }, { "entityObject", parent } }, ctrl.panelRelations);

            AddUIPToViewPort("F9500", new FunctionArguments { { "entityObject", parent } }, ctrl.tabPageActivities);

            AddUIPDelayedToTabPage("F6000", _delayUIPList, new FunctionArguments { { "entityObject", parent }, { "consent", true } }, ctrl.tabControlLow, ctrl.tabPageConsent);
            AddUIPDelayedToTabPage("F4500", _delayUIPList, new FunctionArguments { { "entityObject", parent } }, ctrl.tabControlLow, ctrl.tabPageHistory);
            AddUIPDelayedToTabPage("M100", _delayUIPList, new FunctionArguments { { "entityObject", parent } }, ctrl.tabControlLow, ctrl.tabPageDocumentStore);
            AddUIPDelayedToTabPage("F80010", _delayUIPList, new FunctionArguments { { "IPerson", parent } }, ctrl.tabControlLow, ctrl.tabPageMedComMessages);
            AddUIPDelayedToTabPage("F4600", _delayUIPList, new FunctionArguments { { "entityObject", parent } }, ctrl.tabControlLow, ctrl.tabPageMessages);

            // Attached before FillUIFromParentObject writes the zip code, so the city label is
            // filled during the initial load as well.
            ctrl.TextBoxZipCode.TextChanged += TextBoxZipCode_TextChanged;

            // Must be created before FillUIFromParentObject, because RecalcGUI there calls
            // IsObservation. Calling the handler directly sets the archived label once before any
            // change event arrives.
            continuationBusinessManager = new ContinuationBusinessManager(parent.Id);
            continuationBusinessManager.DataChanged += continuationBusinessManager_DataChanged;
            continuationBusinessManager_DataChanged(null, null);

            // The handlers below are attached only after this fill, so the initial values do not
            // reach them. FillUIFromParentObject also clears HasChanges itself.
            FillUIFromParentObject(parent);
            ctrl.comboBoxLocalArea.SelectedIndexChanged += comboBoxLocalArea_SelectedIndexChanged;
            ctrl.guiWatcher1.ContentChanged += new EventHandler(guiWatcher1_ContentChanged);
            ctrl.buttonYellowNote.Click += new EventHandler(buttonYellowNote_Click);
            // Sets the note button colour from the loaded YellowNote.
            updateYellowButtonColor();
        }

        /// <summary>
        /// Parses the whole CPR as a number and tests its parity. A number's parity equals that of
        /// its last digit, so a CPR ending in 4 returns true and one ending in 5 returns false.
        /// Text that does not parse (a hyphen, an empty string or null) returns false.
        /// </summary>
        private bool IsFemale(ParentObject parentObject)
        {
            long cpr;
            if (!long.TryParse(parentObject.Cpr, out cpr))
            {
                return false;
            }
            return cpr % 2 == 0;
        }

        /// <summary>
        /// Subtitle text from before the first name change. It is captured once so later edits
        /// rebuild from it instead of appending to an already extended text.
        /// </summary>
        private string origSubtitle = null;
        private void updateSubtitle(object sender, EventArgs e)
        {
            if (origSubtitle == null)
                origSubtitle = ctrl.labelSubtitle.Text;
            // Age comes from the stored parent's Cpr, not from TextBoxCpr, so typing in the CPR
            // box does not change it. With no age the trailing part is dropped. For subtitle
            // "Parent", names "ab" and "cd" and age "30" the label reads "PARENT - AB CD - 30".
            string age = UIHelper.CalcAge(parent.Cpr);
            if (string.IsNullOrEmpty(age))
                ctrl.labelSubtitle.Text = string.Format("{0} - {1} {2}", origSubtitle, ctrl.TextBoxFirstname.Text, ctrl.TextBoxLastname.Text).ToUpper();
            else
                ctrl.labelSubtitle.Text = string.Format("{0} - {1} {2} - {3}", origSubtitle, ctrl.TextBoxFirstname.Text, ctrl.TextBoxLastname.Text, age).ToUpper();
        }

        /// <summary>
        /// Logs the time since performance was set in startFunction, together with the parent Id.
        /// </summary>
        private void EditChildUIP_afterDataReady(object sender, EventArgs e)
        {
            log.DebugFormat("Performance : {0} took {1} milliseconds to open, id={2}.",
                this.FunctionName,
                DateTime.Now.Subtract(performance).TotalMilliseconds,
                parent.Id);
        }


        /// <summary>
        /// Detaches the handlers this class added to afterDataReady and to
        /// continuationBusinessManager. It dereferences continuationBusinessManager, so it requires
        /// startFunction to have run.
        /// </summary>
        public override void Dispose()
        {
            base.Dispose();
            afterDataReady -= EditChildUIP_afterDataReady;
            continuationBusinessManager.DataChanged -= continuationBusinessManager_DataChanged;
        }

        /// <summary>
        /// Refills the district and both healthcare person combos. A real local area supplies its
        /// active entries; index 0 supplies all active ones. Each previous selection is restored
        /// only if that value is still offered; otherwise the combo keeps whatever the populate
        /// call left selected.
        /// </summary>
        private void comboBoxLocalArea_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Captured before repopulating, because Populate replaces the lists and with them the
            // current selections.
            object districtOldIndex = ctrl.comboBoxDistrict.SelectedValue;
            object personOldIndex = ctrl.comboBoxHealthcarePerson.SelectedValue;
            object secondaryPersonOldIndex = ctrl.comboBoxSecondaryHealthcarePerson.SelectedValue;
            IEnumerable<DistrictObject> districts;
            IEnumerable<PersonObject> persons;
            if (ctrl.comboBoxLocalArea.SelectedIndex > 0)
            {
                LocalAreaObject l = (LocalAreaObject)ctrl.comboBoxLocalArea.SelectedItem;
                districts = l.ActiveDistricts(PrireRel.ObdeRa.Data.DataManagerFactory.districtDataManager);
                persons = l.ActivePersons(PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager);
            }
            else
            {
                districts = PrireRel.ObdeRa.Data.DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("isActive", true)).ToArray<DistrictObject>();
                persons = PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)).ToArray<PersonObject>();
            }
            PrireRel.ObdeRa.Data.DataManagerFactory.districtDataManager.Populate(ctrl.comboBoxDistrict, districts, CONST_COMBOBOX_DISTRICT_DISPLAY, CONST_COMBOBOX_DISTRICT_WILDCARD);
            PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager.Populate(ctrl.comboBoxHealthcarePerson, persons, CONST_COMBOBOX_PERSON_DISPLAY, CONST_COMBOBOX_PERSON_WILDCARD);
            PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager.Populate(ctrl.comboBoxSecondaryHealthcarePerson, persons, CONST_COMBOBOX_PERSON_DISPLAY, CONST_COMBOBOX_PERSON_WILDCARD);

            if (districtOldIndex != null && ctrl.comboBoxDistrict.ContainsValue(districtOldIndex))
                ctrl.comboBoxDistrict.SelectedValue = districtOldIndex;
            if (personOldIndex != null && ctrl.comboBoxHealthcarePerson.ContainsValue(personOldIndex))
                ctrl.comboBoxHealthcarePerson.SelectedValue = personOldIndex;
            if (secondaryPersonOldIndex != null && ctrl.comboBoxSecondaryHealthcarePerson.ContainsValue(secondaryPersonOldIndex))
                ctrl.comboBoxSecondaryHealthcarePerson.SelectedValue = secondaryPersonOldIndex;

        }


        /// <summary>
        /// Builds the year range from the parent's birth year to the current year, newest first,
        /// behind a blank entry. For a parent born 34 years before the current year the array has
        /// 34 + 2 = 36 slots: the blank plus 35 years.
        /// </summary>
        private static void InitYearCombos(EditParentControl ctrl, PrireRel.ObdeRa.Parent.DL.ParentObject parentObject)
        {
            // The fallback stays in place when the CPR fails validation, or when BirthDate throws;
            // the catch logs the CPR and keeps this value.
            DateTime parentDate = new DateTime(1980, 1, 1);
            if (Validators.IsCPRValid(parentObject.Cpr))
            {
                try
                {
                    parentDate = parentObject.BirthDate;
                }
                catch
                {
                    log.WarnFormat("error calculating parent date from parent Cpr : {0}", parentObject.Cpr);
                }
            }

            // One blank slot, plus one slot for each year from the birth year to the current year
            // inclusive.
            Year[] testYear = new Year[DateTime.Now.Year - parentDate.Year + 2];
            Year[] ArrayYear;


            int Counter = 0;
            testYear.SetValue(new Year("", 0), Counter);
            Counter = Counter + 1;
            for (int ValueYear = DateTime.Now.Year; ValueYear >= parentDate.Year; ValueYear--)
            {
                testYear.SetValue(new Year(ValueYear.ToString(), ValueYear), Counter);
                Counter = Counter + 1;
            }

            ArrayYear = new Year[testYear.Length];
            System.Array.Copy(testYear, ArrayYear, testYear.Length);
        }
        /// <summary>
        /// Builds the month list for monthCombo from the year selection. The blank year at index 0
        /// gives a single blank entry. The birth year gives the birth month through the twelfth
        /// month. Any other year gives all twelve months.
        /// </summary>
        private static void RefreshMonthCombo(PrireRel.ObdeRa.Parent.DL.ParentObject parentObject, PrireRel.ObdeRa.Controls.ComboBox yearCombo, PrireRel.ObdeRa.Controls.ComboBox monthCombo)
        {
            List<Month> testMonth = new List<Month>();
            if (yearCombo.SelectedIndex == 0)
            {
                testMonth.Add(new Month("", 0));
            }
            else
            {
                List<string> testMonths = new List<string>();
                testMonths.Add("Januar");
                testMonths.Add("Februar");
                testMonths.Add("Marts");
                testMonths.Add("April");
                testMonths.Add("Maj");
                testMonths.Add("Juni");
                testMonths.Add("Juli");
                testMonths.Add("August");
                testMonths.Add("September");
                testMonths.Add("Oktober");
                testMonths.Add("November");
                testMonths.Add("December");

                DateTime parentDate = new DateTime(1980, 1, 1);
                if (Validators.IsCPRValid(parentObject.Cpr))
                {
                    try
                    {
                        parentDate = parentObject.BirthDate;
                    }
                    catch
                    {
                        log.WarnFormat("error calculating parent date from parent Cpr : {0}", parentObject.Cpr);
                    }
                }


                // Inserting at the front while counting down keeps calendar order. For a birth
                // month of 10 the loop stops at index 9, so it inserts indexes 11, 10 and 9, and
                // the list reads Oktober, November, December.
                if (((Year)yearCombo.SelectedItem).YearValue.Equals(parentDate.Year))
                {
                    for (int monthValue = 11; monthValue >= parentDate.Month - 1; monthValue--)
                    {
                        testMonth.Insert(0, new Month(testMonths[monthValue], monthValue));
                    }
                }
                else
                {
                    int monthValue = 0;
                    foreach (string monthName in testMonths)
                    {
                        testMonth.Add(new Month(monthName, monthValue));
                        monthValue++;
                    }
                }
            }
            // The list is bound as the data source with Name shown and MonthValue as the value,
            // mirroring the year item layout.
            monthCombo.DataSource = testMonth;
            monthCombo.DisplayMember = "Name";
            monthCombo.ValueMember = "MonthValue";
        }

        /// <summary>
        /// Returns elapsed time from a year and month to today. A year alone defers to
        /// GetTimeIntervalInYears, a month alone uses the current year, and neither gives an empty
        /// string. A non-zero Month must be 1 to 12, because DateTime rejects other values.
        /// </summary>
        private string GetTimeIntervalInYearsAndMonths(int Year, int Month)
        {
            if (Year != 0 && Month == 0)
            {
                return GetTimeIntervalInYears(Year);
            }
            else if (Year == 0 && Month != 0)
            {
                Year = DateTime.Today.Year;
            }
            else if (Year == 0 && Month == 0)
            {
                return "";
            }
            // Years are whole days divided by 365 and the remainder divided by 30, both truncated.
            // For example, 400 days give 1 year, and 35 / 30 = 1 month, which takes the singular
            // word.
            DateTime tempDate = new DateTime(Year, Month, 1);
            TimeSpan years = DateTime.Today - tempDate;
            int fullyears = years.Days / 365;
            int halfyears = (years.Days - (fullyears * 365)) / 30;
            if (halfyears == 1)
                return fullyears + " år" + " og " + halfyears + " måned";
            else
                return fullyears + " år" + " og " + halfyears + " måneder";
        }
        /// <summary>
        /// Uses today's month in the given year, so only whole years count. A year three back spans
        /// 1095 or 1096 days, and both give 3.
        /// </summary>
        private string GetTimeIntervalInYears(int Year)
        {
            DateTime tempDate = new DateTime(Year, DateTime.Today.Month, 1);
            TimeSpan years = DateTime.Today - tempDate;
            return (years.Days / 365) + " år";
        }

        /// <summary>
        /// Copies the stored fields into the controls, fills the dependent combos, recomputes the
        /// archived and due-date layout, recolours protected fields and clears HasChanges. It runs
        /// at start and again when a sub-function pushes ParentDataSaved. InitYearCombos reads the
        /// parent field rather than obj, and both calls shown pass that same field.
        /// </summary>
        private void FillUIFromParentObject(PrireRel.ObdeRa.Parent.DL.ParentObject obj)
        {
            InitYearCombos(ctrl, parent);
            ctrl.TextBoxCpr.Text = obj.Cpr;
            ctrl.TextBoxFirstname.Text = obj.FirstName;
            ctrl.TextBoxLastname.Text = obj.LastName;
            ctrl.TextBoxAddress.Text = obj.Address;
            ctrl.TextBoxpersonalRelationInformationJobTitle.Text = obj.JobTitle;
            ctrl.TextBoxPhoneNo.Text = obj.Phone;
            ctrl.TextBoxWorkPhone.Text = obj.WorkPhone;
            ctrl.TextBoxMobilePhone.Text = obj.MobilePhone;
            ctrl.TextBoxEMail.Text = obj.Email;

            ctrl.checkBoxIsDKALSMSSubscriber.Checked = obj.HasNemSMS;
            ctrl.checkBoxIsDKALMailSubscriber.Checked = obj.HasDigitalPost;

            // Nullable lookup ids are selected by their string form, matching the string values
            // FillParentObjectFromUI casts back. A null id clears the selection.
            if (obj.Citizenship != null)
            {
                ctrl.ComboBoxPersonalRelationCitizenship.SelectedValue = ((int)obj.Citizenship).ToString();
            }
            else
            {
                ctrl.ComboBoxPersonalRelationCitizenship.SelectedItem = null;
            }
            if (obj.NativeLanguage != null)
            {
                ctrl.comboBoxNativeLanguage.SelectedValue = ((int)obj.NativeLanguage).ToString();
            }
            else
            {
                ctrl.comboBoxNativeLanguage.SelectedItem = null;
            }
            if (obj.PrimaryLanguage != null)
            {
                ctrl.textBoxLanguageSpoken.Text = obj.PrimaryLanguage;
            }
            ctrl.CheckBoxYesNoIntepreterRequired.Value = obj.IntepreterRequired;
            // A missing interpreter source selects "-1", which FillParentObjectFromUI turns back
            // into null.
            ctrl.comboBoxIntepreterRequiredFrom.SelectedValue = (obj.IntepreterRequiredFrom != null) ? ((int)obj.IntepreterRequiredFrom).ToString() : "-1";
            if (obj.Category != null)
            {
                ctrl.ComboBoxStatus.SelectedValue = ((int)obj.Category).ToString();
            }
            else
            {
                ctrl.ComboBoxStatus.SelectedItem = null;
                ctrl.ComboBoxStatus.SelectedItem = null;
            }
            // A null zip gives an empty box. The zip TextChanged handler then clears the city
            // label, since empty text fails int.Parse.
            if (obj.Zip == null)
            {
                ctrl.TextBoxZipCode.Text = "";
            }
            else
            {
                ctrl.TextBoxZipCode.Text = ((int)obj.Zip).ToString();
            }
            // All three ethnicity boxes are cleared, and at most one is then set from the single
            // enum value. On save they are read in the order first generation, second generation,
            // refugee, so if several are ticked the first wins.
            ctrl.CheckBoxPersonalRelationImmigrantFirstGeneration.Checked = false;
            ctrl.CheckBoxPersonalRelationImmigrantSecondGeneration.Checked = false;
            ctrl.CheckBoxPersonalRelationRefugee.Checked = false;
            if (obj.ImmigrantFirstGeneration != null)
            {
                switch (obj.ImmigrantFirstGeneration)
                {
                    case ParentObject.enumEthnicity.FirstGeneration:
                        ctrl.CheckBoxPersonalRelationImmigrantFirstGeneration.Checked = true;
                        break;
                    case ParentObject.enumEthnicity.SecondGeneration:
                        ctrl.CheckBoxPersonalRelationImmigrantSecondGeneration.Checked = true;
                        break;
                    case ParentObject.enumEthnicity.Refugee:
                        ctrl.CheckBoxPersonalRelationRefugee.Checked = true;
                        break;
                }
            }

            // The health fields start undetermined and empty. They change only when the youngest
            // child's latest health chart entry holds a value for this parent's role.
            ctrl.CheckBoxYesNoPersonalRelationHealthAllergies.Value = choices.undetermined;
            ctrl.TextBoxPersonalRelationHealthTypeAllergy.Text = "";
            ctrl.CheckBoxYesNoRadioButtonPersonalRelationHealthDiseases.Value = choices.undetermined;
            ctrl.textBoxPersonalRelationHandicaps.Text = "";
            // Employment and health values are stored on the youngest child's records, separately
            // for mother and father. The parent's role comes from its link to that child. First
            // throws if no entry in obj.Children has the child's id.
            if (obj.YoungestChild != null)
            {
                PrireRel.ObdeRa.Child.DL.ChildObject child = obj.YoungestChild;
                ParentType par = obj.Children.First(x => x.ChildId == child.ChildId).ParentType;
                bool isFemale = par == ParentType.Mother;
                bool isMale = par == ParentType.Father;
                // A parent type other than Mother or Father skips both branches, so the employment
                // boxes keep whatever they showed before.
                ChildDetailsObject childDetails = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(child.ChildId.ToString());

                if (isFemale)
                {
                    ctrl.CheckBoxYesNoEmploymentStatusZero.Value = childDetails.EmploymentStatusMotherZero;
                    ctrl.CheckBoxYesNoEmploymentStatusFive.Value = childDetails.EmploymentStatusMotherFive;
                    ctrl.CheckBoxYesNoEmploymentStatusPreSchool.Value = childDetails.EmploymentStatusMotherPreSchool;
                    ctrl.CheckBoxYesNoDontKnowEmploymentStatusPostSchool.Value = childDetails.EmploymentStatusMotherPostSchool;
                }
                else if (isMale)
                {
                    ctrl.CheckBoxYesNoEmploymentStatusZero.Value = childDetails.EmploymentStatusFatherZero;
                    ctrl.CheckBoxYesNoEmploymentStatusFive.Value = childDetails.EmploymentStatusFatherFive;
                    ctrl.CheckBoxYesNoEmploymentStatusPreSchool.Value = childDetails.EmploymentStatusFatherPreSchool;
                    ctrl.CheckBoxYesNoDontKnowEmploymentStatusPostSchool.Value = childDetails.EmploymentStatusFatherPostSchool;
                }

                HealthChartBusinessManager healthChartBusinessManager =
                    new HealthChartBusinessManager(
                    child.ChildId,
                    DataManagerFactory.journalInterventionResultManager,
                    DataManagerFactory.journalEntryManager
                );

                // Only the first active course and its last header are read. With no course or no
                // headers, the health fields keep the defaults set above.
                JournalSchemaCourseObject course = healthChartBusinessManager.getActiveCourses().FirstOrDefault();
                if (course != null)
                {
                    JournalSchemaDataHeaderObject[] headers = healthChartBusinessManager.getHeaders(course);
                    if (headers.Length > 0)
                    {
                        // Takes the newest header; with three headers the log names index 2.
                        JournalSchemaDataHeaderObject header = headers[headers.Length - 1];
                        log.Debug("Loading dataobject for the " + (headers.Length - 1) + "'th header");

                        JournalSchemaHealthChartDataObject healthChartDataObject = (JournalSchemaHealthChartDataObject)healthChartBusinessManager.getDataObject(header);

                        if (isFemale)
                        {
                            // Each nullable flag works the same way: null leaves the field
                            // undetermined, true sets yes together with its description text, and
                            // false sets no.
                            if (healthChartDataObject.AllergiesMotherZero != null)
                            {
                                if (healthChartDataObject.AllergiesMotherZero == true)
                                {
                                    ctrl.CheckBoxYesNoPersonalRelationHealthAllergies.Value = choices.yes;
                                    ctrl.TextBoxPersonalRelationHealthTypeAllergy.Text = healthChartDataObject.AllergiesDescriptionMotherZero;
                                }
                                else
                                    ctrl.CheckBoxYesNoPersonalRelationHealthAllergies.Value = choices.no;
                            }
                            if (healthChartDataObject.DisabilitiesAndMalformationMotherZero != null)
                            {
                                if (healthChartDataObject.DisabilitiesAndMalformationMotherZero == true)
                                {
                                    ctrl.CheckBoxYesNoRadioButtonPersonalRelationHealthDiseases.Value = choices.yes;
                                    ctrl.textBoxPersonalRelationHandicaps.Text = healthChartDataObject.DisabilitiesAndMalformationReasonMotherZero;
                                }
                                else
                                    ctrl.CheckBoxYesNoRadioButtonPersonalRelationHealthDiseases.Value = choices.no;
                            }
                        }
                        else if (isMale)
                        {
                            if (healthChartDataObject.AllergiesFatherZero != null)
                            {
                                if (healthChartDataObject.AllergiesFatherZero == true)
                                {
                                    ctrl.CheckBoxYesNoPersonalRelationHealthAllergies.Value = choices.yes;
                                    ctrl.TextBoxPersonalRelationHealthTypeAllergy.Text = healthChartDataObject.AllergiesDescriptionFatherZero;
                                }
                                else
                                    ctrl.CheckBoxYesNoPersonalRelationHealthAllergies.Value = choices.no;
                            }
                            if (healthChartDataObject.DisabilitiesAndMalformationFatherZero != null)
                            {
                                if (healthChartDataObject.DisabilitiesAndMalformationFatherZero == true)
                                {
                                    ctrl.CheckBoxYesNoRadioButtonPersonalRelationHealthDiseases.Value = choices.yes;
                                    ctrl.textBoxPersonalRelationHandicaps.Text = healthChartDataObject.DisabilitiesAndMalformationReasonFatherZero;
                                }
                                else
                                    ctrl.CheckBoxYesNoRadioButtonPersonalRelationHealthDiseases.Value = choices.no;
                            }
                        }
                    }
                }
            }

            // Education and vocational training are stored directly on the parent, not on the
            // child records.
            ctrl.CheckBoxYesNoEducationLower.Value = obj.education10gradeOrLower;
            ctrl.CheckBoxYesNoEducationUpper.Value = obj.educationUpperSecondarySchool;
            ctrl.CheckBoxYesNoEducationTwoYears.Value = obj.VocationalTraining;


            // The picker's check state records whether a due date exists. Value is set only when
            // one does, so an unchecked picker keeps its previous date, and Save ignores that
            // date.
            ctrl.DateTimePickerDueDate.Checked = obj.PregnancyDueDate != null;
            if (obj.PregnancyDueDate != null)
                ctrl.DateTimePickerDueDate.Value = ((DateTime)obj.PregnancyDueDate);



            // Archived and passive each use a pair of boxes. Only the box matching the flag is set
            // here, and Save reads only checkBoxArchived and checkBoxPassive.
            if (obj.Archived)
                ctrl.checkBoxArchived.Checked = true;
            else
                ctrl.checkBoxNotArchived.Checked = true;

            ctrl.checkBoxIsManualEditingAllowed.Checked = obj.IsManualEditingAllowed;

            if (obj.Passive)
                ctrl.checkBoxPassive.Checked = true;
            else
                ctrl.checkBoxActive.Checked = true;

            // Null permission selects "-1", which FillParentObjectFromUI turns back into null;
            // other values select their id string.
            ctrl.comboBoxForwardMunicipality.SelectedValue = (obj.PermissionToForwardToMunicipality == null) ? "-1" : ((int)obj.PermissionToForwardToMunicipality).ToString();
            ctrl.checkBoxYesNoPermissionToForwardToOtherMunicipality.NullableBoolean = obj.PermissionToForwardToOtherMunicipality;

            ctrl.checkBoxIsPhoneNumberProtected.Checked = obj.IsPhoneNumberSecret;
            ctrl.checkBoxAddressProtection.Checked = obj.AddressProtection;

            // InitComboBoxes must follow the field copies and come before RecalcGUI. HasChanges is
            // cleared last, so the programmatic changes above do not count as user edits.
            InitComboBoxes(obj);

            RecalcGUI(obj);

            this.updateAddressProtection(obj);
            this.updatePhoneNumberProtection(obj);

            HasChanges = false;
         }


        /// <summary>
        /// Fills the local area combo with active areas, passing the parent's stored area to
        /// PopulateEnsurePresence. Districts and persons come from that area or from all active
        /// entries, each again passed with its stored id. It then selects the stored ids and loads
        /// the care level and partner fields.
        /// </summary>
        internal void InitComboBoxes(ParentObject obj)
        {
            DataList localAreasList = DataManagerFactory.localAreaDataManager.GetDataList(new SingleFieldFilter("isActive", true));

            DataManagerFactory.localAreaDataManager.PopulateEnsurePresence(
                ctrl.comboBoxLocalArea,
                localAreasList,
                obj.LocalArea,
                CONST_COMBOBOX_LOCALAREA_DISPLAY,
                CONST_COMBOBOX_LOCALAREA_WILDCARD);
            if (obj.LocalArea != null)
                ctrl.comboBoxLocalArea.SelectedValue = obj.LocalArea.Value.ToString();

            IEnumerable<DistrictObject> districts;
            IEnumerable<PersonObject> persons;
            // Same choice of source as comboBoxLocalArea_SelectedIndexChanged. That handler is
            // attached only after the first fill, so it does not run here.
            if (ctrl.comboBoxLocalArea.SelectedIndex > 0)
            {
                LocalAreaObject l = (LocalAreaObject)ctrl.comboBoxLocalArea.SelectedItem;
                districts = l.ActiveDistricts(DataManagerFactory.districtDataManager);
                persons = l.ActivePersons(DataManagerFactory.personDataManager);
            }
            else
            {
                districts = DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("isActive", true)).ToArray<DistrictObject>();
                persons = DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)).ToArray<PersonObject>();
            }
            DataManagerFactory.districtDataManager.PopulateEnsurePresence(
                ctrl.comboBoxDistrict,
                districts,
                obj.District,
                CONST_COMBOBOX_DISTRICT_DISPLAY,
                CONST_COMBOBOX_DISTRICT_WILDCARD);
            DataManagerFactory.personDataManager.PopulateEnsurePresence(
                ctrl.comboBoxHealthcarePerson,
                persons,
                obj.HealthcarePerson,
                CONST_COMBOBOX_PERSON_DISPLAY,
                CONST_COMBOBOX_PERSON_WILDCARD);
            DataManagerFactory.personDataManager.PopulateEnsurePresence(
                ctrl.comboBoxSecondaryHealthcarePerson,
                persons,
                obj.SecondaryHealthcarePerson,
                CONST_COMBOBOX_PERSON_DISPLAY,
                CONST_COMBOBOX_PERSON_WILDCARD);
            if (obj.District != null) 
                ctrl.comboBoxDistrict.SelectedValue = obj.District.Value.ToString();
            if (obj.HealthcarePerson != null) 
                ctrl.comboBoxHealthcarePerson.SelectedValue = obj.HealthcarePerson.Value.ToString();
            if (obj.SecondaryHealthcarePerson != null)
                ctrl.comboBoxSecondaryHealthcarePerson.SelectedValue = obj.SecondaryHealthcarePerson.Value.ToString();

            // Care level options are "" and "1" to "4"; the blank at index 0 saves as null. A
            // stored level outside 1 to 4 has no match, so FirstOrDefault yields null and no item
            // is selected.
            String[] testExperience = new String[] { "", "1", "2", "3", "4" };

            ctrl.ComboBoxCareLevel.Items.Clear();
            ctrl.ComboBoxCareLevel.Items.AddRange(testExperience);
            if (obj.CareLevel != null)
                ctrl.ComboBoxCareLevel.SelectedItem = testExperience.FirstOrDefault(x => x == obj.CareLevel.Value.ToString());
            ctrl.textBoxPhysician.Text = obj.PartnerPhysician;
            ctrl.textBoxCaseWorkerName.Text = obj.PartnerCaseWorker;
            ctrl.textBoxIntepreterName.Text = obj.PartnerInterpreter;
            ctrl.textBoxOtherPartner1.Text = obj.PartnerOther1;
            ctrl.textBoxOtherPartner2.Text = obj.PartnerOther2;
            ctrl.textBoxOtherPartner3.Text = obj.PartnerOther3;
            ctrl.checkBoxIsVisibleInParentSolution.Checked = obj.IsVisibleInParentSolution;
        }

        /// <summary>
        /// Copies the control values into obj and returns the same instance; Save passes the parent
        /// field. Empty or whitespace phone and e-mail fields become null, while names, address and
        /// partner texts are stored as typed.
        /// </summary>
        private ParentObject FillParentObjectFromUI(ParentObject obj)
        {
            obj.Cpr = ctrl.TextBoxCpr.Text;
            obj.FirstName = ctrl.TextBoxFirstname.Text;
            obj.LastName = ctrl.TextBoxLastname.Text;
            obj.Address = ctrl.TextBoxAddress.Text;
            obj.JobTitle = ctrl.TextBoxpersonalRelationInformationJobTitle.Text;
            obj.Phone = String.IsNullOrWhiteSpace(ctrl.TextBoxPhoneNo.Text) ? null : ctrl.TextBoxPhoneNo.Text;
            obj.WorkPhone = String.IsNullOrWhiteSpace(ctrl.TextBoxWorkPhone.Text) ? null : ctrl.TextBoxWorkPhone.Text;
            obj.MobilePhone = String.IsNullOrWhiteSpace(ctrl.TextBoxMobilePhone.Text) ? null : ctrl.TextBoxMobilePhone.Text;
            obj.Email = String.IsNullOrWhiteSpace(ctrl.TextBoxEMail.Text) ? null : ctrl.TextBoxEMail.Text;
            // Empty text gives null. Any other text goes to int.Parse, which throws
            // FormatException on text such as "12a4".
            if (ctrl.TextBoxZipCode.Text == "")
                obj.Zip = null;
            else
                obj.Zip = int.Parse(ctrl.TextBoxZipCode.Text);
            obj.ImmigrantFirstGeneration = null;
            if (ctrl.CheckBoxPersonalRelationImmigrantFirstGeneration.Checked)
                obj.ImmigrantFirstGeneration = ParentObject.enumEthnicity.FirstGeneration;
            else if (ctrl.CheckBoxPersonalRelationImmigrantSecondGeneration.Checked)
                obj.ImmigrantFirstGeneration = ParentObject.enumEthnicity.SecondGeneration;
            else if (ctrl.CheckBoxPersonalRelationRefugee.Checked)
                obj.ImmigrantFirstGeneration = ParentObject.enumEthnicity.Refugee;
            // A null value or "-1" means no choice. Any other value string is parsed as an int, so
            // "45" becomes 45.
            obj.Citizenship = ctrl.ComboBoxPersonalRelationCitizenship.SelectedValue == null || (string)ctrl.ComboBoxPersonalRelationCitizenship.SelectedValue == "-1" ? null : (int?)int.Parse((string)ctrl.ComboBoxPersonalRelationCitizenship.SelectedValue);
            obj.NativeLanguage = ctrl.comboBoxNativeLanguage.SelectedValue == null || (string)ctrl.comboBoxNativeLanguage.SelectedValue == "-1" ? null : (int?)int.Parse((string)ctrl.comboBoxNativeLanguage.SelectedValue);
            obj.PrimaryLanguage = ctrl.textBoxLanguageSpoken.Text;
            obj.IntepreterRequired = ctrl.CheckBoxYesNoIntepreterRequired.Value;
            obj.IntepreterRequiredFrom = ctrl.comboBoxIntepreterRequiredFrom.SelectedValue == null || (string)ctrl.comboBoxIntepreterRequiredFrom.SelectedValue == "-1" ? null : (int?)int.Parse((string)ctrl.comboBoxIntepreterRequiredFrom.SelectedValue);
            obj.Category = ctrl.ComboBoxStatus.SelectedValue == null || (string)ctrl.ComboBoxStatus.SelectedValue == "-1" ? null : (int?)int.Parse((string)ctrl.ComboBoxStatus.SelectedValue);
            obj.education10gradeOrLower = ctrl.CheckBoxYesNoEducationLower.Value;
            obj.educationUpperSecondarySchool = ctrl.CheckBoxYesNoEducationUpper.Value;
            obj.VocationalTraining = ctrl.CheckBoxYesNoEducationTwoYears.Value;

            // Index 0 means no choice. For any other row, the selected value string is parsed as
            // the id.
            if (ctrl.comboBoxLocalArea.SelectedIndex > 0)
                obj.LocalArea = int.Parse((string)ctrl.comboBoxLocalArea.SelectedValue);
            else
                obj.LocalArea = null;
            if (ctrl.comboBoxDistrict.SelectedIndex > 0)
                obj.District = int.Parse((string)ctrl.comboBoxDistrict.SelectedValue);
            else
                obj.District = null;
            if (ctrl.comboBoxHealthcarePerson.SelectedIndex > 0)
                obj.HealthcarePerson = int.Parse((string)ctrl.comboBoxHealthcarePerson.SelectedValue);
            else
                obj.HealthcarePerson = null;
            if (ctrl.comboBoxSecondaryHealthcarePerson.SelectedIndex > 0)
                obj.SecondaryHealthcarePerson = int.Parse((string)ctrl.comboBoxSecondaryHealthcarePerson.SelectedValue);
            else
                obj.SecondaryHealthcarePerson = null;

            if (ctrl.DateTimePickerDueDate.Checked)
                obj.PregnancyDueDate = ctrl.DateTimePickerDueDate.Value;
            else
                obj.PregnancyDueDate = null;

            // Care level is read from the item text itself: the blank item gives null, and "3"
            // gives 3.
            if (ctrl.ComboBoxCareLevel.SelectedIndex > 0)
                obj.CareLevel = int.Parse((string)ctrl.ComboBoxCareLevel.SelectedItem);
            else
                obj.CareLevel = null;
            obj.PartnerPhysician = ctrl.textBoxPhysician.Text;
            obj.PartnerCaseWorker = ctrl.textBoxCaseWorkerName.Text;
            obj.PartnerInterpreter = ctrl.textBoxIntepreterName.Text;
            obj.PartnerOther1 = ctrl.textBoxOtherPartner1.Text;
            obj.PartnerOther2 = ctrl.textBoxOtherPartner2.Text;
            obj.PartnerOther3 = ctrl.textBoxOtherPartner3.Text;
            obj.IsVisibleInParentSolution = ctrl.checkBoxIsVisibleInParentSolution.Checked;
            obj.Archived = ctrl.checkBoxArchived.Checked;
            obj.Passive = ctrl.checkBoxPassive.Checked;
            obj.IsManualEditingAllowed = ctrl.checkBoxIsManualEditingAllowed.Checked;
            obj.IsPhoneNumberSecret = ctrl.checkBoxIsPhoneNumberProtected.Checked;
            obj.AddressProtection = ctrl.checkBoxAddressProtection.Checked;
            obj.PermissionToForwardToOtherMunicipality = ctrl.checkBoxYesNoPermissionToForwardToOtherMunicipality.NullableBoolean;
            // Like the other lookups, a null selection and the "-1" entry both map to null.
            obj.PermissionToForwardToMunicipality = ctrl.comboBoxForwardMunicipality.SelectedValue == null || ((string)ctrl.comboBoxForwardMunicipality.SelectedValue) == "-1" ? null : (int?)int.Parse((string)ctrl.comboBoxForwardMunicipality.SelectedValue);

            return obj;
        }

        /// <summary>
        /// Shows a fixed heading saying the page has errors and cannot be saved. A non-null extra
        /// message follows after a blank line.
        /// </summary>
        private void showValidationError(string additionalErrorMessage)
        {
            StringBuilder sb = new StringBuilder();
            sb.AppendLine("Siden indeholder fejl og kan ikke gemmes.");
            if (additionalErrorMessage != null)
            {
                sb.AppendLine();
                sb.AppendLine(additionalErrorMessage);
            }
            MessageBox.Show(sb.ToString());
        }

        private void showValidationError()
        {
            showValidationError(null);
        }

        /// <summary>
        /// Order matters. Validate, run the base Save, fill the object from the controls, update it
        /// through the data manager, and keep the returned object as parent for later saves and
        /// reloads.
        /// </summary>
        public override bool Save()
        {
            // IsValid(true, false) must pass before anything is written. On failure the user sees
            // the message, and false is returned with parent untouched.
            if (!ctrl.guiValidator1.IsValid(true, false))
            {
                showValidationError();
                return false;
            }

            base.Save();

            parent = FillParentObjectFromUI(parent);
            parent = (ParentObject)DataManagerFactory.parentDataManager.Update(parent);

            // After saving, the state derived from stored values is recomputed and HasChanges is
            // cleared. A caller waiting for completion gets the saved parent under parentObject.
            TMCStatusMessageHandler.Info("Personlig relation er gemt.", true);
            RecalcGUI(parent);
            updateAddressProtection(parent);
            updatePhoneNumberProtection(parent);

            HasChanges = false;
            if (IsCallbackRequired)
            {
                FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
                args.CompletionStatus = enumFunctionCompletionStatus.Successful;
                args.ReturnValues["parentObject"] = parent;
                OnFunctionCompletion(this, args);
            }
            return true;
        }

        /// <summary>
        /// The phone, mobile and work phone text turns SundOrange when the saved object marks the
        /// number secret, and black otherwise. It follows the object, not the checkbox, until a
        /// save or fill.
        /// </summary>
        private void updatePhoneNumberProtection(ParentObject parentObject)
        {
            ctrl.TextBoxPhoneNo.ForeColor = parentObject.IsPhoneNumberSecret ? PrireRel.ObdeRa.Controls.Colors.SundOrange : Color.Black;
            ctrl.TextBoxMobilePhone.ForeColor = parentObject.IsPhoneNumberSecret ? PrireRel.ObdeRa.Controls.Colors.SundOrange : Color.Black;
            ctrl.TextBoxWorkPhone.ForeColor = parentObject.IsPhoneNumberSecret ? PrireRel.ObdeRa.Controls.Colors.SundOrange : Color.Black;
        }

        /// <summary>
        /// The same rule for the address, driven by the object's AddressProtection flag.
        /// </summary>
        private void updateAddressProtection(ParentObject parentObject)
        {
            if (parentObject.AddressProtection)
            {
                ctrl.TextBoxAddress.ForeColor = PrireRel.ObdeRa.Controls.Colors.SundOrange;
            }
            else
            {
                ctrl.TextBoxAddress.ForeColor = System.Drawing.Color.Black;
            }
            ctrl.TextBoxAddress.BackColor = ctrl.TextBoxAddress.BackColor;
        }

        /// <summary>
        /// Any watched content change marks the screen dirty. Save and FillUIFromParentObject reset
        /// the flag.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            HasChanges = true;
        }

        /// <summary>
        /// Looks up the city for the zip text. Non-numeric text clears the label, as does a number
        /// of any length other than 4. A 4-character number queries by zipId and shows the city
        /// when that key is in the result, or clears the label when the key is missing. When the
        /// query returns no rows, the label keeps its previous text.
        /// </summary>
        private void TextBoxZipCode_TextChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.TextBox junk = (PrireRel.ObdeRa.Controls.TextBox)sender;

            PrireRel.ObdeRa.Controls.Label label = ctrl.LabelPersonalRelationInformationCityName;
            string input = junk.Text;

            try
            {
                // The parse result is discarded; the call serves only as a numeric check, and only
                // FormatException is caught.
                int.Parse(input);
            }
            catch (System.FormatException)
            {
                label.Text = "";
                return;
            }

            // For example, "8000" is looked up, while "800" just clears the label.
            if (input.Length == 4)
            {
                DataList list = null;
                DataFilter zipFilter = new SingleFieldFilter("zipId", input);
                list = DataManagerFactory.zipDataManager.GetDataList(zipFilter);

                if (list.Count > 0)
                {
                    ZipObject zip = (ZipObject)list.GetDataObjectByKey(input);
                    if (zip != null)
                    {
                        label.Text = zip.City;
                        return;
                    }
                    else
                    {
                        label.Text = "";
                        return;
                    }
                }
            }
            else
            {
                label.Text = "";
            }
        }

        /// <summary>
        /// Runs the access check, then enables the tabs and attaches the handlers that need loaded
        /// data.
        /// </summary>
        protected override void DataReady()
        {
            log.Debug("Begin DataReady");
            PersonObject currentUser = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(TMCUser.UserId.ToString());

            // With local-area security on, a user with no area whose ClinicId equals the parent's
            // LocalArea is refused, and a user with no areas at all is refused too. A parent with
            // no local area is always allowed because of the inner null check. Refusal hides the
            // control, shows a message and completes the function as Canceled, leaving the tabs
            // disabled.
            if (DataManagerFactory.keywordManager.EnableLocalAreaSecurity)
            {
                if (currentUser.LocalAreas.All(x => x.ClinicId != parent.LocalArea))
                {
                    if (parent.LocalArea != null)
                    {
                        ctrl.Hide();
                        System.Windows.Forms.MessageBox.Show("Du kan ikke åbne denne journal, da du ikke er i samme lokalområde som borgeren. Kontakt din systemadministrator hvis du har spørgsmål.", "", System.Windows.Forms.MessageBoxButtons.OK);
                        FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
                        args.CompletionStatus = enumFunctionCompletionStatus.Canceled;
                        base.OnFunctionCompletion(this, args);
                        return;
                    }
                }
            }

            // The tab-change handlers are attached only here, so deferred sub-functions cannot be
            // triggered before access is granted.
            ctrl.TabControlPersonalInformation.Enabled = true;
            ctrl.TabControlPersonalInformation.ResumeLayout();
            ctrl.buttonSendNemSMS.Click += new EventHandler(buttonSendNemSMS_Click);
            ctrl.TabControlPersonalInformation.SelectedIndexChanged += TabControlPersonalInformation_SelectedIndexChanged;
            ctrl.tabControlLow.SelectedIndexChanged += TabControlLow_SelectedIndexChanged;
            log.Debug("End DataReady");
        }

        /// <summary>
        /// Gives the newly selected lower tab to the deferred list, which decides whether a pending
        /// sub-function belongs to it.
        /// </summary>
        void TabControlLow_SelectedIndexChanged(object sender, EventArgs e)
        {
            _delayUIPList.check(ctrl.tabControlLow.SelectedTab);
        }

        /// <summary>
        /// The same check for the upper tab control.
        /// </summary>
        void TabControlPersonalInformation_SelectedIndexChanged(object sender, EventArgs e)
        {
            _delayUIPList.check(ctrl.TabControlPersonalInformation.SelectedTab);
        }

        /// <summary>
        /// Nothing to prepare here; the data reading for this screen is done in startFunction.
        /// </summary>
        protected override void PrepareData()
        {
        }

        /// <summary>
        /// Raised by a DelayLoadedUIP when its sub-function is to be launched. It forwards the
        /// request to the framework and repaints the target page. For F7000 and F4600 it then
        /// subscribes to that child's ObjectPush, looked up by the TaskID from the launch, so
        /// pushes from them reach EditParentUIP_ObjectPush.
        /// </summary>
        private void DlUIP_LoadUIP(object sender, LaunchFunctionEventAgrs lfea)
        {
            base.OnFunctionLaunchRequest(this, lfea);

            lfea.ViewPort.Invalidate();
           
            switch (lfea.FunctionID)
            {
                case "F7000":
                case "F4600":
                    this.GetChildProcess(lfea.TaskID).ObjectPush += EditParentUIP_ObjectPush;
                    break;
            }
        }

        /// <summary>
        /// Modal note dialog for the parent. The button colour is recomputed from parent.YellowNote
        /// after the dialog closes.
        /// </summary>
        private void buttonYellowNote_Click(object sender, EventArgs e)
        {
            FormYellowNote formYellowNote = new FormYellowNote(parent);
            formYellowNote.ShowDialog(ctrl.FindForm());
            this.updateYellowButtonColor();
        }

        /// <summary>
        /// Yellow when a non-empty note exists; SundLightGreen when the note is null or empty.
        /// </summary>
        private void updateYellowButtonColor()
        {
            if (parent.YellowNote != null && parent.YellowNote.Length > 0)
            {
                ctrl.buttonYellowNote.BackColor = System.Drawing.Color.Yellow;
            }
            else
            {
                ctrl.buttonYellowNote.BackColor = PrireRel.ObdeRa.Controls.Colors.SundLightGreen;
            }
        }

        /// <summary>
        /// Prints the journal for the current parent field, which after a Save is the object the
        /// data manager returned.
        /// </summary>
        public void PrintJournal()
        {
            PrintHelper.PrintJournal(parent);
        }

        /// <summary>
        /// Launches M1110 with the parent under the key ParentObject (capital P, unlike the other
        /// launches here) and brings it to the front. A createMessage push also reaches it, with
        /// null sender and arguments.
        /// </summary>
        void buttonSendNemSMS_Click(object sender, EventArgs e)
        {
            LaunchFunctionEventAgrs lfea = new LaunchFunctionEventAgrs("M1110");
            lfea.FuncArgs.Add("ParentObject", parent);
            base.OnFunctionLaunchRequest(this, lfea);
            base.BringUIPtoFront(lfea.TaskID);
        }

        /// <summary>
        /// Recomputes the state that depends on stored values: the archived layout with the
        /// continuation observation flag, the SMS button from the EnableNemSMS keyword, and
        /// due-date visibility. The parameter hides the parent field.
        /// </summary>
        private void RecalcGUI(ParentObject parent)
        {
            ctrl.ConfigureArchivedGUI(parent, continuationBusinessManager.IsObservation());
            ctrl.buttonSendNemSMS.Enabled = DataManagerFactory.keywordManager.EnableNemSMS;

            ctrl.RecalcDueDateVisibility();
        }



        /// <summary>
        /// Immediate launch: the framework receives the request with viewPort as the host control.
        /// </summary>
        private void AddUIPToViewPort(string functionId, FunctionArguments functionArguments, ScrollableControl viewPort)
        {
            var lfea = new LaunchFunctionEventAgrs(functionId);
            lfea.FuncArgs = functionArguments;
            lfea.ViewPort = viewPort;
            base.OnFunctionLaunchRequest(this, lfea);
        }

        /// <summary>
        /// Registers a deferred launch only if tabPage is currently in tabControl; otherwise
        /// nothing happens, which is how removed pages are skipped. The DelayLoadedUIP raises
        /// LoadUIP, and DlUIP_LoadUIP performs the actual launch.
        /// </summary>
        private void AddUIPDelayedToTabPage(string functionId, DelayLoadedUIPList delayUIPList, FunctionArguments functionArguments, PrireRel.ObdeRa.Controls.TabControl tabControl, TabPage tabPage)
        {
            if (tabControl.TabPages.Contains(tabPage))
            {
                var lfea = new LaunchFunctionEventAgrs(functionId);
                lfea.FuncArgs = functionArguments;
                lfea.ViewPort = tabPage;
                var delayedUIP = new DelayLoadedUIP(lfea, tabPage);
                delayedUIP.LoadUIP += DlUIP_LoadUIP;
                delayUIPList.Add(delayedUIP);
            }
        }



        //Export eJournal PDFeJournal
        public void ExportJournal(string directoryPath)
        {
            // Exports the current parent's journal into the given directory.
            ExportHelper.ExportJournal(directoryPath, parent);
        }

        /// <summary>
        /// Handles pushes from F7000 and F4600. A ParentDataSaved entry reloads the form from the
        /// parent field, replacing the control contents and clearing HasChanges. Otherwise a
        /// createMessage entry opens the SMS function, so when both are present only the reload
        /// runs. The second log line records the MoveNext result, which is true when the collection
        /// has any element.
        /// </summary>
        private void EditParentUIP_ObjectPush(IUIProcess sender, ObjectPushEventArgs objects)
        {
            log.DebugFormat("Got a push event from {0} - {1}.", sender.FunctionID, sender.FunctionName);
            if (objects.PushedObjects != null)
            {
                log.DebugFormat("Push event first argument is : {0}", objects.PushedObjects.GetEnumerator().MoveNext());
                if (objects.PushedObjects.Contains("ParentDataSaved"))
                {
                    log.Debug("Got push message from outside. Now calling populateControl");
                    FillUIFromParentObject(parent);
                }
                else if (objects.PushedObjects.Contains("createMessage"))
                {
                    buttonSendNemSMS_Click(null, null);
                }
            }
        }
        /// <summary>
        /// Refreshes only the archived label, from parent.Archived and the observation flag.
        /// startFunction also calls it once directly with null arguments.
        /// </summary>
        private void continuationBusinessManager_DataChanged(object sender, EventArgs e)
        {
            ctrl.ConfigureArchivedLabel(parent.Archived, continuationBusinessManager.IsObservation());
        }
    }
}
