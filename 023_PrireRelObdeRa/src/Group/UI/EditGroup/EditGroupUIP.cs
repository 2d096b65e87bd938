/*
 * Shows and edits one group. startFunction checks its arguments, takes the GroupObject, creates a
 * disabled control and starts PrepareData on a new thread. DataReady fills the combos and fields
 * from the group, launches child functions into the control's panels and tabs, wires the save and
 * change events, and enables the control. An edit sets HasChanges and enables the save button.
 * Save copies the form back into the same group, marks it edited and updates it through the group
 * data manager. The time from startFunction to afterDataReady is logged.
 */
using System;
using System.Windows.Forms;
using System.Threading;

using log4net;

using PrireRel.Data;
using PrireRel.Data.Filters;

using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Data;

using PrireRel.ObdeRa.Group.DL;
using PrireRel.ObdeRa.Person.DL; 

namespace PrireRel.ObdeRa.Group.UI.EditGroup
{
    public class EditGroupUIP : BaseUIPThreaded
    {
        private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        

        GroupObject group;
        /// <summary>
        /// Set in startFunction and read by EditGroupUIP_afterDataReady to log how long opening
        /// took.
        /// </summary>
        DateTime performance;

        private ctrlEditGroup ctrl;

       
        public EditGroupUIP()
        {
            FunctionID = "F8000";
            FunctionName = "Gruppeinformation";
        }

        public override void Dispose()
        {
            // Detaches the handler that startFunction attached, which stops the timing log for
            // this instance.
            afterDataReady -= new EventHandler(EditGroupUIP_afterDataReady);
            base.Dispose();
        }

        /// <summary>
        /// Runs on the thread that startFunction starts; its body is empty.
        /// </summary>
        protected override void PrepareData()
        {
        }

        protected override void DataReady()
        {

            // One active-person list is shared by all three combos, and PopulateEnsurePresence
            // receives each slot's stored person id along with it.
            DataList personList = DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true));
            DataManagerFactory.personDataManager.PopulateEnsurePresence(this.ctrl.ComboBoxGroupsHealthcareVisitor1, personList, group.HealthcarePerson1, "Name", "-");
            DataManagerFactory.personDataManager.PopulateEnsurePresence(this.ctrl.ComboBoxGroupsHealthcareVisitor2, personList, group.HealthcarePerson2, "Name", "-");
            DataManagerFactory.personDataManager.PopulateEnsurePresence(this.ctrl.ComboBoxGroupsHealthcareVisitor3, personList, group.HealthcarePerson3, "Name", "-");

            if (group.HealthcarePerson1.HasValue)
            {
                // SelectedValue is matched as text, so the int id goes through ToString; a null
                // slot leaves the combo as populated.
                ctrl.ComboBoxGroupsHealthcareVisitor1.SelectedValue = group.HealthcarePerson1.Value.ToString();
            }
            if (group.HealthcarePerson2.HasValue)
            {
                ctrl.ComboBoxGroupsHealthcareVisitor2.SelectedValue = group.HealthcarePerson2.Value.ToString();
            }
            if (group.HealthcarePerson3.HasValue)
            {
                ctrl.ComboBoxGroupsHealthcareVisitor3.SelectedValue = group.HealthcarePerson3.Value.ToString();
            }

            ctrl.CheckBoxEditedSinceCreation.Checked = group.EditedSinceCreation.HasValue && group.EditedSinceCreation.Value;
            DataManagerFactory.keywordManager.Populate("groupType", this.ctrl.ComboBoxGroupsInformationType);
            DataManagerFactory.keywordManager.Populate("groupStatus", this.ctrl.ComboBoxGroupsDataStatus);

            this.ctrl.TextBoxGroupsData.Text = group.Identifier;
            this.ctrl.TextBoxGroupsDataName.Text = group.Name;
            // Type and status are selected by their int values as text. The keyword lists must be
            // populated first, above, for these values to match an entry.
            this.ctrl.ComboBoxGroupsInformationType.SelectedValue = group.GroupType.ToString();
            this.ctrl.ComboBoxGroupsDataStatus.SelectedValue = group.Status.ToString();
            this.ctrl.DateTimePickerGroupsDataStatus.Value = group.StatusDate;


            // INFO FUNCTION ARE LOADED AFTERWARDS
            log.Debug("Creating activities area.");
            // Each child function gets its own LaunchFunctionEventAgrs with a view port and the
            // group under "entityObject"; the relations function also gets displayMode "master".
            LaunchFunctionEventAgrs lfe = new LaunchFunctionEventAgrs("F9500");
            lfe.ViewPort = ctrl.panelActivities;
            lfe.FuncArgs["entityObject"] = group;
            log.Debug("Activities tab inserted.");
            OnFunctionLaunchRequest(this, lfe);

            log.Debug("Creating relations area..");
            lfe = new LaunchFunctionEventAgrs("F16000");
            lfe.ViewPort = ctrl.panelRelations;
            lfe.FuncArgs["displayMode"] = "master";
            lfe.FuncArgs["entityObject"] = group;
            log.Debug("relations uip inserted.");
            OnFunctionLaunchRequest(this, lfe);
            
            log.Debug("Creating continuation area.");
            lfe = new LaunchFunctionEventAgrs("F6000");
            lfe.ViewPort = ctrl.TabPageGroupsContinuation;
            lfe.FuncArgs["entityObject"] = group;
            log.Debug("continuation tab inserted.");
            OnFunctionLaunchRequest(this, lfe);

            lfe = new LaunchFunctionEventAgrs("M100");
            lfe.ViewPort = ctrl.tabPageDocuments;
            // Here FuncArgs is replaced by a new collection that holds only entityObject, rather
            // than being filled in place.
            lfe.FuncArgs = new FunctionArguments() { { "entityObject",group } };
            OnFunctionLaunchRequest(this, lfe);

            // The events are hooked only after the fields are filled, and HasChanges is reset
            // last, so loading ends with no pending changes and the save button disabled.
            ctrl.Save += new EventHandler(ctrl_Save);
            ctrl.guiWatcher1.ContentChanged += new EventHandler(guiWatcher1_ContentChanged);

            ctrl.ButtonGroupsInformationSave.Enabled = false;
            ctrl.Enabled = true;
            HasChanges = false;
        }

        public override void startFunction(FunctionArguments args)
        {
            performance = DateTime.Now;
            if (args == null)
            {
                // A null argument set or a missing "groupObject" entry throws before any control
                // is created.
                throw new ArgumentException("Arguments cannot be null for EditGroup");
            }

            if (!args.Contains("groupObject"))
                throw new ArgumentException("Argument 'groupObject' is missing for EditGroup");

            // The cast throws if the entry is not a GroupObject.
            group = (GroupObject)args["groupObject"];
            ctrl = new ctrlEditGroup();
            ctrl.Enabled = false;
            this.MainControl = ctrl;

            afterDataReady += new EventHandler(EditGroupUIP_afterDataReady);

            ctrl.guiWatcher1.ContentChanged += new EventHandler(guiWatcher1_ContentChanged);
            Thread thread = new Thread(new ThreadStart(PrepareData));
            thread.Start();
        }

		private void EditGroupUIP_afterDataReady(object sender, EventArgs e)
		{
			// Logs the milliseconds from startFunction's timestamp to the afterDataReady event,
			// together with the group id.
			log.DebugFormat("Performance : {0} took {1} milliseconds to open, id={2}.",
				this.FunctionName, DateTime.Now.Subtract(performance).TotalMilliseconds, this.group.GroupId);
		}

        public override void startFunction()
        {
            throw new ArgumentException("EditGroup cannot be called without arguments");
        }

        public override bool Save()
        {
            base.Save();

            this.group.Identifier = ctrl.TextBoxGroupsData.Text;
            this.group.Name = ctrl.TextBoxGroupsDataName.Text;
            this.group.StatusDate = ctrl.DateTimePickerGroupsDataStatus.Value;
            // int.Parse throws if no status or type is selected (null value) or the value is not
            // numeric text. Unlike the create form, there is no prompt first.
            group.Status = int.Parse((string)ctrl.ComboBoxGroupsDataStatus.SelectedValue);
            group.GroupType = int.Parse((string)ctrl.ComboBoxGroupsInformationType.SelectedValue);


            // we should not do simple null-checks, since the combobox might not be null, but -, which does not make sense with an int.
            if (ctrl.ComboBoxGroupsHealthcareVisitor1.SelectedIndex > 0)
            {
                group.HealthcarePerson1 = ((PersonObject)ctrl.ComboBoxGroupsHealthcareVisitor1.SelectedItem).DentistId;
            }
            else
            {
                group.HealthcarePerson1 = null;
            }

            // Slots 2 and 3 follow the same rule: an index above 0 stores that person's DentistId,
            // otherwise null.
            if (ctrl.ComboBoxGroupsHealthcareVisitor2.SelectedIndex > 0)
            {
                group.HealthcarePerson2 = ((PersonObject)ctrl.ComboBoxGroupsHealthcareVisitor2.SelectedItem).DentistId;
            }
            else
            {
                group.HealthcarePerson2 = null;
            }

            if (ctrl.ComboBoxGroupsHealthcareVisitor3.SelectedIndex > 0)
            {
                group.HealthcarePerson3 = ((PersonObject)ctrl.ComboBoxGroupsHealthcareVisitor3.SelectedItem).DentistId;
            }
            else
            {
                group.HealthcarePerson3 = null;
            }

            // Every save sets EditedSinceCreation to true, whatever was changed.
            group.EditedSinceCreation = true;

            // The group updated here is the same object passed in through "groupObject", so the
            // caller's instance already holds these values.
            DataManagerFactory.groupDataManager.Update(this.group);

            // Reverses what guiWatcher1_ContentChanged set; Save always returns true.
            HasChanges = false;
            ctrl.ButtonGroupsInformationSave.Enabled = false;

            return true;
        }
       
        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            HasChanges = true;
            ctrl.ButtonGroupsInformationSave.Enabled = true;
        }

        private void ctrl_Save(object sender, EventArgs e)
        {
            Save();
        }

    }
}
