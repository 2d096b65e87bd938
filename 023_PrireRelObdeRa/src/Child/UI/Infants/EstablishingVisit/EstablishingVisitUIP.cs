/*
 * Hosts the establishing-visit control as a schema function for one child. startFunction requires
 * a child argument, builds and wires the control, disables it, and loads the active course and its
 * latest saved data on a background thread, which marshals back through Invoke to fill the GUI.
 * Save validates the form and requires family status, and native language when a keyword enables
 * that reminder, through modal dialogs. It offers parent-welfare popups for each parent marked
 * present, then runs base.Save and SaveSchema. SaveSchema stores a new data object, reloads, and
 * launches an activity when a referral is checked.
 */
using System;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.BM.DevelopmentSchema;
using PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart;
using log4net;
using System.Windows.Forms;
using System.ComponentModel;
using System.Reflection;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Relation.DL;

namespace PrireRel.ObdeRa.Child.UI.Infants.EstablishingVisit
{
    public class EstablishingVisitUIP : ChildSchemaUIP
    {
        /// <summary>
        /// Created in startFunction; every other member that touches the control assumes
        /// startFunction has run.
        /// </summary>
        EstablishingVisitControl ctrl;

        ChildObject _objChild;

        EstablishingVisitationBusinessManager _BM;

        /// <summary>
        /// Set by prepareData, which runs on a worker thread the first time and on the UI thread
        /// after a save. dataReady, Save and ctrl_ContentChanged read these fields on the UI
        /// thread.
        /// </summary>
        JournalSchemaCourseObject course = null;
        JournalSchemaEstablishingVisitationDataObject data = null;
        JournalSchemaDataHeaderObject header = null;

        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public EstablishingVisitUIP()
        {
            FunctionID = "F3100";
            FunctionName = "Establishing Visitation Schema";
        }

        /// <summary>
        /// Created lazily from the child id, so reading it before startFunction sets _objChild
        /// throws NullReferenceException. A business manager passed in the startFunction arguments
        /// is used instead.
        /// </summary>
        EstablishingVisitationBusinessManager BM
        {
            set
            {
                this._BM = value;
            }
            get
            {
                if (_BM == null)
                {
                    _BM = new EstablishingVisitationBusinessManager(
                        _objChild.ChildId,
                        DataManagerFactory.journalInterventionResultManager,
                        DataManagerFactory.journalEntryManager
                        );
                }

                return _BM;
            }
        }

       



        /// <summary>
        /// Matches dataReady so that it can be passed to ISynchronizeInvoke.Invoke.
        /// </summary>
        private delegate void DataReadyFunc();

        /// <summary>
        /// Uses the first active course, or creates a new in-progress course when there is none. It
        /// then takes the last header the business manager returns and loads that header's data
        /// object.
        /// </summary>
        private void prepareData()
        {
            ISynchronizeInvoke invoker = ctrl;

            //prepare data
            JournalSchemaCourseObject[] coursez = BM.getActiveCourses();

            if (coursez.Length == 0)
            {
                //create a new visitation schema journal
                course = BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Etableringsbesøg");
            }
            else
            {
                course = coursez[0];
            }

            //check if data is registered on today
            JournalSchemaDataHeaderObject[] headerz = BM.getHeaders(course);

            if (headerz.Length > 0)
            {
                // Takes the last element; with three headers this is headerz[2].
                header = headerz[(headerz.Length - 1)];
            }

            if (header != null)
            {
                data = ((JournalSchemaEstablishingVisitationDataObject)BM.getDataObject(header));
                if (data != null)
                {
                    // Attaches the header to the loaded object so the control sees both together.
                    data.Header = header;
                }
            }

            // On the worker thread InvokeRequired is true and Invoke blocks until dataReady has
            // run on the UI thread. When called from SaveSchema on the UI thread, dataReady runs
            // directly.
            if (invoker.InvokeRequired)
            {
                invoker.Invoke(new DataReadyFunc(dataReady), null);
            }
            else
            {
                dataReady();
            }

        }

        /// <summary>
        /// Rebuilds the GUI, fills it from saved data if any, and marks the save option as
        /// unchanged. It enables the control only at the end, so the user cannot edit before
        /// loading completes, and clears HasChanges so the freshly loaded form starts out
        /// unchanged.
        /// </summary>
        private void dataReady()
        {
            ctrl.initializeGUI();

            //Check if a form to fill in already exist
            if (data != null)
            {
                ctrl.fillGUI(data);
            }

            ctrl.ConfigureSchemaSaveOption(data, false);
            ctrl.Enabled = true;

            HasChanges = false;
        }

        /// <summary>
        /// Copies today's A1 development-schema text into the examination comment only when nothing
        /// has been saved yet, the comment is blank after Trim, and examinations IA is unchecked.
        /// Existing user input is therefore never overwritten.
        /// </summary>
        private void importDataFromDevelopmentSchema()
        {
            if (data != null)
            {
                return;
            }

            if (ctrl.textBoxExaminationComments.Text.Trim().Length > 0)
            {
                return;
            }

            if (ctrl.checkBoxExaminationsIA.Checked)
            {
                return;
            }

            var devdataObj = DevelopmentSchemaHelper.FindDevelopmentSchemaCreatedToday(this._objChild.ChildId, enumVisitationType.A1);
            if (devdataObj == null)
            {
                log.Debug("No dev schema found for import");
                return;
            }

            var devStr = DevelopmentSchemaHelper.GenerateStringFromDevelopmentSchema(devdataObj);
            ctrl.textBoxExaminationComments.Text = devStr;
        }

        /// <summary>
        /// This function should be called by all  parents to initialize the UserControl
        /// </summary>
        /// <param name="args"></param>
        public override void startFunction(FunctionArguments args)
        {
            // A null or empty argument set, or one without a child, throws
            // InvalidOperationException before any control is built.
            if (args == null || args.Count == 0 || args["child"] == null)
            {
                throw new InvalidOperationException("Cannot call establishing visitation schema without a child object");
            }

            this._objChild = (ChildObject)args["child"];
            if (args.Contains("businessManager") && args["businessManager"] != null)
            {
                this.BM = (EstablishingVisitationBusinessManager)args["businessManager"];
            }

            //Create any listeners
            ctrl = new EstablishingVisitControl();
            // Registers the control as the function's main control before the handlers and keyword
            // list are set up.
            MainControl = ctrl;

            ctrl.Save += new EventHandler(this.buttonSave_Click);
            ctrl.ContentChanged += new EventHandler(ctrl_ContentChanged);

            //Setup GUI
            DataManagerFactory.keywordManager.Populate("hospitalName", ctrl.comboBoxHospitals, "(ikke angivet)");

            // Main control is disabled until the data is prepared, to ensure etablisment
            // visit schema is saved correctly.
            ctrl.Enabled = false;
            // Create the window handle on this thread so prepareData can marshal back to it.
            IntPtr ctrlHandle = ctrl.Handle;
            // The control stays disabled until the worker thread reaches dataReady.
            new System.Threading.Thread(new System.Threading.ThreadStart(this.prepareData)).Start();
        }

        /// <summary>
        ///  Used specifically to notify about development schema being filled or filled over other
        /// </summary>
        /// <param name="args"></param>
        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            base.NotifyEnvironmentChange(args);
            // Re-checks the import conditions on every environment notification, so text is
            // imported only while the form is still empty.
            importDataFromDevelopmentSchema();
        }

        /// <summary>
        /// Not a used method in this context, but neccesarry to provide to be a Tab Subscriber
        /// </summary>
        public override void startFunction()
        {
            // Passes null, so this overload always throws InvalidOperationException through the
            // check in startFunction(FunctionArguments).
            startFunction(null);
        }

        /// <summary>
        /// Returns true only when the modal dialog, owned by the control, closes with OK.
        /// </summary>
        private bool ShowFamilyStatusForm(ChildObject child)
        {
            var ffrm = new PrireRel.ObdeRa.Child.UI.Infants.EstablishingVisit.frmFamilyStatus(child);
            var dialogResult = ffrm.ShowDialog(ctrl);

            log.DebugFormat("frmFamilyStatus dialogresult: {0}", dialogResult);

            if (dialogResult == DialogResult.OK)
            {
                return true;
            }
            return false;
        }

        private bool ShowLanguageForm(ChildObject child)
        {
            var ffrm = new PrireRel.ObdeRa.Child.UI.Infants.EstablishingVisit.frmLanguage(child);
            var dialogResult = ffrm.ShowDialog(ctrl);

            log.DebugFormat("frmFamilyStatus dialogresult: {0}", dialogResult);

            if (dialogResult == DialogResult.OK)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// The language reminder in Save runs only when this keyword reports a positive value.
        /// </summary>
        private bool IsShowLanguageReminderKeywordSet()
        {
            return DataManagerFactory.keywordManager.IsPositive(
                "LanguageReminderForEstablishingVisitSchema",
                "Enable");
        }


        /// <summary>
        /// Steps run in a fixed order: validation, family status, language, pushing child details,
        /// parent-welfare popups, base.Save, then SaveSchema. A failed validation or a cancelled
        /// family-status or language dialog returns false before anything is persisted.
        /// </summary>
        public override bool Save()
        {
            ctrl.ensureMotherFatherInformationClearedIfNotPresent();

            if (ctrl.IsValid() == false)
            {
                TMCStatusMessageHandler.Info("Etableringsskemaet er ikke gemt", true);
                MessageBox.Show("Skemaet er ikke komplet udfyldt - og kan derfor ikke gemmes.");
                return false;
            }

            //detailing
            var familyStatusSaved = false;
            if (IsFamilyStatusInformationCompleted() == false)
            {
                if (!ShowFamilyStatusForm(_objChild))
                {
                    MessageBox.Show("Skemaet kan ikke gemmes før Familiestatus er sat. Skemaet er ikke gemt.");
                    return false;
                }
                familyStatusSaved = true;
            }

            if (IsShowLanguageReminderKeywordSet())
            {
                if (IsNativeLanguageSetOnChildObject() == false)
                {
                    if (!ShowLanguageForm(_objChild))
                    {
                        MessageBox.Show("Skemaet kan ikke gemmes før modersmål er valgt. Skemaet er ikke gemt.");
                        return false;
                    }
                    familyStatusSaved = true;
                }
            }

            // Child details are pushed once, even if both the family-status and the language
            // dialogs were completed.
            if (familyStatusSaved)
            {
                PushObjectChildDetailsDataSaved();
            }

            // The parent-welfare popups do not block saving: cancelling one still lets the schema
            // save.
            var shouldShowMother = ShouldShowParentWelfareMotherPopup();
            if (shouldShowMother != null)
            {
                var parentPopupSaved = ParentWelfareMotherPopup(shouldShowMother, ctrl.simpleDateTimePickerVisitationDate.Value);
            }

            var shouldShowFather = ShouldShowParentWelfareFatherPopup();
            if (shouldShowFather != null)
            {
                var parentPopupSaved = ParentWelfareFatherPopup(shouldShowFather, ctrl.simpleDateTimePickerVisitationDate.Value);
            }

            // touch parent, child
            base.Save();

            // persist data
            SaveSchema();

            return true;
        }

        /// <summary>
        /// Returns null when the mother is not marked present; otherwise returns whatever
        /// RelationHelper finds, and a null result also means no popup.
        /// </summary>
        private ParentObject ShouldShowParentWelfareMotherPopup()
        {
            if (!ctrl.checkBoxMotherPresent.Checked)
            {
                return null;
            }

            return RelationHelper.Mother(_objChild.ChildId);
        }

        private ParentObject ShouldShowParentWelfareFatherPopup()
        {
            if (!ctrl.checkBoxFatherPresent.Checked)
            {
                return null;
            }

            return RelationHelper.Father(_objChild.ChildId);
        }

        /// <summary>
        /// Pre-fills the popup with the parent, the child and the visit date. Only OK pushes the
        /// welfare data and returns true.
        /// </summary>
        private bool ParentWelfareMotherPopup(ParentObject mother, DateTime visitDate)
        {
            var parentWelfarePopup = new FormEstablishingVisitParentWellfareMotherPopup();

            // setup default values
            parentWelfarePopup.SetChildObject(mother, _objChild, visitDate);

            var parentWelfareResult = parentWelfarePopup.ShowDialog(ctrl);
            if (parentWelfareResult == DialogResult.OK)
            {
                PushObjectParentWelfareMotherDataSaved(_objChild, mother);
                return true;
            }

            return false;
        }

        private bool ParentWelfareFatherPopup(ParentObject father, DateTime visitDate)
        {
            var parentWelfarePopup = new FormEstablishingVisitParentWellfareFatherPopup();

            // setup default values
            parentWelfarePopup.SetChildObject(father, _objChild, visitDate);

            var parentWelfareResult = parentWelfarePopup.ShowDialog(ctrl);
            if (parentWelfareResult == DialogResult.OK)
            {
                PushObjectParentWelfareFatherDataSaved(_objChild, father);

                return true;
            }

            return false;
        }

        /// <summary>
        /// Each save stores a new data object linked to the current course instead of updating the
        /// loaded one. prepareData then reloads on the UI thread, so the control shows the newly
        /// saved state.
        /// </summary>
        private void SaveSchema()
        {
            // save data
            var dataObj = (JournalSchemaEstablishingVisitationDataObject)BM.newDataObject();
            dataObj.Course = course;

            //Fill values into Data object and save
            dataObj = ctrl.fillDataObj(dataObj);
            BM.save(dataObj);

            //update lists and tables
            prepareData();

            // should we start activity?
            if (ctrl.IsReferred())
            {
                // Launched after the reload, and only when the control reports a referral.
                InitiateNewActivity();
            }

            //show notice
            TMCStatusMessageHandler.Info("Etableringsskemaet blev gemt", true);
            OnObjectPush(this, new ObjectPushEventArgs((int)TabType.Notification, new FunctionArguments()));
        }

        private void buttonSave_Click(object sender, System.EventArgs e)
        {
            Save();
        }

        private void InitiateNewActivity()
        {
            ChildUIHelper.LaunchStandardActivity(this, this._objChild);
        }

        /// <summary>
        /// Complete when any one of the five living-arrangement answers is yes. When all are null
        /// or not yes, the method returns false and Save opens the family-status dialog.
        /// </summary>
        private bool IsFamilyStatusInformationCompleted()
        {
            var childDetail = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(this._objChild.ChildId.ToString());
            if ((childDetail.LivingWithBothParentsZero != null && childDetail.LivingWithBothParentsZero == choices.yes)
                || (childDetail.LivingWithMotherZero != null && childDetail.LivingWithMotherZero == choices.yes)
                || (childDetail.LivingWithFatherZero != null && childDetail.LivingWithFatherZero == choices.yes)
                || (childDetail.LivingWithBothParentsPartTimeZero != null && childDetail.LivingWithBothParentsPartTimeZero == choices.yes)
                || (childDetail.LivingWithOthersZero != null && childDetail.LivingWithOthersZero == choices.yes))
            {
                // Familiestatus is completed
                return true;
            }

            return false;
        }

        /// <summary>
        /// Treats both null and -1 as unset. For example, a value of 3 returns true and -1 returns
        /// false.
        /// </summary>
        private bool IsNativeLanguageSetOnChildObject()
        {
            var childDetail = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(this._objChild.ChildId.ToString());

            // Somtimes if user has never seen the language form form it shows up as blank/unset.
            if (childDetail.NativeLanguage == null)
            {
                return false;
            }

            // sometimes nativelanguage is set to -1 by default
            if (childDetail.NativeLanguage.Value == -1)
            {
                return false;
            }

            // Modersmål is set and can be used.
            return true;
        }

        /// <summary>
        /// Any content change marks the save option as changed. A change to either parent-presence
        /// box also triggers the control's presence check.
        /// </summary>
        private void ctrl_ContentChanged(object sender, EventArgs e)
        {
            // content changed, enable save option
            ctrl.ConfigureSchemaSaveOption(data, true);

            if (sender == ctrl.checkBoxFatherPresent
                || sender == ctrl.checkBoxMotherPresent) {
                // checkboxMother or checkboxFather was changed.
                ctrl.ensureMotherFatherInformationClearedIfNotPresent();
            }
        }

    }
}
