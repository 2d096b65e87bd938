/*
 * Drives the 2-3 month visit form for one child. startFunction takes the child, and optionally a
 * business manager, from the arguments. It builds the control and loads the latest stored visit on
 * a worker thread, then enables the form on the GUI thread. Loading finds or creates the active
 * course and reads the data object of its last header into _obj, which dataReady shows. Save
 * validates the form, requires a completed diet schema, offers parent welfare popups for parents
 * marked present, then stores a new data object under the course and reloads. On an environment
 * change, an empty visit gets its observation comments prefilled from a development schema created
 * today.
 */
using log4net;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.BM.DevelopmentSchema;
using PrireRel.ObdeRa.Child.BM.DietSchema;
using PrireRel.ObdeRa.Child.BM.TwoToThreeMonthVisitSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Relation.DL;

namespace PrireRel.ObdeRa.Child.UI.Infants.TwoMonthVisit
{
    public partial class TwoMonthVisitUIP : PrireRel.ObdeRa.Child.UI.ChildSchemaUIP
    {
        /// <summary>
        /// Class logger, used by the diet check and the development schema import for debug output.
        /// </summary>
        private static readonly ILog log = LogManager
                .GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// The form control, created anew in each startFunction call; loading, event handling and
        /// saving all act on it.
        /// </summary>
        private TwoMonthVisitControl _ctrl;
        private ChildObject _objChild;
        private TwoToThreeMonthVisitBusinessManager _BM;
        /// <summary>
        /// Course the visit is stored under; set by prepareData and assigned to every data object
        /// built in Save.
        /// </summary>
        private JournalSchemaCourseObject _course;
        /// <summary>
        /// Latest stored visit, or null when the course has no header or the header has no data
        /// object; null leaves the form unfilled and allows the development schema import.
        /// </summary>
        private JournalSchemaTwoToThreeMonthVisitDataObject _obj;
        /// <summary>
        /// Last header found by prepareData, used to load _obj.
        /// </summary>
        private JournalSchemaDataHeaderObject header;

        public TwoMonthVisitUIP()
        {
            base.FunctionID = "F3200";
            base.FunctionName = "2-3 Month visitation";
        }

        /// <summary>
        /// Sets up the environment before startup.
        /// Setups the GUI thread, sets up the control.
        /// 1) Events. OnSave etc.
        /// 2) Startup datacontols etc.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            // A null argument collection, an empty one or a null child all throw, because the
            // business manager and every lookup are keyed by the child id.
            if (args == null
                || args.Count == 0
                || (args["child"] == null))
            {
                throw new InvalidOperationException("Cannot call establishing visitaiton schema without a child object");
            }
            else
            {
                _objChild = (ChildObject)args["child"];
            }

            // A supplied business manager is used as is; otherwise the BM getter builds one on
            // first use from the child set above.
            if ((args.Contains("businessManager"))
                && (args["businessManager"] != null))
            {
                BM = (TwoToThreeMonthVisitBusinessManager)args["businessManager"];
            }

            // The control stays disabled until dataReady has filled it, so no edit or save can act
            // on a half-loaded form.
            _ctrl = new TwoMonthVisitControl();
            this.MainControl = _ctrl;
            _ctrl.Save += new System.EventHandler(this._ctrl_Save);
            _ctrl.ContentChanged += new System.EventHandler(this._ctrl_ContentChanged);
            _ctrl.Enabled = false;

            // Loading runs off the GUI thread so the form stays responsive while records are
            // fetched.
            // The handle must exist before the worker starts so that InvokeRequired is reliable.
            IntPtr handle = _ctrl.Handle;
            System.Threading.Thread t = new System.Threading.Thread(prepareData);
            t.Start();
        }

        public override void startFunction()
        {
            this.startFunction(null);
        }

        private void _ctrl_ContentChanged(object sender, EventArgs e)
        {
            // Every edit re-evaluates the save option with true as second argument, whereas
            // dataReady passes false once loading is done.
            _ctrl.ConfigureSchemaSaveOption(_obj, true);

            // Toggling either presence checkbox runs the control's clearing of parent information
            // right away, not only at save time.
            if (sender == _ctrl.checkBoxctrlTwoMonthVisitationFatherPresent
                || sender == _ctrl.checkBoxctrlTwoMonthVisitationMotherPresent)
            {
                _ctrl.ensureMotherFatherInformationClearedIfNotPresent();
            }
        }

        /// <summary>
        /// Lazy getter: it reads _objChild.ChildId, so startFunction must have stored the child
        /// before the first access.
        /// </summary>
        private TwoToThreeMonthVisitBusinessManager BM
        {
            get
            {
                if (_BM == null)
                {

                    _BM = new TwoToThreeMonthVisitBusinessManager(_objChild.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                }
                return _BM;
            }
            set
            {
                _BM = value;
            }
        }

        /// <summary>
        /// Prepare the environment for prefilling the data.
        /// 1)Get the relevant course. Create if necessary
        /// 2)Select latest datacontainer
        /// 3)Set up the object containers
        /// </summary>
        private void prepareData()
        {

            // The control is the synchronization target; its handle, created in startFunction,
            // decides whether dataReady must be marshalled.
            ISynchronizeInvoke _sync = _ctrl;

            // When several courses are active, only the first returned one is used.
            JournalSchemaCourseObject[] activeCourses = BM.getActiveCourses();
            if (activeCourses.Length == 0)
            {

                // Without an active course a new one is created in progress, so every visit
                // is recorded under a course.
                _course = _BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "2-3 måneders besøg");
            }
            else
            {
                _course = activeCourses[0];
            }

            JournalSchemaDataHeaderObject[] headers
                = _BM.getHeaders(_course);
            if (headers.Length > 0)
            {
                // The last header in the returned array is taken as the latest; with three
                // headers, headers[2] is read.
                header = headers[headers.Length - 1];
            }

            // Data
            if (header != null)
            {
                _obj = (JournalSchemaTwoToThreeMonthVisitDataObject)_BM.getDataObject(header);
                if (_obj != null)
                {
                    // The loaded object is given the header it was read from.
                    _obj.Header = header;
                }
            }

            // At startup this runs on the worker thread and Invoke waits until dataReady has run
            // on the GUI thread; when Save calls it on the GUI thread, dataReady runs directly.
            if (_sync.InvokeRequired)
            {
                _sync.Invoke(new DataReadyFunc(dataReady), null);
            }
            else
            {
                dataReady();
            }

        }

        private delegate void DataReadyFunc();

        private void dataReady()
        {

            // After filling, the control is enabled and HasChanges is cleared, so freshly loaded
            // data does not count as unsaved edits.
            _ctrl.initializeGUI();
            if (_obj != null)
            {
                _ctrl.fillGUI(_obj);
            }

            _ctrl.ConfigureSchemaSaveOption(_obj, false);

            _ctrl.Enabled = true;

            HasChanges = false;
        }

        /// <summary>
        /// Saves the visitaiton schema
        /// </summary>
        public override bool Save()
        {
            // Parent information is cleared before validation, so both validation and the data
            // object built below see the cleared fields.
            _ctrl.ensureMotherFatherInformationClearedIfNotPresent();

            // The base save runs before validation, whatever the outcome.
            base.Save();

            if (_ctrl.IsValid())
            {
                // Saving needs a complete diet record: confirming the diet popup is accepted,
                // otherwise the stored diet schema is checked and an incomplete one aborts with
                // false.
                FormTwoMonthVisitDietPopup dietDialog = new FormTwoMonthVisitDietPopup(_objChild);
                if (dietDialog.ShowDialog(_ctrl) == DialogResult.OK)
                {
                    PushObjectChildDetailsDataSaved();
                }
                else
                {
                    if (IsDietCompleted() == false)
                    {
                        PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("2-3 måneders besøgsskemaet er IKKE gemt", true);
                        MessageBox.Show("Kostskemaet er ikke komplet udfyldt - og derfor kan 2-3 mdr. skemaet ikke gemmes.");
                        return false;
                    }
                }

                // Welfare popups are offered for each parent marked present who has a relation
                // record; their results do not decide whether the visit is saved.
                ParentObject mother = ShouldShowParentWelfareMotherPopup();
                if (mother != null)
                {
                    ParentWelfareMotherPopup(mother,_ctrl.simpleDateTimePickerctrlEightMonthVisitationdate.Value);
                }

                ParentObject father = ShouldShowParentWelfareFatherPopup();
                if (father != null)
                {
                    ParentWelfareFatherPopup(father, _ctrl.simpleDateTimePickerctrlEightMonthVisitationdate.Value);
                }

                // Each save builds a new data object, linked to the current course, marked changed
                // and filled from the control, rather than editing _obj.
                JournalSchemaTwoToThreeMonthVisitDataObject dataObject = (JournalSchemaTwoToThreeMonthVisitDataObject)_BM.newDataObject();
                dataObject.Course = _course;
                dataObject.hasChanges = true;
                dataObject = _ctrl.fillDataObj(dataObject);

                _BM.save(dataObject);
                // Reloading refreshes _course, header and _obj, and through dataReady resets
                // HasChanges.
                prepareData();

                // A referred visit launches the standard activity for the child before the success
                // message.
                if (_ctrl.IsReferred())
                {
                    InitiateNewActivity();
                }
                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("2-3 måneders besøgsskemaet blev gemt", true);
                OnObjectPush(this, new ObjectPushEventArgs(1, new FunctionArguments()));
                
            }
            else
            {
                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("2-3 måneders besøgsskemaet er IKKE gemt", true);
                MessageBox.Show("Skemaet er ikke komplet udfyldt - og kan derfor ikke gemmes.");
                return false;
            }
            return true;
        }

        /// <summary>
        /// Returns null when the father is not marked present, or when RelationHelper finds no
        /// father; null means no popup.
        /// </summary>
        private ParentObject ShouldShowParentWelfareFatherPopup()
        {

            if (!_ctrl.checkBoxctrlTwoMonthVisitationFatherPresent.Checked)
            {
                return null;
            }
            ParentObject father = RelationHelper.Father(_objChild.ChildId);

            return father;
        }

        private ParentObject ShouldShowParentWelfareMotherPopup()
        {


            if (!_ctrl.checkBoxctrlTwoMonthVisitationMotherPresent.Checked)
            {
                return null;
            }
            ParentObject mother = RelationHelper.Mother(_objChild.ChildId);

            return mother;
        }

        /// <summary>
        /// Shows the popup modally over the control and pushes the saved welfare data only when it
        /// is confirmed with OK.
        /// </summary>
        private bool ParentWelfareMotherPopup(ParentObject mother,System.DateTime visitDate)
        {
            FormTwoMonthVisitParentWellfareMotherPopup frm = new FormTwoMonthVisitParentWellfareMotherPopup();

            frm.SetChildObject(mother, _objChild, visitDate);
            // Return true if DialogResult == OK
            if (frm.ShowDialog(this._ctrl) == DialogResult.OK)
            {
                PushObjectParentWelfareMotherDataSaved(_objChild, mother);
                return true;
            }
            return false;
        }

        private bool ParentWelfareFatherPopup(ParentObject father, System.DateTime visitDate)
        {
            FormTwoMonthVisitParentWellfareFatherPopup frm = new FormTwoMonthVisitParentWellfareFatherPopup();

            frm.SetChildObject(father, _objChild, visitDate);
            // Return true if DialogResult == OK
            if (frm.ShowDialog(this._ctrl) == DialogResult.OK)
            {
                PushObjectParentWelfareFatherDataSaved(_objChild, father);
                return true;
            }
            return false;
        }

        /// <summary>
        /// Checks the diet record on its own: builds a separate DietBusinessManager, takes the
        /// first active course and the data object of its last header, and returns false if any of
        /// these is missing.
        /// </summary>
        private bool IsDietCompleted()
        {
            log.Debug(string.Format("New businessManager alliocated for child {0}", _objChild.ChildId));
            JournalSchemaCourseObject course = null;
            JournalSchemaDietDataObject objDiet = null;
            DietBusinessManager businessManager = new DietBusinessManager(_objChild.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);

            JournalSchemaCourseObject[] activeCourses = businessManager.getActiveCourses();

            if (activeCourses.Length == 0)
            {
                return false;
            }
            log.Debug("Using existing course. Using nr 0 of " + activeCourses.Length);
            course = activeCourses[0];

            JournalSchemaDataHeaderObject[] headers = businessManager.getHeaders(course);

            if (headers.Length > 0)
            {
                log.Debug("Found " + headers.Length + " headers. Using nr 0 for creation");
                JournalSchemaDataHeaderObject lastHeader = headers[headers.Length - 1];

                log.Debug("Loading dataobject for the " + (headers.Length - 1) + "'th header");
                objDiet = (JournalSchemaDietDataObject)businessManager.getDataObject(lastHeader);
            }
            else
            {
                log.Debug("No headers for this course yet");
                return false;
            }

            // Each answer must be 0 or 1. Text is required for 1 on difficulties and on
            // experience, but for 0 on putting to breast within two hours and on wanting to
            // breastfeed. E.g. DifficultiesWithBreastfeeding 1 with empty text returns false,
            // while PutToBreastWithingTwoHours 1 needs no text.
            if (objDiet != null)
            {
                //Difficulties with breastfeeding
                if (objDiet.DifficultiesWithBreastfeeding != 0)
                {
                    if (objDiet.DifficultiesWithBreastfeeding != 1)
                    {
                        return false;
                    }

                    if (objDiet.DifficultiesWithBreastfeedingText.Length <= 0)
                    {
                        return false;
                    }
                }

                //Putting child to breast within two hours
                if (objDiet.PutToBreastWithingTwoHours == 1)
                {
                }
                else
                {
                    if (objDiet.PutToBreastWithingTwoHours != 0)
                        return false;

                    if (objDiet.PutToBreastWithingTwoHoursText.Length <= 0)
                        return false;
                }

                // Experience with breastfeeding
                if (objDiet.ExperienceWithBreastFeeding != 0)
                {
                    if (objDiet.ExperienceWithBreastFeeding != 1)
                    {
                        return false;
                    }
                    if (objDiet.ExperienceWithBreastFeedingText.Length <= 0)
                    {
                        return false;
                    }
                }

                // Want to breastfeed
                if (objDiet.MotherWantsToBreastFeed == 1)
                {
                    return true;
                }
                else if (objDiet.MotherWantsToBreastFeed != 0)
                {
                    return false;
                }
                else if (objDiet.MotherWantsToBreastFeedText.Length <= 0)
                {
                    return false;
                }
                return true;
            }

            return false;
        }

        private void _ctrl_Save(object sender, EventArgs e)
        {
            // The result of Save is not used here; messages to the user are shown inside Save.
            Save();
        }

        private void InitiateNewActivity()
        {
            ChildUIHelper.LaunchStandardActivity(this, this._objChild);
        }

        private void importDataFromDevelopmentSchema()
        {
            // Prefilling only targets a visit with no stored data, and never overwrites comments
            // already typed or an explicit no-comments choice.
            if (_obj != null)
            {
                // We don't prefill anything
                return;
            }
            if (_ctrl.textBoxctrlTwoMonthVisitExaminationObservationComments.Text.Trim().Length > 0)
            {
                // General comments are filled in
                return;
            }
            if (_ctrl.checkBoxctrlTwoMonthVisitExaminationObservationNoComments.Checked)
            {
                // They do not have any comments
                return;
            }

            // Only a development schema created today for this child with type B1 is imported;
            // without one the comments stay empty.
            JournalSchemaDevelopmentSchemaDataObject dataObject
                = DevelopmentSchemaHelper.FindDevelopmentSchemaCreatedToday(_objChild.ChildId, enumVisitationType.B1);
            
            if (dataObject == null)
            {
                log.Debug("No dev schema found for import");
                return;
            }

            _ctrl.textBoxctrlTwoMonthVisitExaminationObservationComments.Text =
                DevelopmentSchemaHelper.GenerateStringFromDevelopmentSchema(dataObject);
        }

        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            base.NotifyEnvironmentChange(args);

            // Runs after the base handling on every environment change, so a development schema
            // created meanwhile is picked up while the visit is still empty.
            importDataFromDevelopmentSchema();
        }


        
    }
}
