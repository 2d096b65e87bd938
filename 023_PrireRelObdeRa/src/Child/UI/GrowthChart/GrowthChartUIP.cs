/*
 * Runs the growth-chart screen for one child: startFunction builds a GrowthChartControl, wires its
 * buttons, menus and list view to the handlers here, makes sure the child has an active growth
 * course, loads birth information and then fills the list and chart. Growth records are read per
 * person through a GrowthChartBusinessManager, one record per course, taking the data object
 * behind each course's last header. Records go into the list view, and only records passed with
 * plot set go into the shared points list that redrawChart hands to the generator chosen in the
 * combo box. Adding, editing and deleting go through dialogs and can write a note to the child's
 * journal continuation. Saving birth information is routed through object pushes to the hosting
 * page and comes back through NotifyEnvironmentChange. startFunction must run before any handler,
 * because it creates _ctrlGraph and sets _objChild.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.Controls;
using PrireRel.Framework;
using PrireRel.Interfaces;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.BM.BirthInformation;
using PrireRel.ObdeRa.Child.BM.GrowthChart;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Print;
using ZedGraph;
using PrireRel.ObdeRa.Relation.DL;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart
{
    /// <summary>
    /// Screen controller for function F5400. Its handlers share the control, the child, the plotted
    /// points and the birth-information state.
    /// </summary>
    public class GrowthChartUIP : BaseUIP
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Lets prepareData marshal dataReady onto the control's thread through
        /// ISynchronizeInvoke.Invoke.
        /// </summary>
        private delegate void DataReadyFunc(); //for invokes..

        private const string GROWTH_CHART_LABEL = "Growth";

        /// <summary>
        /// List view format built from the child in startFunction. Only the clearing path of
        /// initResultBox uses it.
        /// </summary>
        private GrowthChartListViewFormat gclvf;
        private GeneralConfig gc;

        /// <summary>
        /// Measurements drawn by redrawChart. initResultBox adds to it only when plot is true, so
        /// parent records shown in the list are not plotted. Deletes remove from it directly.
        /// </summary>
        private readonly List<JournalSchemaGrowthChartDataObject> points =
            new List<JournalSchemaGrowthChartDataObject>();

        private GrowthChartControl _ctrlGraph;
        private ChildObject _objChild;

        //// Birth information vars
        private BirthInformationBusinessManager bmBirth = null;
        private JournalSchemaCourseObject courseBirth = null;
        private JournalSchemaDataHeaderObject headerBirth = null;
        private JournalSchemaBirthInformationDataObject objBirth = null;

        /// <summary>
        /// Only identifies the function; all setup happens in startFunction.
        /// </summary>
        public GrowthChartUIP()
        {
            FunctionID = "F5400";
            FunctionName = "Child growth chart using ZedChart...";
        }

        /// <summary>
        /// Passing null makes the overload below throw InvalidOperationException, so a host must
        /// use the argument form.
        /// </summary>
        public override void startFunction()
        {
            startFunction(null);
        }

        /// <summary>
        /// Order matters here: the control and child must exist before the handlers run, and birth
        /// data must be loaded before the chart generators are built.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            log.Debug("Starting the ChildGrowthChartZed... startFunction begin");
            gc = (GeneralConfig) ConfigFactory.configuration(GeneralConfig.ConfigID);

            // The new control becomes MainControl, which is also the owner of the dialogs opened
            // later.
            _ctrlGraph = new GrowthChartControl();
            MainControl = _ctrlGraph;

            // Arguments without a "Child" entry leave _objChild null. _objChild is dereferenced a
            // few lines further on, so the entry is needed in practice.
            if (args != null)
            {
                log.Debug("Growth chart UIP recieved a Child Object");

                if (args.Contains("Child"))
                    _objChild = (ChildObject)args["Child"];
            }
            else
            {
                throw new InvalidOperationException("Cannot call this without a child");
            }

            // set event handlers in our own UIP class...
            _ctrlGraph.buttonAdd.Click += AddGrowthRecordHandler;
            _ctrlGraph.checkBoxFather.CheckedChanged += checkBoxFather_CheckedChanged;
            _ctrlGraph.checkBoxMother.CheckedChanged += checkBoxMother_CheckedChanged;
            // Modify shares the list view's ItemActivate handler, so both open the same edit
            // dialog for the selected row.
            _ctrlGraph.buttonModify.Click += listViewData_ItemActivate;
            _ctrlGraph.buttonDelete.Click += buttonDelete_Click;
            _ctrlGraph.buttonPrint.Click += ButtonPrint_Click;
            
            _ctrlGraph.Save_Clicked += _ctrlGraph_Save_Clicked;
            _ctrlGraph.ContentChanged += _ctrlGraph_ContentChanged;

            // listView:
            _ctrlGraph.listViewData.ItemActivate += listViewData_ItemActivate;

            log.Debug(
                "setup businessmanager, find an active growth course, or if none present, create one...");
            gclvf = new GrowthChartListViewFormat(_objChild);
            log.Debug("getActiveCourses begin");
            // If the child has no active growth course, one is created and the list is read again,
            // so initResultBox gets at least one course.
            var bm = GetGrowthChartBusinessManager(_objChild.EntityId);
            var courses = bm.getActiveCourses();
            log.Debug("getActiveCourses end");
            if (courses.Length == 0)
            {
                log.Debug("newCourseObject begin");
                bm.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress,
                    "Vækst skema");
                courses = bm.getActiveCourses();
                log.Debug("newCourseObject end");
            }
            log.Debug("Starting the ChildGrowthChartZed... startFunction end");

            // Fills objBirth, which GetGrowthChartGenerators needs on the next line to decide on
            // preterm correction.
            prepareData();

            // environment provider plays no role for UI charts..
            var gens = GetGrowthChartGenerators(_objChild, objBirth, new ResourceFileBasedReferenceLinesProvider());
            InitChartTypeSelector(gens);
            // Subscribed after InitChartTypeSelector, so setting the data source and preselecting
            // an index do not call redrawChart. initResultBox draws once the points are loaded.
            _ctrlGraph.comboBoxChartType.SelectedIndexChanged += comboBoxChartType_SelectedIndexChanged;
            // when the init is done we refresh everything

            initResultBox(bm, courses, true, true, objBirth, _objChild, null);

            _ctrlGraph.textBoxGestationAge.Focus();

            (_ctrlGraph.guiValidator1.GetValidationSchema(_ctrlGraph.textBoxGestationAge) ??
             _ctrlGraph.guiValidator1.AddTextBox(_ctrlGraph.textBoxGestationAge)).
                AddCustomValidator(new GrowthChartZedGestationAgeValidator(_ctrlGraph.textBoxGestationAge));
            (_ctrlGraph.guiValidator1.GetValidationSchema(_ctrlGraph.textBoxGestationAgeDays) ??
             _ctrlGraph.guiValidator1.AddTextBox(_ctrlGraph.textBoxGestationAgeDays)).
                AddCustomValidator(new GrowthChartZedGestationAgeDaysValidator(_ctrlGraph.textBoxGestationAgeDays));
            (_ctrlGraph.guiValidator1.GetValidationSchema(_ctrlGraph.textBoxApgar) ??
             _ctrlGraph.guiValidator1.AddTextBox(_ctrlGraph.textBoxApgar)).
                AddCustomValidator(new GrowthChartZedApgarValidator(_ctrlGraph.textBoxApgar));

            _ctrlGraph.labelAge.Text = UIHelper.CalcAge(_objChild.Cpr);

            _ctrlGraph.contextMenuListView.Popup += contextMenuListView_Popup;
            _ctrlGraph.menuItemShowMother.Click += menuItemShowMother_Click;
            _ctrlGraph.menuItemShowFather.Click += menuItemShowFather_Click;
            _ctrlGraph.menuItemDelete.Click += menuItemDelete_Click;
            _ctrlGraph.menuItemCreate.Click += menuItemCreate_Click;
            _ctrlGraph.menuItemOpen.Click += menuItemOpen_Click;
            _ctrlGraph.listViewData.SelectedIndexChanged += listViewData_SelectedIndexChanged;
            _ctrlGraph.menuItemPrint.Click += MenuItemPrint_Click;

        }

        /// <summary>
        /// Delete and Modify are enabled only while a row is selected.
        /// </summary>
        private void listViewData_SelectedIndexChanged(object sender, EventArgs e)
        {
            _ctrlGraph.buttonDelete.Enabled = _ctrlGraph.listViewData.SelectedItems.Count > 0;
            _ctrlGraph.buttonModify.Enabled = _ctrlGraph.listViewData.SelectedItems.Count > 0;
        }

        #region local eventhandlers

        /// <summary>
        /// The menu items below forward to the matching buttons, so each action has a single code
        /// path.
        /// </summary>
        private void menuItemOpen_Click(object sender, EventArgs e)
        {
            _ctrlGraph.buttonModify.PerformClick();
        }

        private void menuItemCreate_Click(object sender, EventArgs e)
        {
            _ctrlGraph.buttonAdd.PerformClick();
        }

        private void menuItemDelete_Click(object sender, EventArgs e)
        {
            _ctrlGraph.buttonDelete.PerformClick();
        }

        /// <summary>
        /// Toggling the checkbox raises CheckedChanged, which rebuilds the list through
        /// filterChanged.
        /// </summary>
        private void menuItemShowFather_Click(object sender, EventArgs e)
        {
            _ctrlGraph.checkBoxFather.Checked = !_ctrlGraph.checkBoxFather.Checked;
        }

        private void menuItemShowMother_Click(object sender, EventArgs e)
        {
            _ctrlGraph.checkBoxMother.Checked = !_ctrlGraph.checkBoxMother.Checked;
        }

        /// <summary>
        /// Syncs the menu's enabled and checked state with the current selection and checkboxes
        /// each time the menu opens.
        /// </summary>
        private void contextMenuListView_Popup(object sender, EventArgs e)
        {
            _ctrlGraph.menuItemDelete.Enabled = _ctrlGraph.listViewData.SelectedItems.Count > 0;
            _ctrlGraph.menuItemOpen.Enabled = _ctrlGraph.listViewData.SelectedItems.Count > 0;

            _ctrlGraph.menuItemShowFather.Checked = _ctrlGraph.checkBoxFather.Checked;
            _ctrlGraph.menuItemShowMother.Checked = _ctrlGraph.checkBoxMother.Checked;

        }


        /// <summary>
        /// Opens the selected growth record for editing, saves the changes and
        /// optionally records them in the journal continuation.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void listViewData_ItemActivate(object sender, EventArgs e)
        {
            // Guards the Modify button, which can fire with nothing selected.
            if (_ctrlGraph.listViewData.SelectedItems.Count > 0)
            {
                var wrapper = _ctrlGraph.listViewData.SelectedObjectOfType<JournalSchemaGrowthChartDataObjectWrapper>();

                var objGrowth = wrapper.JournalSchemaGrowthChartDataObject;

                // The dialog edits a wrapper around the record, so it knows which person the
                // record belongs to.
                var f = new FormGrowthRecordDetails(wrapper, _objChild.ChildId);
                f.ShowDialog(MainControl);
                if (f.DialogResult == DialogResult.OK)
                {
                    FillGrowthObject(f, objGrowth);
                    // Saved with a manager keyed on the record's own person, so a parent's record
                    // stays under that parent's entity.
                    GetGrowthChartBusinessManager(wrapper.Person.EntityId).save(objGrowth);

                    if (f.checkBoxSaveRegInCont.Checked)
                        AddJournalContinuationItems(objGrowth, enumEditAction.EditGrowthItem);

                    // Only the edited row is refreshed, and then the chart is redrawn from points.
                    // points holds the same object that was edited.
                    _ctrlGraph.listViewData.Rebuild(wrapper);
                    redrawChart();
                }
            }
        }

        /// <summary>
        /// Copies the dialog fields into the record. Double.Parse throws FormatException on
        /// non-numeric weight or height text. The head circumference is kept unchanged when its box
        /// is disabled or empty, and the referral flag is kept when its checkbox is disabled.
        /// </summary>
        private static void FillGrowthObject(FormGrowthRecordDetails f, JournalSchemaGrowthChartDataObject objGrowth)
        {
            objGrowth.MeassurementDate = f.dateTimePickerMeasuredDate.Value;
            objGrowth.WeightInKg = Double.Parse(f.textBoxWeight.Text);
            objGrowth.HeightInCm = Double.Parse(f.textBoxHeight.Text);
            if (f.textBoxHeadCircumference.Enabled && f.textBoxHeadCircumference.Text != "")
                objGrowth.HeadCircumference = Double.Parse(f.textBoxHeadCircumference.Text);
            objGrowth.Note = f.textBoxNote.Text;
            if (f.checkBoxReferral.Enabled)
                objGrowth.Referral = f.checkBoxReferral.Checked;
        }

        /// <summary>
        /// Redraws the chart using the selected chart generator, and the loaded datapoints.
        /// </summary>
        private void redrawChart()
        {
            // SelectedItem is null while the data source is changing; the combo box handler checks
            // for that before calling here.
            AbstractGrowthChartGenerator selectedGrowthChartGenerator =
                (AbstractGrowthChartGenerator) _ctrlGraph.comboBoxChartType.SelectedItem;

            GrowthChartUIHelper.DrawChart(_ctrlGraph, selectedGrowthChartGenerator, points);
        }

        /// <summary>
        /// Builds the ordered list bound to the chart-type combo box. For a preterm birth (1 to 36
        /// gestation weeks) three corrected 24-to-42 generators go first. Example: 32 weeks and 3
        /// days gives 32*7+3-280 = -53 correction days. Term births, unknown birth data or
        /// GestationAge 0 give 0, and null GestationAgeDays counts as 0.
        /// </summary>
        public static AbstractGrowthChartGenerator[] GetGrowthChartGenerators(ChildObject child,
            JournalSchemaBirthInformationDataObject birth, IReferenceLinesProvider provider)
        {
            int defaultGestationInDaysForFullTerm = 280;

            int correctionDaysForPretermBirth = 0;

            List<AbstractGrowthChartGenerator> gens = new List<AbstractGrowthChartGenerator>();


            if (birth != null && birth.GestationAge > 0 && birth.GestationAge < 37) //preterm...
            {
                correctionDaysForPretermBirth = birth.GestationAge*7 + (birth.GestationAgeDays ?? 0) -
                                                defaultGestationInDaysForFullTerm;

                gens.AddRange(new AbstractGrowthChartGenerator[]
                {
                    new WeightOverAge0024to0042ChartGenerator(child, provider, correctionDaysForPretermBirth),
                    new HeightOverAge0024to0042ChartGenerator(child, provider, correctionDaysForPretermBirth),
                    new HeadOverAge0024to0042ChartGenerator(child, provider, correctionDaysForPretermBirth)
                });
            }

            // For a term birth the indices are: 0 weight 0-05, 4 weight 0-2, 7 weight 0-5, 13 BMI
            // 5-18. These are the indices InitChartTypeSelector preselects. Only the weight,
            // height and head over age generators in the younger ranges receive the correction.
            gens.AddRange(new AbstractGrowthChartGenerator[]
            {
                new WeightOverAge0To05ChartGenerator(child, provider, correctionDaysForPretermBirth),
                new HeightOverAge0To05ChartGenerator(child, provider, correctionDaysForPretermBirth),
                new WeightOverHeight0To05ChartGenerator(child, provider),
                new HeadOverAge0To2ChartGenerator(child, provider, correctionDaysForPretermBirth),
                new WeightOverAge0To2ChartGenerator(child, provider, correctionDaysForPretermBirth),
                new HeightOverAge0To2ChartGenerator(child, provider, correctionDaysForPretermBirth),
                new WeightOverHeight0To2ChartGenerator(child, provider),
                new WeightOverAge0To5ChartGenerator(child, provider),
                new HeightOverAge0To5ChartGenerator(child, provider),
                new WeightOverHeight0To5ChartGenerator(child, provider),
                new WeightOverAge5To18ChartGenerator(child, provider),
                new HeightOverAge5To18ChartGenerator(child, provider),
                new BMIOverAge0To5ChartGenerator(child, provider),
                new BMIOverAge5To18ChartGenerator(child, provider)

            });

            return gens.ToArray();
        }

        private void InitChartTypeSelector(AbstractGrowthChartGenerator[] chartGenerators)
        {
            // ValueMember and DisplayMember both read the generator's "name" property.
            _ctrlGraph.comboBoxChartType.DataSource = chartGenerators;
            _ctrlGraph.comboBoxChartType.ValueMember = "name";
            _ctrlGraph.comboBoxChartType.DisplayMember = "name";

            try
            {
                // Months past the last full year: at 1 year and 3 months, 15 % 12 = 3.
                int ageInMonthsOverOneYear = AgeCalculator.MonthsBetween(
                    AgeCalculator.CprToDate(_objChild.Cpr),
                    DateTime.Now)%12;
                long age = AgeCalculator.CalcAge(_objChild.Cpr);

                // Example: a child of 8 months has age 0 and 8 months, so the first test fails and
                // age < 2 selects index 4.
                if (age == 0 && ageInMonthsOverOneYear < 6)
                    _ctrlGraph.comboBoxChartType.SelectedIndex = 0; //wght 0-6
                else if (age < 2)
                    _ctrlGraph.comboBoxChartType.SelectedIndex = 4; // wght 0-2
                else if (age < 5)
                    _ctrlGraph.comboBoxChartType.SelectedIndex = 7; // wght 0-5
                else _ctrlGraph.comboBoxChartType.SelectedIndex = 13; // BMi 5 - 18

            }
            catch (Exception ex)
            {
                log.Warn("Unable to preselect correct element in comboBoxChartType.. failed to determine age from Cpr " + _objChild.Cpr,
                         ex);
                _ctrlGraph.comboBoxChartType.SelectedItem = chartGenerators[0];
            }
 
        }

        /// <summary>
        /// Loads birthinformation. - to calc correction on age for pretermbirths when using tables
        /// </summary>
        private void prepareData()
        {
            ISynchronizeInvoke uiInvoker = _ctrlGraph;
            // A new manager is created on each call, so a reload after saving sees the newly saved
            // header.
            bmBirth = new BirthInformationBusinessManager(_objChild.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);

            log.Debug("getActiveBirthInformationCourses begin");
            JournalSchemaCourseObject[] courses = bmBirth.getActiveCourses();
            log.Debug("getActiveBirthInformationCourses end");

            // Still use the old label for 8-10 month visit
            if (courses.Length == 0)
                courseBirth = bmBirth.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress,
                    "8-10 måneders besøg");
            else
                courseBirth = courses[0];

            // The last header is taken as the current version of the birth information.
            JournalSchemaDataHeaderObject[] headers = bmBirth.getHeaders(courseBirth);

            if (headers.Length != 0)
                headerBirth = headers[headers.Length - 1];

            if (null != headerBirth)
            {
                objBirth = (JournalSchemaBirthInformationDataObject) bmBirth.getDataObject(headerBirth);
                if (null != objBirth)
                    objBirth.Header = headerBirth;
            }

            // When called from another thread, the GUI update runs on the control's thread through
            // the delegate.
            if (uiInvoker.InvokeRequired)
                uiInvoker.Invoke(new DataReadyFunc(dataReady), null);
            else dataReady();
        }

        /// <summary>
        /// Fills the GUI only when birth data exists, then resets the save option and HasChanges,
        /// because freshly loaded data counts as unchanged.
        /// </summary>
        private void dataReady()
        {
            if (null != objBirth)
            {
                _ctrlGraph.fillGUI(objBirth);
            }

            _ctrlGraph.ConfigureSchemaSaveOption(objBirth, false);

            //gui content is loaded ..
            _ctrlGraph.Enabled = true;
            HasChanges = false;
        }

        /// <summary>
        /// Freshen growt charts, clear listbox. and opt to remove all, or clear only growth records
        /// </summary>
        /// <param name="DoClearListBox"> if not set.. it will only clear growth records - there are cases where more than growth records ar available (for reference) </param>
        private void initResultBox(GrowthChartBusinessManager bmGrowth, JournalSchemaCourseObject[] coursesGrowth,
            bool DoClearListBox, bool plot, JournalSchemaBirthInformationDataObject birth, IPerson person, ParentType? parentType)
        {
            log.Debug("initResultBox begin");
            // With DoClearListBox false, the existing rows and points are kept and the new records
            // are added to them.
            if (DoClearListBox)
            {
                _ctrlGraph.listViewData.Items.Clear();
                points.Clear();
            }

            JournalSchemaGrowthChartDataObject objGrowth;

            int defaultGestationInDaysForFullTerm = 280;

            int correctionDaysForPretermBirth = 0;

            // Same calculation as GetGrowthChartGenerators, except that the week threshold here is
            // under 40.
            if (birth != null && birth.GestationAge > 0 && birth.GestationAge < 40)
            {
                correctionDaysForPretermBirth = birth.GestationAge*7 + (birth.GestationAgeDays ?? 0) -
                                                defaultGestationInDaysForFullTerm;
            }

            var wrapperList = new List<JournalSchemaGrowthChartDataObjectWrapper>();

            // Each course holds one growth record. The data object behind its last header is the
            // current version of that record.
            foreach (JournalSchemaCourseObject course in coursesGrowth)
            {
                JournalSchemaDataHeaderObject lastHeader = null;

                JournalSchemaDataHeaderObject[] headers = bmGrowth.getHeaders(course);
                if (headers.Length != 0)
                {
                    lastHeader = headers[headers.Length - 1];
                    objGrowth = (JournalSchemaGrowthChartDataObject) bmGrowth.getDataObject(lastHeader);
                    objGrowth.MeassurementDate.AddDays(correctionDaysForPretermBirth);
                    if (plot)
                        points.Add(objGrowth);
                    // The wrapper records the person and parent type, which the edit and delete
                    // handlers use to pick the right manager.
                    wrapperList.Add(new JournalSchemaGrowthChartDataObjectWrapper(objGrowth, person, parentType));
                }
            }

            // The clearing path repopulates with the list format. Otherwise the Populate overload
            // taking true is used with the rows that are already there.
            if (DoClearListBox)
            {
                _ctrlGraph.listViewData.Populate(wrapperList, gclvf);
            }
            else
            {
                _ctrlGraph.listViewData.Populate(wrapperList, true);
            }
            redrawChart();
            log.Debug("initResultBox end");
        }

        /// <summary>
        /// Records are stored per person entity, so the child, mothers and fathers each get their
        /// own manager.
        /// </summary>
        private GrowthChartBusinessManager GetGrowthChartBusinessManager(int entityId)
        {
            return new GrowthChartBusinessManager(entityId, DataManagerFactory.journalInterventionResultManager,
                DataManagerFactory.journalEntryManager);
        }

        private void AddGrowthRecordHandler(object sender, EventArgs e)
        {
            log.Debug("AddGrowthRecordHandler begin");

            var f = new FormGrowthRecordDetails();
            f.StartPosition = FormStartPosition.CenterParent;


            // The child is first and is preselected at index 0, followed by every mother and then
            // every father.
            var weightablePersons = new List<GrowthChartPersonWrapper>()
            {
                //(1) add child
                new GrowthChartPersonWrapper(_objChild)
            };
            //(2) add mothers
            weightablePersons.AddRange(_objChild.ChildId.Mothers().Select(mother => new GrowthChartPersonWrapper(mother, ParentType.Mother)));
            //(3) add fathers
            weightablePersons.AddRange(_objChild.ChildId.Fathers().Select(father => new GrowthChartPersonWrapper(father, ParentType.Father)));


            f.comboBoxPerson.DisplayMember = "Display";
            f.comboBoxPerson.DataSource = weightablePersons;
            f.comboBoxPerson.SelectedIndex = 0;

            f.ShowDialog(MainControl);
            if (f.DialogResult == DialogResult.OK)
            {
                JournalSchemaGrowthChartDataObject objGrowth = null;
                var selectedPersonWrapper = (GrowthChartPersonWrapper) f.comboBoxPerson.SelectedItem;
                var bm = GetGrowthChartBusinessManager(selectedPersonWrapper.PersonObject.EntityId);
                // Each new record gets its own new course. The one-element courses array lets
                // initResultBox add just this record.
                objGrowth = (JournalSchemaGrowthChartDataObject) bm.newDataObject();
                objGrowth.Course = bm.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId,
                    JournalSchemaCourseObject.CourseStatus.InProgress, "Vækst skema");
                JournalSchemaCourseObject[] courses = new JournalSchemaCourseObject[1];
                courses[0] = objGrowth.Course;

                f.FillGrowthObject(objGrowth);

                bm.save(objGrowth);

                // A referral starts the standard activity flow for the child.
                if (objGrowth.Referral)
                    InitiateNewActivity();

                if (f.checkBoxSaveRegInCont.Checked)
                    AddJournalContinuationItems(objGrowth, enumEditAction.AddGrowthItem);

                //  1. if person is parent.. and the checkbox is unchecked..
                if (!(_ctrlGraph.checkBoxFather.Checked) && selectedPersonWrapper.IsParent && selectedPersonWrapper.ParentType == ParentType.Father)
                {
                    _ctrlGraph.checkBoxFather.Checked = true;
                    log.Debug("AddGrowthRecordHandler end (show father info in list turned on)");
                    return;
                }
                //  2. if person is parent.. and the checkbox is unchecked..
                else if (!(_ctrlGraph.checkBoxMother.Checked) && selectedPersonWrapper.IsParent && selectedPersonWrapper.ParentType == ParentType.Mother)
                {
                    _ctrlGraph.checkBoxMother.Checked = true;
                    log.Debug("AddGrowthRecordHandler end (show mother info in list turned on)");
                    return;
                }
                //  3. if person is parent, and checkbox is checked.. add to list regardless of gender..
                else if (selectedPersonWrapper.IsParent)
                {
                    initResultBox(bm, courses, false, false, objBirth, selectedPersonWrapper.PersonObject, selectedPersonWrapper.ParentType);
                }
                //  4. if person is child or other type.. add to list..
                else
                {
                    initResultBox(bm, courses, false, true, objBirth, selectedPersonWrapper.PersonObject, null);
                }
            }
            // Also reached when the dialog is cancelled.
            log.Debug("AddGrowthRecordHandler end (no changes in show filter)");
        }

        private void InitiateNewActivity()
        {
            ChildUIHelper.LaunchStandardActivity(this, _objChild);
        }

        private void buttonDelete_Click(object sender, EventArgs e)
        {
            // Deleting requires the "SUND_Delete_Sensitive_data" role.
            if (!PrireRel.Framework.Statics.TMCUser.Roles.Contains("SUND_Delete_Sensitive_data"))
            {
                MessageBox.Show(
                    "Vækstregistreringen kan ikke slettes. Du har muligvis ikke de rigtige rettigheder.",
                    "Slet vækstregistrering", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }
            log.Debug("RemoveGrowthRecordHandler begin");

            // Exactly one selected row is required; otherwise only a warning is logged.
            if (_ctrlGraph.listViewData.SelectedItems.Count == 1)
            {
                var wrapper = (JournalSchemaGrowthChartDataObjectWrapper) _ctrlGraph.listViewData.SelectedItems[0].Tag;
                var objGrowth = wrapper.JournalSchemaGrowthChartDataObject;

                JournalSchemaCourseObject courseObject = objGrowth.Course;
                // The record is not removed from storage. Its course is set to Terminated and
                // saved through the owning person's manager.
                courseObject.SetStatus(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.Terminated);

                GetGrowthChartBusinessManager(wrapper.Person.EntityId).save(objGrowth);
                // Removals always write a continuation note, while add and edit write one only
                // when the dialog's checkbox is set.
                AddJournalContinuationItems(objGrowth, enumEditAction.RemoveGrowthItem);
                _ctrlGraph.listViewData.SelectedItems[0].Remove();
                // Has no effect for parent records, since those were never added to points.
                points.Remove(objGrowth);
                redrawChart();
            }
            else
            {
                log.Warn(
                    "Excactly one selected growth-item was expected. Number of selected items was: " +
                    _ctrlGraph.listViewData.SelectedItems.Count + ", thus aborting modification.");
            }

            log.Debug("RemoveGrowthRecordHandler end");
        }

        private enum enumEditAction
        {
            AddGrowthItem = 1,
            EditGrowthItem = 2,
            RemoveGrowthItem = 3
        }

        /// <summary>
        /// Builds a note with the action prefix, the date formatted dd-MM-yyyy, height, weight,
        /// head circumference and any non-empty note text.
        /// </summary>
        private void AddJournalContinuationItems(JournalSchemaGrowthChartDataObject obj, enumEditAction action)
        {
            string continuationText = null;
            string text = String.Empty;

            switch (action)
            {
                case enumEditAction.AddGrowthItem:
                    continuationText = text + "Vækstoplysning oprettet. ";
                    break;
                case enumEditAction.EditGrowthItem:
                    continuationText = text + "Vækstoplysning ændret. ";
                    break;
                case enumEditAction.RemoveGrowthItem:
                    continuationText = text + "Vækstoplysning fjernet. ";
                    break;
            }

            continuationText += "Vækstdato: "
                                + obj.MeassurementDate.ToString("dd-MM-yyyy") + ", "
                                + "Længde: " + obj.HeightInCm + ", "
                                + "Vægt: " + obj.WeightInKg + ", "
                                + "Hovedomfang: " + obj.HeadCircumference;

            if (obj.Note.Length > 0)
            {
                continuationText += ", Notat: " + obj.Note;
            }

            // The note goes to the child's continuation even when the record belongs to a parent.
            ContinuationBusinessManager bm = new ContinuationBusinessManager(_objChild.ChildId);
            ContinuationItem i = new ContinuationItem();

            i.ContinuationCategory = enumContinuationCategory.Healthcare;
            i.ContinuationType = enumContinuationType.Note;
            i.Text = continuationText;

            bm.add(i);
        }

        private void comboBoxChartType_SelectedIndexChanged(object sender, EventArgs e)
        {
            log.Debug("comboBoxChartType_SelectedIndexChanged");
            if (_ctrlGraph.comboBoxChartType.SelectedItem != null)
            {
                redrawChart();
            }
        }

        #endregion local eventhandlers

        #region input validation

        /// <summary>
        /// Besides the GUI validators, the gestation age in weeks must not be empty. The days field
        /// may be left blank.
        /// </summary>
        private bool IsValid()
        {
            if (!_ctrlGraph.guiValidator1.IsValid(true, false))
                return false;

            if (_ctrlGraph.textBoxGestationAge.Text.Length == 0)
                return false;

            return true;
        }

        #endregion input validation

        #region other events

        #region birth information control events..

        /// <summary>
        /// Saving is not done here. The request goes to the host, which answers with
        /// GrowthChartPerformSave in NotifyEnvironmentChange.
        /// </summary>
        private void _ctrlGraph_Save_Clicked(object sender, EventArgs e)
        {
            PushObjectGrowthChartRequestSave();
        }


        /// <summary>
        /// Marks unsaved changes, enables the save option and tells the host.
        /// </summary>
        private void _ctrlGraph_ContentChanged(object sender, EventArgs e)
        {
            HasChanges = true;
            _ctrlGraph.ConfigureSchemaSaveOption(objBirth, true);
            PushObjectGrowthChartHasChanges();
        }
        #endregion birth information control events..

        #region checkBoxFather/Mother
        private void checkBoxFather_CheckedChanged(object sender, EventArgs e)
        {
            filterChanged();
        }

        private void checkBoxMother_CheckedChanged(object sender, EventArgs e)
        {
            filterChanged();
        }

        /// <summary>
        /// Rebuilds from scratch: the child's records are cleared, loaded and plotted. Then each
        /// checked parent group's records are added to the list without plotting.
        /// </summary>
        private void filterChanged()
        {
            GrowthChartBusinessManager bmGrowth = GetGrowthChartBusinessManager(_objChild.EntityId);
            JournalSchemaCourseObject[] coursesGrowth = bmGrowth.getActiveCourses();
            initResultBox(bmGrowth, coursesGrowth, true, true, objBirth, _objChild, null);

            if (_ctrlGraph.checkBoxFather.Checked)
            {

                foreach (var person in _objChild.ChildId.Fathers())
                {
                    bmGrowth = GetGrowthChartBusinessManager(person.EntityId);
                    coursesGrowth = bmGrowth.getActiveCourses();
                    initResultBox(bmGrowth, coursesGrowth, false, false, objBirth, person, ParentType.Father);
                }
            }

            if (_ctrlGraph.checkBoxMother.Checked)
            {
                foreach (var person in _objChild.ChildId.Mothers())
                {
                    bmGrowth = GetGrowthChartBusinessManager(person.EntityId);
                    coursesGrowth = bmGrowth.getActiveCourses();
                    initResultBox(bmGrowth, coursesGrowth, false,  false, objBirth, person, ParentType.Mother);
                }
            }
        }
        #endregion

        #region print 

        private void MenuItemPrint_Click(object sender, EventArgs e)
        {
            this.Print();
        }

        private void ButtonPrint_Click(object sender, EventArgs e)
        {
            this.Print();
        }

        /// <summary>
        /// Prints every record currently in the list, including any parent rows shown, together
        /// with the current chart image.
        /// </summary>
        private void Print()
        {
            TMCrystalReportsPrinter ctrl = new TMCrystalReportsPrinter();

            var objGrowths = new List<JournalSchemaGrowthChartDataObject>();
            foreach (var wrapper in _ctrlGraph.listViewData.ObjectsOfType<JournalSchemaGrowthChartDataObjectWrapper>())
            {
                objGrowths.Add(wrapper.JournalSchemaGrowthChartDataObject);
            }
            ctrl.PrintGrowthChart(_objChild, _ctrlGraph.GraphControl.GetImage(), objGrowths);

        }

        #endregion

        #region push functions towards ContentPage (That's the UIhelper).. message pump is

        /// <summary>
        /// Each push sends one true flag in FunctionArguments through ObjectPushEventArgs with code
        /// 1.
        /// </summary>
        protected void PushObjectGrowthChartHasChanges()
        {
            var args = new FunctionArguments();

            args.Add("GrowthChartHasChanges", true);

            OnObjectPush(this, new ObjectPushEventArgs(1, args));
        }

        protected void PushObjectGrowthChartRequestSave()
        {
            var args = new FunctionArguments();
            args.Add("GrowthChartRequestSave", true);

            OnObjectPush(this, new ObjectPushEventArgs(1, args));
        }

        /// <summary>
        /// Each save creates a new birth data object under the same course. prepareData then
        /// reloads the latest header, so objBirth becomes the version just saved.
        /// </summary>
        private void SaveGrowthChart()
        {
            if (IsValid())
            {
                objBirth = (JournalSchemaBirthInformationDataObject) bmBirth.newDataObject();
                objBirth.Course = courseBirth;
                objBirth.hasChanges = true;

                objBirth = _ctrlGraph.fillDataObj(objBirth);

                bmBirth.save(objBirth);
                prepareData();

                PushObjectBirthInformationSaved();

                HasChanges = false;
                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("fødselsoplysningerne blev gemt", true);
            }
            else
            {
                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("fødselsoplysningerne er IKKE gemt", true);
                // Shown when IsValid fails, for example when the gestation week box is empty.
                MessageBox.Show("Skemaet er ikke komplet udfyldt - og kan derfor ikke gemmes.");
            }
        }

        protected void PushObjectBirthInformationSaved()
        {
            var args = new FunctionArguments();
            args.Add("BirthInformationSaved", true);

            OnObjectPush(this, new ObjectPushEventArgs(1, args));
        }
        #endregion push functions towards ContentPage (That's the UIhelper).. message pump is

        #region environment changes
        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            base.NotifyEnvironmentChange(args);
            // Sent by the host in reply to GrowthChartRequestSave.
            if (args.Contains("GrowthChartPerformSave"))
            {
                SaveGrowthChart();
            }


            // if.. something.. in another .. [..] .. citizen data box has changed .. reload
            if (args.Contains("BirthInformationSaved"))
            {
                // ContentChanged is detached while reloading, so filling the GUI does not mark the
                // screen as changed or push GrowthChartHasChanges.
                _ctrlGraph.ContentChanged -= _ctrlGraph_ContentChanged;
                prepareData();
                _ctrlGraph.ContentChanged += _ctrlGraph_ContentChanged;
            }
        }
        #endregion environment changes
        #endregion other events
    }
}
