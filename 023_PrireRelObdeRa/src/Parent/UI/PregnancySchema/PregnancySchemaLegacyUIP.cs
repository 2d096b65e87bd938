/*
 * Drives the legacy pregnancy schema screen for one parent. startFunction builds the control,
 * wires its events, lists one schema per active course and then selects the first. Selecting an
 * entry loads it with the change watcher detached, so only user edits enable Save, and only when
 * edits are allowed for that schema's documented date. Save validates the form, copies its values
 * into the selected object, stores it through the business manager and writes the due date back to
 * the parent. Create adds an unsaved schema unless one documented today is already listed.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using static PrireRel.Framework.Statics;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.BM.PregnancySchema;
using PrireRel.Journal;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.ObdeRa.Parent.DL;
using log4net;
using System.Reflection;
using PrireRel.Data;
using PrireRel.ObdeRa.Controls;
using PrireRel.General;

namespace PrireRel.ObdeRa.Parent.UI.PregnancySchema
{
    public class PregnancySchemaLegacyUIP : BaseUIP
    {
        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            // When the documented date no longer allows journal edits, Save stays disabled and
            // HasChanges is left untouched.
            if (UIHelper.AllowJournalEdit(_currentSchemaChangeDate))
            {
                HasChanges = true;
                _ctrl.buttonPersonalRelationPregnancySave.Enabled = true;
            }
            else
            {
                _ctrl.buttonPersonalRelationPregnancySave.Enabled = false;
            }
        }

        public PregnancySchemaLegacyUIP()
        {
            this.FunctionID = "F7000";
            this.FunctionName = "Pregnancy schema";
        }
        private PregnancySchemaLegacyControl _ctrl = null;
        private ParentObject _objParent;
        /// <summary>
        /// This is the documented date of the selected schema. It is set on selection and checked
        /// by the change watcher.
        /// </summary>
        private DateTime _currentSchemaChangeDate;
        private PregnancyJournalSchemaBusinessManager pregnancyBM = null;
        private JournalSchemaCourseObject course;
        /// <summary>
        /// The field is overwritten for each course that has headers, so after loading it holds the
        /// header of the last such course.
        /// </summary>
        private JournalSchemaDataHeaderObject header;

        public override void startFunction(FunctionArguments args)
        {
            if (args == null || !args.Contains("parentObject"))
            {
                // Without a parent object nothing can be loaded, so the function refuses to start.
                throw new InvalidOperationException("This UIP expects a parent object to be passed in.");
            }

            // Instantiate the UI
            _ctrl = new PregnancySchemaLegacyControl();
            this.MainControl = _ctrl;
            _ctrl.Save += _ctrl_Save;
            _ctrl.Create += _ctrl_Create;

            // Populate hospitals
            DataManagerFactory.keywordManager.Populate("hospitalName", _ctrl.ComboBoxPersonalRelationPregnancyBirthPlaceExpected, "(ikke angivet)");

            // Attach event handlers
            _ctrl.listBoxPregnancySchemas.SelectedValueChanged += new EventHandler(listBoxPregnancySchemas_SelectedValueChanged);

            _ctrl.guiWatcher1.ContentChanged += new EventHandler(guiWatcher1_ContentChanged);

            // Setup data binding 
            _ctrl.listBoxPregnancySchemas.DisplayMember = "SkemaTitel";
            _ctrl.listBoxPregnancySchemas.ValueMember = "SkemaTitel";

            // Fetch selected parent
            _objParent = (ParentObject)args["parentObject"];

            // Fetch schema data
            pregnancyBM = new PregnancyJournalSchemaBusinessManager(
                _objParent.Id,
                DataManagerFactory.journalInterventionResultManager,
                DataManagerFactory.journalEntryManager);

            foreach (JournalSchemaCourseObject activeCourse in pregnancyBM.getActiveCourses())
            {
                JournalSchemaDataHeaderObject[] headers = pregnancyBM.getHeaders(activeCourse);
                if (headers == null || headers.Length == 0)
                {
                    continue;
                }

                // Only the final header of each course is listed; with three headers, index 2 is
                // used.
                this.header = headers[headers.Length - 1];

                PregnancyJournalSchemaDataObject schemaObj = (PregnancyJournalSchemaDataObject)pregnancyBM.getDataObject(this.header);
                _ctrl.listBoxPregnancySchemas.Items.Add(schemaObj);
            }

            // Setting index 0 raises SelectedValueChanged, which fills the detail panel with the
            // first schema.
            if (_ctrl.listBoxPregnancySchemas.Items.Count > 0)
                _ctrl.listBoxPregnancySchemas.SelectedIndex = 0;

        }

        public override void startFunction()
        {
            // This overload always throws, because the screen cannot run without a parent.
            throw new InvalidOperationException("This PregnancySchemaUIP expects a parent object to be passed in.");
        }

        private void _ctrl_Save(object sender, EventArgs e)
        {
            PregnancyJournalSchemaDataObject obj = (PregnancyJournalSchemaDataObject)_ctrl.listBoxPregnancySchemas.SelectedItem;

            // IsValid(true) gates the save; an incomplete form is reported to the user and nothing
            // is stored.
            if (_ctrl.IsValid(true))
            {
                obj = _ctrl.fillDataObj(obj);

                // The object is flagged as changed before the save call, whichever fields were
                // edited.
                obj.hasChanges = true;
                if ((bool)pregnancyBM.save(obj))
                {
                    _ctrl.FillSaveInfo(obj);

                    // The flag is cleared so that reselecting this entry fills the form from its
                    // data instead of leaving it blank.
                    obj.HasNotBeenSaved = false;
                    TMCStatusMessageHandler.Info("Graviditetsskemaet blev gemt", true);
                    _ctrl.buttonPersonalRelationPregnancySave.Enabled = false;
                    HasChanges = false;

                    // The due date reaches the parent only after a successful save.
                    UpdatePregnancyDueDateOnParent(obj.AktuelGraviditetTermin);
                }
                else
                {
                    TMCStatusMessageHandler.Info("Graviditetsskemaet blev ikke gemt. Der var ingen data at sende.", true);
                    log.Warn("Empty resultset was not saved.");
                }
            }
            else
            {
                TMCStatusMessageHandler.Info("Graviditetsskemaet er ikke gemt", true);
                MessageBox.Show("Skemaet er ikke komplet udfyldt - og kan derfor ikke gemmes.");
            }
        }

        private void _ctrl_Create(object sender, EventArgs e)
        {
            // Check if already have a schema from today
            foreach (PregnancyJournalSchemaDataObject obj in _ctrl.listBoxPregnancySchemas.Items)
            {
                // Only the date part is compared, so a schema documented at any time today blocks
                // a new one.
                if (DateTime.Today == obj.Documented.Date)
                {
                    MessageBox.Show("Der er allerede oprettet graviditetsskema for pågældende idag.");
                    return;
                }
            }

            // Create new schema
            course = pregnancyBM.newCourseObject(TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Graviditetsskema");
            PregnancyJournalSchemaDataObject newObj = (PregnancyJournalSchemaDataObject)pregnancyBM.newDataObject();
            // The object is marked unsaved so that selecting it clears the form instead of filling
            // it.
            newObj.HasNotBeenSaved = true;
            newObj.Course = course;
            newObj.DokumenteretDato = DateTime.Today;

            // [LEGACY]
            newObj.AktuelGraviditetTermin = DateTime.Today;
            newObj.AktuelGraviditetForventetIndlaeggelseslaengde = 0;

            _ctrl.listBoxPregnancySchemas.Items.Add(newObj);
            // Setting SelectedItem raises SelectedValueChanged, which clears the form for the new
            // entry.
            _ctrl.listBoxPregnancySchemas.SelectedItem = newObj;
        }

        private void listBoxPregnancySchemas_SelectedValueChanged(object sender, EventArgs e)
        {
            ListBox pregnancySchemaListBox = (ListBox)sender;

            if (pregnancySchemaListBox.SelectedItem != null)
            {
                PregnancyJournalSchemaDataObject dataObj = (PregnancyJournalSchemaDataObject)pregnancySchemaListBox.SelectedItem;

                _currentSchemaChangeDate = dataObj.Documented;
                // Detaching the watcher stops the clear and fill below from counting as user
                // edits. Removal through a new delegate works because delegates compare equal by
                // target and method.
                _ctrl.guiWatcher1.ContentChanged -= new EventHandler(guiWatcher1_ContentChanged);
                _ctrl.clearGUI();
                if (!dataObj.HasNotBeenSaved)
                    _ctrl.fillGUI(dataObj);
                _ctrl.guiWatcher1.ContentChanged += new EventHandler(guiWatcher1_ContentChanged);

                _ctrl.panelPregnancySchemaDetail.Visible = true;
                // Save stays disabled until the watcher reports a user edit.
                _ctrl.buttonPersonalRelationPregnancySave.Enabled = false;
            }
        }

        public static bool IsNullOrWhiteSpace(string s)
        {
            if (s == null) return true;
            // Trim strips leading and trailing white space, so "  " counts as blank.
            if (s.Trim() == "") return true;

            return false;
        }

        private void UpdatePregnancyDueDateOnParent(DateTime pregnancyDueDate)
        {
            // Update pregnancy due date:
            ParentObject obj = _objParent;
            obj.PregnancyDueDate = pregnancyDueDate;
            DataManagerFactory.parentDataManager.Update(obj);

            // Send push to patient overview about the updated date
            FunctionArguments pushArguments = new FunctionArguments();
            pushArguments.Add("ParentDataSaved", true);
            // Listeners are told that the parent data was saved, through the flag in the push
            // arguments.
            this.OnObjectPush(this, new ObjectPushEventArgs(1, pushArguments));
        }

        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
