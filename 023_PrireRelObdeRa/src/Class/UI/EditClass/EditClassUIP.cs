/*
 * Shows and edits an existing class passed in as "classObject" and hosts several child functions
 * inside its panels and tabs. startFunction checks the arguments and builds the disabled control,
 * then PrepareData runs DataReady on the control's thread. DataReady fills the fields and combo
 * boxes, launches the activities, relations and documents children, and wires the save,
 * change-tracking, tab and relation-manager events. The continuation child is launched only when
 * its tab is first opened, and it is told to refresh when the relations child pushes objects. When
 * a relation is created or removed for this class, the class is reloaded to update the child
 * count. Save copies the form back into the class object and stores it, and Dispose detaches the
 * relation-manager handlers.
 */
using System;
using System.ComponentModel;
using log4net;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.Relation.DL;

namespace PrireRel.ObdeRa.Class.UI.EditClass
{
    /// <summary>
    /// UIP class for the class GUI
    /// </summary>
    public class EditClassUIP : BaseUIP
    {
        /// <summary>
        /// log4net logger object
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        private delegate void DataReadyFunc();
        private ctrlEditClass ctrl;
        private ClassObject oclass;
        /// <summary>
        /// Time at which startFunction began; DataReady logs the milliseconds elapsed since then.
        /// </summary>
        private DateTime performance;
        /// <summary>
        /// Task id of the continuation child; null until the continuation tab has been opened once.
        /// </summary>
        private Guid? continuationsGuid;

        /// <summary>
        /// constructor
        /// </summary>
        public EditClassUIP()
        {
            FunctionID = "F14000";
            FunctionName = "Klasseinformation";
        }

        /// <summary>
        /// start the function
        /// </summary>
        public override void startFunction()
        {
            startFunction(null);
        }


        /// <summary>
        /// start the function
        /// </summary>
        /// <param name="args">arguments holding the class object to edit</param>
        public override void startFunction(FunctionArguments args)
        {
            performance = DateTime.Now;

            // Both the argument set and its "classObject" entry are required; without them an
            // ArgumentException is thrown before any control is built.
            if (args == null)
            {
                throw new System.ArgumentException("Arguments cannot be null for EditClass");
            }

            if (!args.Contains("classObject"))
            {
                throw new System.ArgumentException("Argument 'classObject' is missing for EditClass");
            }

            oclass = (ClassObject)args["classObject"];

            ctrl = new ctrlEditClass();
            ctrl.Enabled = false;

            MainControl = ctrl;

            // Called on the thread that ran startFunction; PrepareData invokes DataReady on the
            // control's thread only when that is a different thread.
            PrepareData();
        }


        /// <summary>
        /// Update the control with data.
        /// </summary>
        public void PrepareData()
        {
            var c = (ISynchronizeInvoke)ctrl;

            // test to see if we have to switch threads (e.g. if a different thread called this method (a non-gui thread))
            if (c.InvokeRequired)
            {
                // pass a delegate that references the method you want to run on the GUI thread, plus the parameter arguments
                // to the Invoke method on the controls object
                c.Invoke(new DataReadyFunc(DataReady), null);
            }
            else
            {
                DataReady();
            }
        }

        public void DataReady()
        {
            // One list of active persons is shared by all three combo boxes, and each call is also
            // given the person currently stored in that slot.
            var persons = DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true));
            DataManagerFactory.personDataManager.PopulateEnsurePresence(ctrl.ComboBoxClassHealthcareVisitor1, persons, oclass.HealthcarePerson1, "Name", "-");
            DataManagerFactory.personDataManager.PopulateEnsurePresence(ctrl.ComboBoxClassHealthcareVisitor2, persons, oclass.HealthcarePerson2, "Name", "-");
            DataManagerFactory.personDataManager.PopulateEnsurePresence(ctrl.ComboBoxClassHealthcareVisitor3, persons, oclass.HealthcarePerson3, "Name", "-");

            // The combo boxes select the healthcare persons
            if (oclass.HealthcarePerson1 != null)
            {
                // Selection is by value, using the stored id converted to a string.
                ctrl.ComboBoxClassHealthcareVisitor1.SelectedValue = oclass.HealthcarePerson1.Value.ToString();
            }
            if (oclass.HealthcarePerson2 != null)
            {
                ctrl.ComboBoxClassHealthcareVisitor2.SelectedValue = oclass.HealthcarePerson2.Value.ToString();
            }
            if (oclass.HealthcarePerson3 != null)
            {
                ctrl.ComboBoxClassHealthcareVisitor3.SelectedValue = oclass.HealthcarePerson3.Value.ToString();
            }
            // Check checkBoxEditedSinceCreation if true
            ctrl.CheckBoxEditedSinceCreation.Checked = (oclass.EditedSinceCreation != null && oclass.EditedSinceCreation.Value);

            // Sets the class-level box from oclass.ClassLevel and locks it for a union class
            // (level -10).
            HandleLockUnionClass();


            ctrl.textBoxClassBranch.Text = oclass.ClassBranch;
            ctrl.TextBoxClassNoStartYear.Text = oclass.ClassIdentifier;
            ctrl.TextBoxClassSchoolCode.Text = oclass.SchoolCode;
            ctrl.TextBoxClassSchoolName.Text = oclass.School;
            ctrl.TextBoxClassTeacher.Text = oclass.Teacher;
            ctrl.checkBoxArchived.Checked = !oclass.IsActive;
            ctrl.labelArchived.Visible = !oclass.IsActive;

            log.Debug("Creating activities area.");
            // Each child function is started in a given panel or tab of this control and receives
            // the class as "entityObject".
            LaunchFunctionEventAgrs largs = new LaunchFunctionEventAgrs("F9500");
            largs.ViewPort = ctrl.panelActivities;
            largs.FuncArgs["entityObject"] = oclass;
            log.Debug("Activities tab inserted.");
            OnFunctionLaunchRequest(this, largs);


            log.Debug("Creating relations area..");
            largs = new LaunchFunctionEventAgrs("F16000");
            largs.ViewPort = ctrl.panelRelations;
            largs.FuncArgs["displayMode"] = "master";
            largs.FuncArgs["entityObject"] = oclass;
            log.Debug("relations uip inserted.");
            OnFunctionLaunchRequest(this, largs);


            // TaskID is used after the launch request to find the relations child and listen for
            // its object pushes.
            GetChildProcess(largs.TaskID).ObjectPush += EditClassUIP_ObjectPush;


            largs = new LaunchFunctionEventAgrs("M100");
            largs.ViewPort = ctrl.tabPageDocuments;
            // This replaces the argument set instead of adding to it, so "entityObject" is the
            // only argument the documents child receives.
            largs.FuncArgs = new FunctionArguments { { "entityObject", oclass } };
            OnFunctionLaunchRequest(this, largs);

            // The watcher handler is attached after the fields are filled, and HasChanges is
            // reset, so the form opens with no pending changes and the save button disabled.
            ctrl.Save += ctrl_Save;
            ctrl.guiWatcher1.ContentChanged += guiWatcher1_ContentChanged;
            ctrl.ButtonClassInformationSave.Enabled = false;

            HasChanges = false;
            ctrl.Enabled = true;

            UpdateChildCount();

            // These handlers are detached again in Dispose.
            DataManagerFactory.entityRelationDataManager.DataObjectCreated += entityRelationDataManager_DataObjectCreated;
            DataManagerFactory.entityRelationDataManager.DataObjectRemoved += entityRelationDataManager_DataObjectRemoved;

            ctrl.TabControlClass.SelectedIndexChanged += TabControlClass_SelectedIndexChanged;
            log.DebugFormat("Performance : {0} took {1} milliseconds to open, id={2}.", FunctionName, (DateTime.Now.Subtract(performance)).TotalMilliseconds, oclass.ClassId);
        }

        private void TabControlClass_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Runs only the first time the continuation tab is selected; after AddContinuation
            // stores the task id, later selections do nothing here.
            if (continuationsGuid == null && ctrl.TabControlClass.SelectedTab == ctrl.TabPageClassContinuation)
            {
                // The tab has been opened for the first time, so load it into the view.
                AddContinuation();
            }
        }

        private void AddContinuation()
        {
            log.Debug("Creating continuation area.");
            LaunchFunctionEventAgrs largs = new LaunchFunctionEventAgrs("F6000");
            largs.ViewPort = ctrl.TabPageClassContinuation;
            largs.FuncArgs["entityObject"] = oclass;
            log.Debug("continuation tab inserted.");
            OnFunctionLaunchRequest(this, largs);

            // Stores the child's task id, which NotifyContinuationAboutChange uses to reach it and
            // which stops the tab handler from launching it again.
            continuationsGuid = largs.TaskID;
        }

        /// <summary>
        /// Informed by the child process (e.g. a continuation) that a refresh is needed.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="objects"></param>
        private void EditClassUIP_ObjectPush(IUIProcess sender, ObjectPushEventArgs objects)
        {
            // A continuation was created/deleted. Depending on which tab is selected, we might refresh now.
            NotifyContinuationAboutChange();
        }

        /// <summary>
        /// Reacts only to removed relations whose master is this class; the class cache is cleared
        /// before the reload so NumberOfChildren is read fresh.
        /// </summary>
        private void entityRelationDataManager_DataObjectRemoved(object sender, DataObjectRemovedEventArgs args)
        {
            if (((EntityRelationObject)(args.RemovedDataObject)).MasterId.Equals(oclass.ClassId))
            {
                DataManagerFactory.classDataManager.ClearCache();
                // The object returned here replaces oclass, so the count below is read from it.
                oclass = (ClassObject)DataManagerFactory.classDataManager.GetObjectByID(Convert.ToString(oclass.ClassId));
                UpdateChildCount();
            }
        }

        /// <summary>
        /// Same as the removal handler, but for newly created relations whose master is this class.
        /// </summary>
        private void entityRelationDataManager_DataObjectCreated(object sender, DataObjectCreatedEventArgs args)
        {
            if (((EntityRelationObject)(args.CreatedDataObject)).MasterId.Equals(oclass.ClassId))
            {
                DataManagerFactory.classDataManager.ClearCache();
                oclass = (ClassObject)DataManagerFactory.classDataManager.GetObjectByID(Convert.ToString(oclass.ClassId));
                UpdateChildCount();
            }
        }

        /// <summary>
        /// Notifies the continuation tab (if loaded) that a refresh of data is needed because something has changed.
        /// </summary>
        private void NotifyContinuationAboutChange()
        {
            // If the continuation tab was never opened there is no child to notify, so nothing
            // happens.
            if (continuationsGuid != null)
            {
                log.Debug("Telling continuation UIP that a refresh is needed");
                var args = new FunctionArguments();
                args["classRequestRefresh"] = true;
                // The child is told about the change through the "classRequestRefresh" argument.
                GetChildProcess(continuationsGuid.Value).NotifyEnvironmentChange(args);
            }
        }

        private void UpdateChildCount()
        {
            ctrl.labelChildCountValue.Text = Convert.ToString(oclass.NumberOfChildren);
        }


        /// <summary>
        /// Save infomation
        /// </summary>
        /// <returns>true if nothing obtrudes save was performed</returns>
        public override bool Save()
        {
            // Returns true after every save.
            base.Save();

            // The level is only written when the box is enabled, so a union class keeps -10.
            // Example: "4" gives 4, while "" or "x" gives -1.
            if (ctrl.TextBoxClassLevel.Enabled)
            {
                int classLevel;
                if (int.TryParse(ctrl.TextBoxClassLevel.Text, out classLevel))
                    oclass.ClassLevel = classLevel;
                else
                    oclass.ClassLevel = -1;
            }
               

            oclass.ClassBranch = ctrl.textBoxClassBranch.Text;
            oclass.ClassIdentifier = ctrl.TextBoxClassNoStartYear.Text;
            oclass.SchoolCode = ctrl.TextBoxClassSchoolCode.Text;
            oclass.School = ctrl.TextBoxClassSchoolName.Text;
            oclass.Teacher = ctrl.TextBoxClassTeacher.Text;

            // Index 0 is the "-" entry, so choosing it clears that healthcare person.
            if (ctrl.ComboBoxClassHealthcareVisitor1.SelectedIndex > 0)
                oclass.HealthcarePerson1 = ((PersonObject)ctrl.ComboBoxClassHealthcareVisitor1.SelectedItem).DentistId;
            else
                oclass.HealthcarePerson1 = null;

            if (ctrl.ComboBoxClassHealthcareVisitor2.SelectedIndex > 0)
                oclass.HealthcarePerson2 = ((PersonObject)ctrl.ComboBoxClassHealthcareVisitor2.SelectedItem).DentistId;
            else
                oclass.HealthcarePerson2 = null;
            if (ctrl.ComboBoxClassHealthcareVisitor3.SelectedIndex > 0)
                oclass.HealthcarePerson3 = ((PersonObject)ctrl.ComboBoxClassHealthcareVisitor3.SelectedItem).DentistId;
            else
                oclass.HealthcarePerson3 = null;
            // Any save marks the class as edited since creation; the archived box sets IsActive to
            // its opposite.
            oclass.EditedSinceCreation = true;
            oclass.IsActive = !ctrl.checkBoxArchived.Checked;

            DataManagerFactory.classDataManager.Update(oclass);
            // After the update, the archived check box and label are redrawn from the saved
            // object, the save button is disabled again and the level box is relocked.
            ctrl.checkBoxArchived.Checked = !oclass.IsActive;
            ctrl.labelArchived.Visible = !oclass.IsActive;

            ctrl.ButtonClassInformationSave.Enabled = false;
            HandleLockUnionClass();
            HasChanges = false;

            TMCStatusMessageHandler.Info("Klasse-stamkortet blev gemt", true);

            return true;
        }
        /// <summary>
        /// This will handle the GUI items which are locked for union classes
        /// </summary>
        private void HandleLockUnionClass()
        {
            // Example: level -10 shows an empty, disabled box; level 3 shows "3" and can be
            // edited.
            ctrl.TextBoxClassLevel.Text = (oclass.ClassLevel == -10) ? "" : oclass.ClassLevel.ToString();
            ctrl.TextBoxClassLevel.Enabled = !(oclass.ClassLevel == -10);
        }
        void ctrl_Save(object sender, EventArgs e)
        {
            Save();
        }

        void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            // Any content change reported by the watcher enables saving and marks the function as
            // having unsaved changes.
            ctrl.ButtonClassInformationSave.Enabled = true;
            HasChanges = true;
        }

        /// <summary>
        /// Removes the handlers added in DataReady, since the data manager would otherwise keep
        /// calling into this instance.
        /// </summary>
        public override void Dispose()
        {
            base.Dispose();
            DataManagerFactory.entityRelationDataManager.DataObjectCreated -= entityRelationDataManager_DataObjectCreated;
            DataManagerFactory.entityRelationDataManager.DataObjectRemoved -= entityRelationDataManager_DataObjectRemoved;
        }
    }
}
