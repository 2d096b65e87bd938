/*
 * Runs the four-to-six-month visit schema screen for one child. startFunction takes the child, and
 * optionally a business manager, from the arguments and builds the control. A worker thread then
 * loads the newest entry of the active course and hands back to the UI thread to fill and enable
 * the form. Save validates the form, asks for missing disability and allergy answers in a risk
 * popup and stores them in the child's health chart course, offers a welfare popup for each parent
 * marked present, then saves a new visit entry and reloads. Health chart course, headers and data
 * are cached in fields by GetHealthChartDataObject and read again later in Save.
 */
using System;
using System.Threading;
using System.Windows.Forms;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.BM.DevelopmentSchema;
using PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema;
using PrireRel.ObdeRa.Child.BM.HealthChart;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Relation.DL;

namespace PrireRel.ObdeRa.Child.UI.Infants.FourMonthVisit
{
    public class FourMonthVisitUIP : ChildSchemaUIP
    {
        /// <summary>
        /// Lets prepareData pass dataReady to Control.Invoke so that the form is filled on the
        /// thread that owns the control.
        /// </summary>
        private delegate void DataReadyFunc();

        private FourMonthVisitControl ctrl;
        private ChildObject child;
        /// <summary>
        /// Backing field for BM. It is either injected through startFunction's arguments or created
        /// lazily from the child's id.
        /// </summary>
        private FourToSixMonthVisitBusinessManager _BM;
        /// <summary>
        /// The child's active visit course, or a new in-progress course when none exists. Every
        /// entry built in Save is attached to it.
        /// </summary>
        private JournalSchemaCourseObject _course;
        /// <summary>
        /// Newest saved visit entry. It stays null when the course has no headers or no data object
        /// could be read. Null marks the schema as new for dataReady, ConfigureSchemaSaveOption and
        /// importDataFromDevelopmentSchema.
        /// </summary>
        private JournalSchemaFourToSixMonthVisitDataObject _obj;
        /// <summary>
        /// Last header of the course. When a reload finds no headers, it keeps whatever value it
        /// had before.
        /// </summary>
        private JournalSchemaDataHeaderObject _header;
        private HealthChartBusinessManager healthChartBusinessManager;
        /// <summary>
        /// Health chart course chosen by GetHealthChartDataObject. Save attaches a newly created
        /// health chart object to it.
        /// </summary>
        private JournalSchemaCourseObject healthChartJournalSchemaCourseObject;
        /// <summary>
        /// First and last headers of the health chart course, stored on the loaded object as its
        /// created and last-changed headers.
        /// </summary>
        private JournalSchemaDataHeaderObject healthChartCreatedHeader, healthChartLastchangeHeader;
        /// <summary>
        /// Health chart data loaded at the start of a valid Save. It is null when the course has no
        /// entry yet.
        /// </summary>
        private JournalSchemaHealthChartDataObject journalSchemaHealthChartDataObject = null;

        private static readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        public FourMonthVisitUIP()
            : base()
        {
            FunctionID = "F3300";
            FunctionName = "4-6 Month visitation";
        }

        /// <summary>
        /// Reading this creates a manager for the current child if none was injected, so child must
        /// be assigned before the first read.
        /// </summary>
        private FourToSixMonthVisitBusinessManager BM
        {
            get
            {
                if (_BM == null)
                    _BM = new FourToSixMonthVisitBusinessManager(child.ChildId,
                        DataManagerFactory.journalInterventionResultManager,
                        DataManagerFactory.journalEntryManager);

                return _BM;
            }
            set
            {
                _BM = value;
            }
        }

        /// <summary>
        /// Runs once on the worker thread started by startFunction, and again synchronously on the
        /// UI thread at the end of a valid Save. It picks the first active course or creates one,
        /// loads the data object of the last header, then hands over to dataReady.
        /// </summary>
        private void prepareData()
        {
            var targetControl = ctrl;
            var activeCourses = BM.getActiveCourses();

            if (activeCourses.Length == 0)
            {
                // _BM is non-null here because the BM read above created it if it was missing.
                _course = _BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "4-6 måneders besøg");
            }
            else
            {
                _course = activeCourses[0];
            }

            JournalSchemaDataHeaderObject[] headers = _BM.getHeaders(_course);

            // With three headers this takes index 2, and that entry is the one shown and used as
            // _obj.
            if (headers.Length > 0)
                _header = headers[headers.Length - 1];

            if (_header != null)
            {
                // The cast throws if the manager returns another data object type. A null result
                // leaves _obj null, and the form opens as a new schema.
                _obj = (JournalSchemaFourToSixMonthVisitDataObject)_BM.getDataObject(_header);

                if (_obj != null)
                    _obj.Header = _header;
            }

            // On the worker thread InvokeRequired is true, so Invoke runs dataReady on the UI
            // thread and blocks the worker until it returns. When called from Save it is false,
            // and dataReady runs directly.
            if (targetControl.InvokeRequired)
            {
                targetControl.Invoke(new DataReadyFunc(dataReady));
            }
            else
            {
                dataReady();
            }
        }

        /// <summary>
        /// Resets the control and fills it only when an entry exists. Passing false appears to mark
        /// the save option as having no pending edit, matching the true sent on content changes.
        /// HasChanges is cleared last, so that loading itself is not counted as an edit.
        /// </summary>
        private void dataReady()
        {
            ctrl.initializeGUI();

            if (_obj != null)
            {
                ctrl.fillGUI(_obj);
            }

            ctrl.ConfigureSchemaSaveOption(_obj, false);
            ctrl.Enabled = true;
            HasChanges = false;
        }


        /// <summary>
        /// Requires arguments holding a non-null "child" entry; otherwise it throws
        /// InvalidOperationException before any control is built.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            if (args == null || args.Count == 0 || args["child"] == null)
                throw new InvalidOperationException("Cannot call establishing visitaiton schema without a child object");

            child = (ChildObject)args["child"];

            // An injected manager replaces the lazily created one, so the loading and saving code
            // below all use it.
            if (args.Contains("businessManager") && args["businessManager"] != null)
            {
                BM = (FourToSixMonthVisitBusinessManager)args["businessManager"];
            }

            // The control becomes the function's main control before the events are wired and
            // before the worker starts filling it.
            ctrl = new FourMonthVisitControl();
            MainControl = ctrl;

            ctrl.Save += new EventHandler(_ctrl_Save);
            ctrl.ContentChanged += new EventHandler(_ctrl_ContentChanged);

            // Stays disabled while prepareData runs, so the user cannot edit or save a half-loaded
            // form.
            ctrl.Enabled = false;

            // Loading runs off the UI thread so the screen appears at once. It stays disabled
            // until dataReady enables it.
            // The handle must exist before the worker starts so that InvokeRequired is reliable.
            IntPtr handle = ctrl.Handle;
            new Thread(prepareData).Start();
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        /// <summary>
        /// Returns false only when the form is invalid, and in that case nothing is saved.
        /// Cancelling any popup still lets the visit entry be saved and true be returned.
        /// </summary>
        public override bool Save()
        {
            // Absent parents' fields are cleared before base.Save and IsValid run, so validation
            // sees the cleared values.
            ctrl.ensureMotherFatherInformationClearedIfNotPresent();
            base.Save();

            if (ctrl.IsValid())
            {
                // Load the health chart data first
                journalSchemaHealthChartDataObject = GetHealthChartDataObject();
                // Is the risk information complete?
                if (!IsRiskCompleted(journalSchemaHealthChartDataObject))
                {
                    // If not, show this popup
                    FormFourMonthVisitRiskPopup formFourMonthVisitRiskPopup = new FormFourMonthVisitRiskPopup();
                    
                    // but first fill it with the existing stuff if there is any
                    FillRiskForm(formFourMonthVisitRiskPopup, journalSchemaHealthChartDataObject);

                    // if the person pressed "save" on it
                    if (formFourMonthVisitRiskPopup.ShowDialog(ctrl) == DialogResult.OK)
                    {
                        log.Debug("Saving health chart data");
                        // create a new data object if there wasn't any
                        if (journalSchemaHealthChartDataObject == null)
                        {
                            // GetHealthChartDataObject has already created the manager and chosen
                            // the course. A new object therefore goes into the active health chart
                            // course, or into the newly created one.
                            journalSchemaHealthChartDataObject = (JournalSchemaHealthChartDataObject)healthChartBusinessManager.newDataObject();
                            journalSchemaHealthChartDataObject.Course = healthChartJournalSchemaCourseObject;
                        }

                        // Runs only after the user confirmed the popup, so the popup's answers
                        // overwrite the eight disability and allergy pairs of the health chart
                        // object.
                        FillHealthChartDataFromRiskForm(formFourMonthVisitRiskPopup, journalSchemaHealthChartDataObject);

                        healthChartBusinessManager.save(journalSchemaHealthChartDataObject);
                        PushObjectHealthChartDataSaved();
                    }
                }

                // Now show the parent forms
                var mother = ShouldShowParentWelfareMotherPopup();
                // Null means the mother checkbox is unchecked or no mother was returned. Each
                // parent popup is shown on its own and does not affect the visit save.
                if (mother != null)
                {
                    // The visit date from the form is passed to the popup.
                    ParentWelfareMotherPopup(mother, ctrl.simpleDateTimePickerctrlFourMonthVisitationdate.Value);
                }

                var father = ShouldShowParentWelfareFatherPopup();
                if (father != null)
                {
                    ParentWelfareFatherPopup(father, ctrl.simpleDateTimePickerctrlFourMonthVisitationdate.Value);
                }
                // A fresh data object is filled from the form each time instead of modifying _obj,
                // and it is tied to the current course.
                JournalSchemaFourToSixMonthVisitDataObject obj = (JournalSchemaFourToSixMonthVisitDataObject)BM.newDataObject();

                obj.Course = _course;
                obj.hasChanges = true;

                obj = ctrl.fillDataObj(obj);

                // The health chart and parent popups have already finished at this point, so the
                // visit entry is written last.
                BM.save(obj);

                // Reloads on the UI thread so that _obj and _header point at the newest entry and
                // HasChanges goes back to false.
                prepareData();

                // A referral on the form starts a standard follow-up activity for the same child
                // after the save.
                if (ctrl.IsReferred())
                {
                    InitiateNewActivity();
                }

                // Statuses
                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("4-6 måneders besøgsskemaet blev gemt", true);
                OnObjectPush(this, new ObjectPushEventArgs(1, new FunctionArguments()));
            }
            else
            {
                // Invalid branch: a status message and a message box are shown, and nothing is
                // written.
                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("4-6 måneders besøgsskemaet er IKKE gemt", true);
                MessageBox.Show("Skemaet er ikke komplet udfyldt - og kan derfor ikke gemmes.");
                return false;
            }

            return true;
        }

        /// <summary>
        /// Returns null when the father is not marked present; otherwise it returns whatever
        /// RelationHelper.Father gives, and Save treats null as no popup.
        /// </summary>
        private ParentObject ShouldShowParentWelfareFatherPopup()
        {
            if (!ctrl.checkBoxctrlFourMonthVisitationFatherPresent.Checked)
            {
                return null;
            }

            return RelationHelper.Father(child.ChildId);
        }

        /// <summary>
        /// Mirrors the father check, using the mother-present checkbox and RelationHelper.Mother.
        /// </summary>
        private ParentObject ShouldShowParentWelfareMotherPopup()
        {
            if (!ctrl.checkBoxctrlFourMonthVisitationMotherPresent.Checked)
            {
                return null;
            }

            return RelationHelper.Mother(child.ChildId);
        }

        /// <summary>
        /// Shows a modal form owned by the control. The saved-data push happens only when the user
        /// confirms with OK, and the return value reports that choice.
        /// </summary>
        private bool ParentWelfareMotherPopup(ParentObject mother, DateTime visitDate)
        {
            FormFourMonthVisitParentWellfareMotherPopup form = new FormFourMonthVisitParentWellfareMotherPopup();

            form.SetChildObject(mother, child, visitDate);

            if (form.ShowDialog(ctrl) == DialogResult.OK)
            {
                PushObjectParentWelfareMotherDataSaved(child, mother);
                return true;
            }

            return false;
        }

        /// <summary>
        /// Same flow as the mother popup, using the father form and the father push.
        /// </summary>
        private bool ParentWelfareFatherPopup(ParentObject father, DateTime visitDate)
        {
            FormFourMonthVisitParentWellfareFatherPopup form = new FormFourMonthVisitParentWellfareFatherPopup();

            form.SetChildObject(father, child, visitDate);

            if (form.ShowDialog(ctrl) == DialogResult.OK)
            {
                PushObjectParentWelfareFatherDataSaved(child, father);
                return true;
            }

            return false;
        }

        /// <summary>
        /// Creates the health chart manager on first use and selects or creates the active health
        /// chart course, just as prepareData does for visits. It stores the course and headers in
        /// fields and returns the newest data object, or null when there is no header or no object.
        /// </summary>
        private JournalSchemaHealthChartDataObject GetHealthChartDataObject()
        {
            JournalSchemaHealthChartDataObject healthChartObj = null;
            if (healthChartBusinessManager == null)
                healthChartBusinessManager = new HealthChartBusinessManager(child.ChildId,
                    DataManagerFactory.journalInterventionResultManager, 
                    DataManagerFactory.journalEntryManager);
            JournalSchemaCourseObject[] hActiveCourses = healthChartBusinessManager.getActiveCourses();

            if (hActiveCourses.Length == 0)
            {
                healthChartJournalSchemaCourseObject = healthChartBusinessManager.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Helbreds skema");
            }
            else
            {
                healthChartJournalSchemaCourseObject = hActiveCourses[0];
            }
            log.Debug("getting all the headers from the bm...");
            JournalSchemaDataHeaderObject[] hHeaders = healthChartBusinessManager.getHeaders(healthChartJournalSchemaCourseObject);

            // A null header array is handled here, unlike in prepareData.
            if (hHeaders != null && hHeaders.Length > 0)
            {
                log.Debug("FourMontvisit UIP : Calling fillGUI with the last header object");
                // With headers h0, h1 and h2, the created header is h0, the last-changed header is
                // h2, and the data is read from h2. With a single header, both roles are filled by
                // the same header.
                healthChartCreatedHeader = hHeaders[0];
                healthChartLastchangeHeader = hHeaders[hHeaders.Length - 1];
                healthChartObj = (JournalSchemaHealthChartDataObject)healthChartBusinessManager.getDataObject(healthChartLastchangeHeader);
                if (healthChartObj != null)
                {
                    healthChartObj.HeaderCreated = healthChartCreatedHeader;
                    healthChartObj.HeaderLastChanged = healthChartLastchangeHeader;
                }
            }
            else
            {
                log.Debug("FourMontvisit UIP : HealthChart Headers was null");
            }
            return healthChartObj;
        }

        /// <summary>
        /// Initiates all components on the Risk form based on the allaround health chart!
        /// </summary>
        /// <param name="f"></param>
        private static void FillRiskForm(FormFourMonthVisitRiskPopup f, JournalSchemaHealthChartDataObject obj)
        {
            // Without health chart data the popup keeps its default, unanswered state.
            if (obj == null)
            {
                return;
            }

            // Each call fills one yes/no question and its text box: disability for child, mother,
            // father and siblings, then allergies for the same four.
            NullableBooleanToChoice(obj.DisabilitiesAndMalformationChildZero,
                obj.DisabilitiesAndMalformationReasonChildZero,
                f.checkBoxYesNoDisabilityChild,
                f.textBoxDisabilityChild);

            NullableBooleanToChoice(obj.DisabilitiesAndMalformationMotherZero,
                obj.DisabilitiesAndMalformationReasonMotherZero,
                f.CheckBoxYesNoDisabilityMother,
                f.textBoxDisabilityMother);

            NullableBooleanToChoice(obj.DisabilitiesAndMalformationFatherZero,
                obj.DisabilitiesAndMalformationReasonFatherZero,
                f.CheckBoxYesNoDisabilityFather,
                f.textBoxDisabilityFather);

            NullableBooleanToChoice(obj.DisabilitiesAndMalformationSiblingsZero,
                obj.DisabilitiesAndMalformationReasonSiblingsZero,
                f.CheckBoxYesNoDisabilitySiblings,
                f.textBoxDisabilitySiblings);

            NullableBooleanToChoice(obj.AllergiesChildZero,
                obj.AllergiesDescriptionChildZero,
                f.checkBoxYesNoDontknowAllergyChild,
                f.textBoxAllergyChild);

            NullableBooleanToChoice(obj.AllergiesMotherZero,
                obj.AllergiesDescriptionMotherZero,
                f.CheckBoxYesNoDontKnowAllergyMother,
                f.textBoxAllergyMother);

            NullableBooleanToChoice(obj.AllergiesFatherZero,
                obj.AllergiesDescriptionFatherZero,
                f.CheckBoxYesNoDontKnowAllergyFather,
                f.textBoxAllergyFather);

            NullableBooleanToChoice(obj.AllergiesSiblingsZero,
                obj.AllergiesDescriptionSiblingsZero,
                f.CheckBoxYesNoDontKnowAllergySiblings,
                f.textBoxAllergySiblings);
        }

        /// <summary>
        /// Fills a yes/no choice and its text box from a nullable boolean
        /// </summary>
        private static void NullableBooleanToChoice(bool? value, string text, CheckBoxYesNo checkBoxYesNo, PrireRel.ObdeRa.Controls.TextBox textBox)
        {
            // Both controls are cleared first so that no value is left over from an earlier state.
            // Null leaves the question unanswered, false selects no with an empty text, and only
            // true shows the stored text.
            textBox.Text = "";
            checkBoxYesNo.NullableValue = null;
            if (value != null)
            {
                if (value.Value)
                {
                    checkBoxYesNo.NullableValue = choices.yes;
                    textBox.Text = text;
                }
                else
                {
                    checkBoxYesNo.NullableValue = choices.no;
                }
            }
        }

        private void _ctrl_Save(object sender, EventArgs e)
        {
            // Runs the full Save path, and its result is discarded.
            Save();
        }

        private void InitiateNewActivity()
        {
            ChildUIHelper.LaunchStandardActivity(this, child);
        }

        private void _ctrl_ContentChanged(object sender, EventArgs e)
        {
            // Passing true marks the schema as edited.
            ctrl.ConfigureSchemaSaveOption(_obj, true);

            // Only the two parent-present checkboxes trigger clearing, so unchecking one wipes
            // that parent's information at once.
            if (sender == ctrl.checkBoxctrlFourMonthVisitationFatherPresent ||
                sender == ctrl.checkBoxctrlFourMonthVisitationMotherPresent)
            {
                ctrl.ensureMotherFatherInformationClearedIfNotPresent();
            }
        }

        /// <summary>
        /// Prefills the examination comment from a development schema created today for this child
        /// with visitation type C1. It does so only for a new schema whose comment box is empty and
        /// whose no-comments box is unchecked.
        /// </summary>
        private void importDataFromDevelopmentSchema()
        {
            // Only for new schemas only!
            if (_obj != null)
                return;

            // Comments only for now
            if (ctrl.textBoxctrlFourMonthVisitExaminationObservationComments.Text.Trim().Length > 0)
                return;

            // If observation is checked then we shoud not write anything in there.
            if (ctrl.checkBoxctrlFourMonthVisitExaminationObservationNoComments.Checked)
                return;

            var devschema = DevelopmentSchemaHelper.FindDevelopmentSchemaCreatedToday(child.ChildId,
                    enumVisitationType.C1);
            if (devschema == null)
            {
                log.Debug("No dev schema found for import");
                return;
            }

            // Overwrites the comment box with the generated text. After that the empty-comment
            // guard makes later calls return early.
            ctrl.textBoxctrlFourMonthVisitExaminationObservationComments.Text =
                DevelopmentSchemaHelper.GenerateStringFromDevelopmentSchema(devschema);
        }

        /// <summary>
        /// Every environment change retries the import after the base handling.
        /// </summary>
        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            base.NotifyEnvironmentChange(args);

            importDataFromDevelopmentSchema();
        }

        /// <summary>
        /// Determines if there is completed all the nessecary data the tteen6 parentrisc popup.
        /// </summary>
        /// <returns>True if this popup has all the information and there is therefore no need to show it</returns>
        private static bool IsRiskCompleted(JournalSchemaHealthChartDataObject obj)
        {
            // Missing health chart data counts as incomplete, so Save shows the popup.
            if (obj == null)
                return false;

            // All eight questions must be answered validly, and the && chain stops at the first
            // one that is not. A single unanswered question is enough to make Save show the popup.
            return
                IsYesNoChoiceValid(obj.DisabilitiesAndMalformationMotherZero,
                              obj.DisabilitiesAndMalformationReasonMotherZero) &&
                IsYesNoChoiceValid(obj.DisabilitiesAndMalformationFatherZero,
                              obj.DisabilitiesAndMalformationReasonFatherZero) &&
                IsYesNoChoiceValid(obj.DisabilitiesAndMalformationSiblingsZero,
                              obj.DisabilitiesAndMalformationReasonSiblingsZero) &&
                IsYesNoChoiceValid(obj.DisabilitiesAndMalformationChildZero, 
                              obj.DisabilitiesAndMalformationReasonChildZero) && 
                IsYesNoChoiceValid(obj.AllergiesMotherZero,
                              obj.AllergiesDescriptionMotherZero) &&
                IsYesNoChoiceValid(obj.AllergiesFatherZero,
                              obj.AllergiesDescriptionFatherZero) &&
                IsYesNoChoiceValid(obj.AllergiesSiblingsZero,
                              obj.AllergiesDescriptionSiblingsZero) && 
                IsYesNoChoiceValid(obj.AllergiesChildZero,
                              obj.AllergiesDescriptionChildZero);
        }


        /// <summary>
        /// Make sure that the chosen checkbox is filled correctly
        /// </summary>
        /// <returns></returns>
        private static bool IsYesNoChoiceValid(bool? ch, string textIfYes)
        {
            // Examples: null gives false; false gives true whatever the text is; true with ""
            // gives false; true with non-empty text gives true.
            return (ch == false) ||
                (ch == true && textIfYes.Length > 0);
            
        }

        private static bool IsYesNoChoiceValid(choices ch, string textIfYes)
        {
            return (ch == choices.no) ||
                (ch == choices.yes && textIfYes.Length > 0);

        }

        private static bool IsYesNoDontKnowChoiceValid(choices ch, string textIfYes)
        {
            return (ch == choices.no) ||
                (ch == choices.dontknow) ||
                (ch == choices.yes && textIfYes.Length > 0);
        }

        /// <summary>
        /// Every pair is reset to null and "" before the popup is read. A yes answer stores true
        /// and copies its text, a no stores false with an empty reason, and any other value stores
        /// null. This is the reverse of NullableBooleanToChoice.
        /// </summary>
        private void FillHealthChartDataFromRiskForm(FormFourMonthVisitRiskPopup f, JournalSchemaHealthChartDataObject obj)
        {
            // If the child has a disability or malformation
            obj.DisabilitiesAndMalformationChildZero = null;
            obj.DisabilitiesAndMalformationReasonChildZero = "";
            if (f.checkBoxYesNoDisabilityChild.Value == choices.yes)
            {
                obj.DisabilitiesAndMalformationChildZero = true;
                obj.DisabilitiesAndMalformationReasonChildZero = f.textBoxDisabilityChild.Text;
            }
            else if (f.checkBoxYesNoDisabilityChild.Value == choices.no)
            {
                obj.DisabilitiesAndMalformationChildZero = false;
            }

            obj.DisabilitiesAndMalformationMotherZero = null;
            obj.DisabilitiesAndMalformationReasonMotherZero = "";
            // We can also just not save it, if it ahs the value "independent choice"
            // If the mother has a disability or malformation
            if (f.CheckBoxYesNoDisabilityMother.Value == choices.yes)
            {
                obj.DisabilitiesAndMalformationMotherZero = true;
                obj.DisabilitiesAndMalformationReasonMotherZero = f.textBoxDisabilityMother.Text;
            }
            else if (f.CheckBoxYesNoDisabilityMother.Value == choices.no)
            {
                obj.DisabilitiesAndMalformationMotherZero = false;
            }

            // If the father has a disability or malformation
            obj.DisabilitiesAndMalformationFatherZero = null;
            obj.DisabilitiesAndMalformationReasonFatherZero = "";
            if (f.CheckBoxYesNoDisabilityFather.Value == choices.yes)
            {
                obj.DisabilitiesAndMalformationFatherZero = true;
                obj.DisabilitiesAndMalformationReasonFatherZero = f.textBoxDisabilityFather.Text;
            }
            else if (f.CheckBoxYesNoDisabilityFather.Value == choices.no)
            {
                obj.DisabilitiesAndMalformationFatherZero = false;
            }

            // If the siblings have a disability or malformation  
            obj.DisabilitiesAndMalformationSiblingsZero = null;
            obj.DisabilitiesAndMalformationReasonSiblingsZero = "";
            if (f.CheckBoxYesNoDisabilitySiblings.Value == choices.yes)
            {
                obj.DisabilitiesAndMalformationSiblingsZero = true;
                obj.DisabilitiesAndMalformationReasonSiblingsZero = f.textBoxDisabilitySiblings.Text;
            }
            else if (f.CheckBoxYesNoDisabilitySiblings.Value == choices.no)
            {
                obj.DisabilitiesAndMalformationSiblingsZero = false;
            }

            // For the allergy questions, a value that is neither yes nor no (a don't-know, for
            // example) is stored as null, the same as unanswered.
            obj.AllergiesChildZero = null;
            obj.AllergiesDescriptionChildZero = "";
            if (f.checkBoxYesNoDontknowAllergyChild.Value == choices.yes)
            {
                obj.AllergiesChildZero = true;
                obj.AllergiesDescriptionChildZero = f.textBoxAllergyChild.Text;
            }
            else if (f.checkBoxYesNoDontknowAllergyChild.Value == choices.no)
            {
                obj.AllergiesChildZero = false;
            }

            obj.AllergiesMotherZero = null;
            obj.AllergiesDescriptionMotherZero = "";
            // If the mother has allergies
            if (f.CheckBoxYesNoDontKnowAllergyMother.Value == choices.yes)
            {
                obj.AllergiesMotherZero = true;
                obj.AllergiesDescriptionMotherZero = f.textBoxAllergyMother.Text;
            }
            else if (f.CheckBoxYesNoDontKnowAllergyMother.Value == choices.no)
            {
                obj.AllergiesMotherZero = false;
            }

            // If the father has allergies
            obj.AllergiesFatherZero = null;
            obj.AllergiesDescriptionFatherZero = "";
            if (f.CheckBoxYesNoDontKnowAllergyFather.Value == choices.yes)
            {
                obj.AllergiesFatherZero = true;
                obj.AllergiesDescriptionFatherZero = f.textBoxAllergyFather.Text;
            }
            else if (f.CheckBoxYesNoDontKnowAllergyFather.Value == choices.no)
            {
                obj.AllergiesFatherZero = false;
            }

            // The siblings allergy pair is the last of the eight, matching the order used in
            // FillRiskForm and IsRiskCompleted.
            obj.AllergiesSiblingsZero = null;
            obj.AllergiesDescriptionSiblingsZero = "";
            if (f.CheckBoxYesNoDontKnowAllergySiblings.Value == choices.yes)
            {
                obj.AllergiesSiblingsZero = true;
                obj.AllergiesDescriptionSiblingsZero = f.textBoxAllergySiblings.Text;
            }
            else if (f.CheckBoxYesNoDontKnowAllergySiblings.Value == choices.no)
            {
                obj.AllergiesSiblingsZero = false;
            }
        }
    }
}
