/*
 * Shows and edits an existing institution. startFunction requires an "institutionObject" argument,
 * builds a disabled ctrlEditInstitution and calls PrepareData on the calling thread. DataReady
 * runs on the control's thread: it fills the fields and person combos, asks the host to launch
 * four sub-functions into the control's panels and tabs, then wires Save and change tracking and
 * enables the control. Edits enable the save button and set HasChanges. Save copies the fields
 * back into the same InstitutionObject, marks it edited and updates it through the institution
 * data manager.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using System.Reflection;

using log4net;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Institution.DL;
using PrireRel.Data;

namespace PrireRel.ObdeRa.Institution.UI.EditInstitution
{
    public class InstitutionUIP : BaseUIP
    {
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Start time set in startFunction; DataReady logs the elapsed milliseconds at debug level.
        /// </summary>
        DateTime performance;
        /// <summary>
        /// The object passed in by the caller; DataReady reads it and Save writes to it in place.
        /// </summary>
        InstitutionObject institution;
        ArrayList healthcarePersons;

        private ctrlEditInstitution ctrl;

        public InstitutionUIP()
        {
            this.FunctionID = "F15000";
            this.FunctionName = "Institutionsinformation";
        }

        public void PrepareData()
        {
            ISynchronizeInvoke _Invoker = ctrl;
            DataList healthcarePersonsData = DataManagerFactory.personDataManager.GetDataList();
            healthcarePersons = healthcarePersonsData.ToArrayList();

            // startFunction calls this directly; the Invoke branch only matters when it runs off
            // the control's thread.
            if (_Invoker.InvokeRequired)
            {
                _Invoker.Invoke(new DataReadyFunc(DataReady), null);
            }
            else
            {
                DataReady();
            }
        }

        public void DataReady()
        {
            // Only active persons are listed; the institution's current person ids are handed to
            // PopulateEnsurePresence along with that list.
            DataList healthcarePersonsData = DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true));

            DataManagerFactory.personDataManager.PopulateEnsurePresence(ctrl.ComboBoxInstitutionHealthcareVisitor1, healthcarePersonsData, institution.HealthcarePerson1, "Name", "-");
            DataManagerFactory.personDataManager.PopulateEnsurePresence(ctrl.ComboBoxInstitutionHealthcareVisitor2, healthcarePersonsData, institution.HealthcarePerson2, "Name", "-");
            DataManagerFactory.personDataManager.PopulateEnsurePresence(ctrl.ComboBoxInstitutionHealthcareVisitor3, healthcarePersonsData, institution.HealthcarePerson3, "Name", "-");
            // Selection is by SelectedValue in the id's string form, e.g. id 42 selects the item
            // whose value is "42"; a null id skips selection.
            if (institution.HealthcarePerson1 != null)
                ctrl.ComboBoxInstitutionHealthcareVisitor1.SelectedValue = institution.HealthcarePerson1.Value.ToString();
            if (institution.HealthcarePerson2 != null)
                ctrl.ComboBoxInstitutionHealthcareVisitor2.SelectedValue = institution.HealthcarePerson2.Value.ToString();
            if (institution.HealthcarePerson3 != null)
                ctrl.ComboBoxInstitutionHealthcareVisitor3.SelectedValue = institution.HealthcarePerson3.Value.ToString();

            DataManagerFactory.keywordManager.Populate("institutionType", ctrl.ComboBoxInstitutionType, null);

            // editerbar ind til første brugs gemning
            this.ctrl.CheckBoxEditedSinceCreation.Checked = (this.institution.EditedSinceCreation != null && institution.EditedSinceCreation.Value);

            ctrl.TextBoxInstitutionCode.Text = institution.InstitutionCode;
            ctrl.TextBoxInstitutionConcact.Text = institution.Contact;
            ctrl.TextBoxInstitutionName.Text = institution.Name;
            // InstitutionType is an int, turned into its string form to match the keyword combo's
            // values; Save parses it back.
            ctrl.ComboBoxInstitutionType.SelectedValue = institution.InstitutionType.ToString();

            log.Debug("Creating activities area.");
            // Each launch request names a function id, a viewport inside ctrl and the institution
            // under "entityObject"; the host does the launching.
            LaunchFunctionEventAgrs f = new LaunchFunctionEventAgrs("F9500");
            f.ViewPort = ctrl.panelActivities;
            f.FuncArgs["entityObject"] = institution;
            log.Debug("Activities tab inserted.");
            this.OnFunctionLaunchRequest(this, f);

            log.Debug("Creating relations area..");
            f = new LaunchFunctionEventAgrs("F16000");
            f.ViewPort = ctrl.panelRelations;
            // Only the relations function also gets displayMode "master".
            f.FuncArgs["displayMode"] = "master";
            f.FuncArgs["entityObject"] = institution;
            log.Debug("relations uip inserted.");
            this.OnFunctionLaunchRequest(this, f);

            log.Debug("Creating continuation area.");
            f = new LaunchFunctionEventAgrs("F6000");
            f.ViewPort = ctrl.TabPageInstitutionContinuation;
            f.FuncArgs["entityObject"] = institution;
            log.Debug("continuation tab inserted.");
            this.OnFunctionLaunchRequest(this, f);

            // Document
            f = new LaunchFunctionEventAgrs("M100");
            f.ViewPort = ctrl.tabPageDocuments;
            // Replaces FuncArgs with a new collection, so this request carries only entityObject.
            f.FuncArgs = new FunctionArguments { { "entityObject", this.institution } };
            this.OnFunctionLaunchRequest(this, f);

            // Change tracking is hooked only after every field is filled, so filling them cannot
            // reach guiWatcher1_ContentChanged. The save button and HasChanges are then reset to
            // the unchanged state.
            ctrl.Save += new System.EventHandler(ctrl_Save);
            ctrl.Enabled = true;
            ctrl.guiWatcher1.ContentChanged += new System.EventHandler(guiWatcher1_ContentChanged);
            ctrl.ButtonInstitutionInformationSave.Enabled = false;
            HasChanges = false;
            log.DebugFormat("Performance : {0} took {1} milliseconds to open, id={2}.", this.FunctionName, DateTime.Now.Subtract(performance).TotalMilliseconds, institution.InstitutionId);
        }

        public override void startFunction(FunctionArguments args)
        {
            performance = DateTime.Now;
            // Both a null argument list and a missing institutionObject throw ArgumentException
            // before any control is built.
            if (args == null)
            {
                throw new ArgumentException("Arguments cannot be null for EditInstitution");
            }
            else
            {
                if (!args.Contains("institutionObject"))
                    throw new ArgumentException("Argument 'institutionObject' is missing for EditInstitution");
                else
                    institution = (InstitutionObject)args["institutionObject"];

                ctrl = new ctrlEditInstitution();
                ctrl.Enabled = false;
                this.MainControl = ctrl;
                PrepareData();
            }
        }

        public override void startFunction()
        {
            // The function cannot start without an institution, so the parameterless overload
            // always throws.
            throw new ArgumentException("EditInstitution cannot be called without arguments");
        }

        /// <summary>
        /// Runs base.Save first, then copies every field back into institution. It returns true
        /// once Update returns, and an exception from parsing or Update propagates to the caller.
        /// </summary>
        public override bool Save()
        {
            // this method is called whenever 'master' information is to be save.

            // Firsts save changes in this entity's GU
            base.Save();

            // set requested changes in UIP entity
            institution.Name = ctrl.TextBoxInstitutionName.Text;
            institution.InstitutionCode = ctrl.TextBoxInstitutionCode.Text;
            // The type combo's SelectedValue must be a numeric string, e.g. "3" gives type 3.
            institution.InstitutionType = int.Parse((string)ctrl.ComboBoxInstitutionType.SelectedValue);
            institution.Contact = ctrl.TextBoxInstitutionConcact.Text;
            // Index 0 counts as no person and clears the slot to null; any other index stores the
            // selected person's DentistId.
            if (ctrl.ComboBoxInstitutionHealthcareVisitor1.SelectedIndex > 0)
                institution.HealthcarePerson1 = ((Person.DL.PersonObject)ctrl.ComboBoxInstitutionHealthcareVisitor1.SelectedItem).DentistId;
            else
                institution.HealthcarePerson1 = null;

            if (ctrl.ComboBoxInstitutionHealthcareVisitor2.SelectedIndex > 0)
                institution.HealthcarePerson2 = ((Person.DL.PersonObject)ctrl.ComboBoxInstitutionHealthcareVisitor2.SelectedItem).DentistId;
            else
                institution.HealthcarePerson2 = null;

            if (ctrl.ComboBoxInstitutionHealthcareVisitor3.SelectedIndex > 0)
                institution.HealthcarePerson3 = ((Person.DL.PersonObject)ctrl.ComboBoxInstitutionHealthcareVisitor3.SelectedItem).DentistId;
            else
                institution.HealthcarePerson3 = null;

            // Set before Update, so the stored record says it was edited since creation.
            institution.EditedSinceCreation = true;

            // save the data
            DataManagerFactory.institutionDataManager.Update(institution);

            // update status in the UIP
            ctrl.ButtonInstitutionInformationSave.Enabled = false;
            // Clearing the flags after Update returns puts the UIP back to the unchanged state
            // until the next edit.
            HasChanges = false;
            return true;
        }

        #region user interaces events

        private void ctrl_Save(object sender, EventArgs e)
        {
            Save();
        }

        #endregion

        #region gui watcher events

        /// <summary>
        /// Any content change enables the save button and marks unsaved changes.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            ctrl.ButtonInstitutionInformationSave.Enabled = true;
            HasChanges = true;
        }

        #endregion

        /// <summary>
        /// Lets PrepareData hand DataReady to Invoke.
        /// </summary>
        private delegate void DataReadyFunc();

    }
}
