/*
 * Runs the 8-10 month visit schema screen for one child. startFunction takes the child, and
 * optionally a business manager, from the arguments and builds a disabled control. prepareData
 * loads the active course, its latest header and data object on a worker thread, then hands off to
 * dataReady on the UI thread to fill and re-enable the form. Save validates the form and runs a
 * diet dialog and, when the parents are marked present, welfare dialogs, then stores a new data
 * object in the course and reloads. The course, header and data-object fields are shared by the
 * loader, Save and the change handlers.
 */
using log4net;
using PrireRel.Framework;
using System;
using System.Threading;
using System.Reflection;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.BM.EightToTenMonthVisitSchema;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.BM.DevelopmentSchema;
using PrireRel.ObdeRa.Child.BM.DietSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Relation.DL;

namespace PrireRel.ObdeRa.Child.UI.Infants.EightMonthVisit
{
    public class EightMonthVisitUIP : ChildSchemaUIP
    {
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        private EightMonthVisitControl _ctrl;
        private ChildObject _objChild;
        /// <summary>
        /// Backing field for the lazy BM property; it can be injected through the "businessManager"
        /// argument before any load happens.
        /// </summary>
        private EightToTenMonthVisitBusinessManager _BM;
        private JournalSchemaCourseObject _theCourse;
        private JournalSchemaDataHeaderObject _theHeader;
        /// <summary>
        /// Data object of the latest header, or null when none was found. dataReady, the
        /// content-change handler and the development-schema import treat non-null as "an earlier
        /// schema exists". Save declares a local of the same name, so only the prepareData call
        /// after saving refreshes this field.
        /// </summary>
        private JournalSchemaEightToTenMonthVisitDataObject _obj;

        /// <summary>
        /// Signature used to marshal dataReady onto the control's thread through
        /// ISynchronizeInvoke.Invoke.
        /// </summary>
        private delegate void DataReadyFunc();

        public EightMonthVisitUIP()
        {
            this.FunctionID = "F3400";
            this.FunctionName = "8-10 Month Visitation";
        }

        #region Implementation of UIP
        public override void startFunction()
        {
            startFunction(null);
        }

        /// <summary>
        /// Throws InvalidOperationException when args is null, is empty or holds a null "child"
        /// entry, so _objChild is set before anything reads BM.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            if (args == null || args.Count == 0 || args["child"]==null)
            {
                throw new InvalidOperationException("Cannot call establishing visitation schema without a child object");
            }
            else
            {
                _objChild = (ChildObject) args["child"];
                if (args.Contains("businessManager") && args["businessManager"] != null)
                {
                    // Goes through the property setter, so the lazy getter returns this manager
                    // instead of building a default one.
                    this.BM = (EightToTenMonthVisitBusinessManager) args["businessManager"];
                }
            }
            _ctrl = new EightMonthVisitControl();
            this.MainControl = _ctrl;
            _ctrl.Save += new EventHandler(_ctrl_Save);
            _ctrl.ContentChanged += new EventHandler(_ctrl_ContentChanged);
            _ctrl.Enabled = false;
            // Data loads off the UI thread and the control stays disabled until dataReady
            // re-enables it, so the user cannot edit or save a half-loaded form.
            // The handle must exist before the worker starts so InvokeRequired reports correctly.
            IntPtr handle = _ctrl.Handle;
            // The worker runs prepareData, which ends by invoking dataReady back on the UI thread.
            Thread thread = new Thread(new ThreadStart(this.prepareData));
            thread.Start();
        }

        #endregion
        #region Private
        /// <summary>
        /// Built on first access from the child id and the shared journal managers, so _objChild
        /// must already be set. Save later uses _BM directly, which relies on prepareData having
        /// forced creation first.
        /// </summary>
        private EightToTenMonthVisitBusinessManager BM
        {
            get
            {
                if (_BM == null)
                {
                    _BM = new EightToTenMonthVisitBusinessManager(_objChild.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                }

                return _BM;
            }
            set
            {
                _BM = value;
            }
        }

        /// <summary>
        /// Runs on the worker at start and again synchronously on the UI thread after each save. It
        /// takes the first active course, or creates a new in-progress course owned by the current
        /// user when there is none. For example, with three headers it picks index 2, the last one.
        /// </summary>
        private void prepareData()
        {
            System.ComponentModel.ISynchronizeInvoke sync = _ctrl;

            JournalSchemaCourseObject[] courses = BM.getActiveCourses();
            if (courses.Length == 0) _theCourse = BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "8-10 måneders besøg");
            else _theCourse = courses[0];

            JournalSchemaDataHeaderObject[] headers = BM.getHeaders(_theCourse);
            if (headers.Length > 0)
            {
                _theHeader = headers[headers.Length - 1];
            }

            if (_theHeader != null)
            {
                _obj = (JournalSchemaEightToTenMonthVisitDataObject)BM.getDataObject(_theHeader);
                if (_obj != null)
                {
                    _obj.Header = _theHeader;
                }
            }

            // On the worker, InvokeRequired is true and Invoke blocks until dataReady finishes on
            // the UI thread. When Save calls this method on the UI thread, dataReady runs
            // directly.
            if (sync.InvokeRequired)
                sync.Invoke(new DataReadyFunc(dataReady), null);
            else
                dataReady();
        }

        /// <summary>
        /// Resets the form, fills it only when a stored object exists, and passes false to the
        /// save-option setup. HasChanges is cleared last, so edits raised while filling do not stay
        /// flagged.
        /// </summary>
        private void dataReady()
        {
            _ctrl.initializeGUI();
            if (_obj != null)
            {
                _ctrl.fillGUI(_obj);
            }
            _ctrl.ConfigureSchemaSaveOption(_obj, false);
            _ctrl.Enabled = true;
            this.HasChanges = false;
        }
        #endregion


        /// <summary>
        /// Returns false, without storing anything, when the form is invalid or the diet dialog is
        /// not confirmed and the stored diet schema is incomplete. The steps run in order: diet
        /// dialog, mother dialog, father dialog, then the data save. The result of a parent dialog
        /// does not stop the save.
        /// </summary>
        public override bool Save()
        {
            base.Save();

            if (_ctrl.IsValid())
            {
                FormEightMonthVisitDietPopup newDietWindow = new FormEightMonthVisitDietPopup(_objChild);

                // An OK result pushes the diet-saved event and skips the completeness check.
                if (newDietWindow.ShowDialog(_ctrl) == System.Windows.Forms.DialogResult.OK)
                {
                    //We must send of the show-event that the diet-object is saved! - but only if the dialog was ok...
                    PushObjectDietDataSaved();
                }               
                else
                {
                    //No response from the diet so I check is the diet is completed 
                    if (!IsDietCompleted())
                    {
                        PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("8-10 måneders besøgsskemaet er IKKE gemt", true);
                        System.Windows.Forms.MessageBox.Show("Kostskemaet er ikke komplet udfyldt - og derfor kan 8-10 mdr. skemaet ikke gemmes.");
                        return false;
                    }
                }

                // A popup appears only when the present box is checked and RelationHelper finds a
                // parent. A null from either check skips that popup.
                ParentObject parentMother = this.ShouldShowParentWelfareMotherPopup();
                if (parentMother != null)
                {
                    // The visit date comes from the form's date picker, so the popup is tied to
                    // the visit being saved.
                    ParentWelfareMotherPopup(parentMother, _ctrl.simpleDateTimePickerctrlEightMonthVisitationdate.Value);
                }

                ParentObject parentFather = this.ShouldShowParentWelfareFatherPopup();
                if (parentFather != null)
                {
                    ParentWelfareFatherPopup(parentFather, _ctrl.simpleDateTimePickerctrlEightMonthVisitationdate.Value);
                }

                // Each save builds a fresh data object from the form instead of updating the
                // loaded one. It is attached to the current course and marked changed before it is
                // stored.
                JournalSchemaEightToTenMonthVisitDataObject _obj = (JournalSchemaEightToTenMonthVisitDataObject)_BM.newDataObject();
                _obj.Course = _theCourse;
                _obj.hasChanges = true;
                _obj = _ctrl.fillDataObj(_obj);
                _BM.save(_obj);

                // Reload and fill gui again to ensure newest header and guid
                prepareData();

                // Launching the standard activity happens only after the schema is stored.
                if (this._ctrl.IsReferred())
                {
                    InitiateNewActivity();
                }

                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("8-10 måneders besøgsskemaet blev gemt", true);
                OnObjectPush(this, new ObjectPushEventArgs(1, new FunctionArguments()));
            }
            else
            {
                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("8-10 måneders besøgsskemaet er IKKE gemt", true);
                System.Windows.Forms.MessageBox.Show("Skemaet er ikke komplet udfyldt - og kan derfor ikke gemmes.");
                return false;
            }
            return true;
        }

        /// <summary>
        /// Returns the father only when the father-present box is checked, otherwise null.
        /// </summary>
        private ParentObject ShouldShowParentWelfareFatherPopup()
        {
            if (_ctrl.checkBoxctrlEightMonthVisitationFatherPresent.Checked)
            {
                return RelationHelper.Father(_objChild.ChildId);
            }

            return null;
        }

        /// <summary>
        /// Mirror of the father check, using the mother-present box.
        /// </summary>
        private ParentObject ShouldShowParentWelfareMotherPopup()
        {
            if (_ctrl.checkBoxctrlEightMonthVisitationMotherPresent.Checked)
            {
                return RelationHelper.Mother(_objChild.ChildId);
            }

            return null;
        }

        private bool ParentWelfareMotherPopup(ParentObject mother, DateTime visitDate)
        {
            FormEightMonthVisitParentWellfareMotherPopup n = new FormEightMonthVisitParentWellfareMotherPopup();
            n.SetChildObject(mother, this._objChild, visitDate);
            if (n.ShowDialog(_ctrl) == System.Windows.Forms.DialogResult.OK)
            {
                PushObjectParentWelfareMotherDataSaved(this._objChild, mother);
                return true;
            }

            return false;
        }

        private bool ParentWelfareFatherPopup(ParentObject father, DateTime visitDate)
        {
            FormEightMonthVisitParentWellfareFatherPopup n = new FormEightMonthVisitParentWellfareFatherPopup();
            n.SetChildObject(father, this._objChild, visitDate);
            if (n.ShowDialog(_ctrl) == System.Windows.Forms.DialogResult.OK)
            {
                PushObjectParentWelfareFatherDataSaved(this._objChild, father);
                return true;
            }

            return false;
        }

        /// <summary>
        /// Loads the latest diet schema through a separate DietBusinessManager. It returns false
        /// when there is no active course, no header or no data object.
        /// </summary>
        private bool IsDietCompleted()
        {
            JournalSchemaCourseObject theCourse = null;
            JournalSchemaDataHeaderObject lastHeader = null;
            JournalSchemaDietDataObject _obj = null;

            log.Debug(String.Format("New businessManager alliocated for child {0}", _objChild.ChildId));
            DietBusinessManager BM = new DietBusinessManager(_objChild.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
            JournalSchemaCourseObject[] courses = BM.getActiveCourses();            
            if (courses.Length == 0)
            {
                return false;
            }
            else
            {
                log.Debug("Using existing course." + " Using nr 0 of " + courses.Length);
                theCourse = courses[0];
            }
            
            JournalSchemaDataHeaderObject[] headers = BM.getHeaders(theCourse);
            if (headers.Length > 0)
            {
                log.Debug("Found " + headers.Length + " headers. Using nr 0 for creation");

                lastHeader = headers[headers.Length - 1];
                log.Debug("Loading dataobject for the " + (headers.Length - 1) + "'th header");

                _obj = (JournalSchemaDietDataObject)BM.getDataObject(lastHeader);
            }
            else
            {
                log.Debug("No headers for this course yet");
                return false;
            }

            // Now check if it complies with our logic
            if (_obj != null)
            {
                // Complete means: the hospitalisation field is 0, or it is 1 with non-empty text;
                // plus a month or week value; plus a breastfeeding answer. For example, 1 with
                // empty text, or any other value such as 2, fails.
                if (_obj.MMEDuringHospitilzation == 0 || (_obj.MMEDuringHospitilzation == 1 && _obj.MMEDuringHospitilzationText.Length > 0))
                {
                    if (!_obj.MMEMonths.IsNull || !_obj.MMEWeeks.IsNull)
                    {
                        if (_obj.BreastfeedingAt8Months != null)
                        {
                            return true;
                        }
                    }
                }
            }

            return false;
        }

        /// <summary>
        /// Routes the control's Save event into Save and discards the boolean result.
        /// </summary>
        private void _ctrl_Save(object sender, EventArgs e)
        {
            Save();
        }

        private void InitiateNewActivity()
        {
            ChildUIHelper.LaunchStandardActivity(this, _objChild);
        }

        /// <summary>
        /// Any edit switches the save option to its changed state. Toggling either parent-present
        /// box also clears that parent's details when the parent is not present.
        /// </summary>
        private void _ctrl_ContentChanged(object sender, EventArgs e)
        {
            _ctrl.ConfigureSchemaSaveOption(_obj, true);

            if (sender == _ctrl.checkBoxctrlEightMonthVisitationFatherPresent || sender == _ctrl.checkBoxctrlEightMonthVisitationMotherPresent)
            {
                this._ctrl.ensureMotherFatherInformationClearedIfNotPresent();
            }

        }

        /// <summary>
        /// Prefills the observation comments only when no stored schema was loaded, the comment box
        /// is blank after trimming and the no-comments box is unchecked, so existing or explicit
        /// input is never overwritten.
        /// </summary>
        private void importDataFromDevelopmentSchema()
        {
            if (_obj != null)
            {
                return;
            }
            if (_ctrl.textBoxctrlEightMonthVisitExaminationObservationComments.Text.Trim().Length > 0)
            {
                return;
            }
            if (_ctrl.checkBoxctrlEightMonthVisitExaminationObservationNoComments.Checked)
            {
                return;
            }

            // Looks for a D1 development schema created today. Without one, the comments are left
            // unchanged.
            JournalSchemaDevelopmentSchemaDataObject obj = DevelopmentSchemaHelper.FindDevelopmentSchemaCreatedToday(_objChild.ChildId, enumVisitationType.D1);

            if (obj == null)
            {
                log.Debug("No dev schema found for import");
                return;
            }

            _ctrl.textBoxctrlEightMonthVisitExaminationObservationComments.Text = DevelopmentSchemaHelper.GenerateStringFromDevelopmentSchema(obj);
        }


        /// <summary>
        /// Base handling runs first, then the import check runs on every environment change.
        /// </summary>
        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            base.NotifyEnvironmentChange(args);
            importDataFromDevelopmentSchema();
        }
    }
}
