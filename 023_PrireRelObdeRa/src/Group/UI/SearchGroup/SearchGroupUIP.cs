/*
 * Runs the group search screen. startFunction builds the control and picks Show or Associate mode;
 * DataReady fills the combo boxes, wires the event handlers and enables the control; the handlers
 * then search for, open, create, delete or return groups. A search builds a filter list from the
 * input fields and fills the result list, and the selection in that list decides which buttons and
 * menu items are enabled. Mail merge, digital post and healthcare person assignment each gather
 * the children and parents related to the selected groups through entity relations. Other
 * functions are launched by ID, and their results come back through callback delegates.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.ObdeRa.Group.DL;
using PrireRel.ObdeRa.Relation.DL;
using log4net;
using PrireRel.Data;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Parent.DL;
using static PrireRel.ObdeRa.Framework.Delegates;
using DataObject = PrireRel.Data.DataObject;

namespace PrireRel.ObdeRa.Group.UI.SearchGroup
{
    public class SearchGroupUIP : BaseUIPThreaded
    {
        /// <summary>
        /// Created in startFunction; DataReady and every handler dereference it, so startFunction
        /// must run before any of them.
        /// </summary>
        private ctrlSearchGroup ctrl;
        private enum enumUsageMode { Show, Associate };
        /// <summary>
        /// Stays at its default, Show, unless startFunction finds a caller waiting for a result, in
        /// which case it becomes Associate.
        /// </summary>
        private enumUsageMode usageMode;

        public SearchGroupUIP()
            : base()
        {
            base.FunctionID = "F8400";
            base.FunctionName = "Gruppesøgning";
        }


        protected override void PrepareData()
        {
        }

        /// <summary>
        /// Fills the health visitor combo with active persons and the type combo with group types,
        /// using "-" and "Alle" as the no-choice entries that ctrl_Search and CreateGroup treat as
        /// no filter. It then subscribes the handlers and finally enables the control that
        /// startFunction left disabled.
        /// </summary>
        protected override void DataReady()
        {
            DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)).Populate(ctrl.ComboBoxSearchGroupeHealthVisitor, "Name", "-");
            DataManagerFactory.keywordManager.Populate("groupType", ctrl.ComboBoxSearchGroupType, "Alle");

            // Only one handler is attached to AssociateOrShow, chosen by mode, so the same button
            // either returns the selection or opens the groups.
            if (usageMode == enumUsageMode.Associate)
                ctrl.AssociateOrShow += new System.EventHandler(this.ctrl_Associate);

            if (usageMode == enumUsageMode.Show)
                ctrl.AssociateOrShow += new System.EventHandler(this.ctrl_Show);

            ctrl.Create += new System.EventHandler(this.ctrl_Create);
            ctrl.Delete += new System.EventHandler(this.ctrl_Delete);
            ctrl.Search += new System.EventHandler(this.ctrl_Search);
            ctrl.Cancel += new System.EventHandler(this.ctrl_Cancel);
            ctrl.listViewSearchGroupResult.SelectedIndexChanged += new System.EventHandler(this.cleverListViewSearchGroupeResult_SelectedIndexChanged);
            ctrl.menuItemCreate.Click += new System.EventHandler(this.menuItemCreate_Click);
            ctrl.menuItemDelete.Click += new System.EventHandler(this.menuItemDelete_Click);
            ctrl.menuItemShowOrAssociate.Click += new System.EventHandler(this.menuItemShowOrAssociate_Click);
            ctrl.MailMerge += new System.EventHandler(this.ctrl_MailMerge);
            ctrl.menuItemAssignHealthcarePerson.Click += new EventHandler(MenuItemAssignHealthcarePerson_Click);
            
            ctrl.contextMenu1.Popup += new System.EventHandler(contextMenu1_Popup);
            // Sets the starting enabled state while nothing is selected, so the
            // selection-dependent actions start disabled.
            RecalcButtonLogic();
            ctrl.textBoxSearchGroupId.Focus();

            // With no caller to return to, Cancel is hidden and the associate/open button is moved
            // to the right edge of the panel, 10 pixels in.
            if (!this.IsCallbackRequired)
            {
                ctrl.buttonSearchGroupCancel.Visible = false;
                ctrl.ButtonSearchGroupeAssociate.Left = ctrl.panel1.Width - ctrl.ButtonSearchGroupeAssociate.Width - 10;
            }

            ctrl.Enabled = true;
        }

        /// <summary>
        /// Gathers the children and parents linked to each selected group and passes them to
        /// function "F750". With no selection both lists are empty and the function is still
        /// launched.
        /// </summary>
        private void ctrl_MailMerge(object sender, EventArgs e)
        {
            #region MailMerge on children
            List<ChildObject> children = new List<ChildObject>();
            List<ParentObject> parents = new List<ParentObject>();

            foreach (GroupObject group in ctrl.listViewSearchGroupResult.SelectedObjectsOfType<GroupObject>())
            {
                // Relations are looked up with the group's id as masterId. Each slave id is then
                // loaded from the child or parent manager, and ids that load as null are dropped.
                // A person linked to two selected groups is added twice.
                foreach (EntityRelationObject relation in DataManagerFactory.entityRelationDataManager.GetDataList(new SingleFieldFilter("masterId", group.GroupId.ToString())).OfType<EntityRelationObject>())
                {
                    if (relation.SlaveType == EntityType.Child)
                    {
                        ChildObject child = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(relation.SlaveId.ToString());
                        if (child != null)
                            children.Add(child);
                    }

                    if (relation.SlaveType == EntityType.Parent)
                    {
                        ParentObject parent = (ParentObject)DataManagerFactory.parentDataManager.GetObjectByID(relation.SlaveId.ToString());
                        if (parent != null)
                            parents.Add(parent);
                    }
                }
              
            }

            LaunchFunctionEventAgrs f750 = new LaunchFunctionEventAgrs("F750");
            f750.FuncArgs.Add("children", children);
            f750.FuncArgs.Add("parents", parents);
            base.OnFunctionLaunchRequest(this, f750);

            #endregion
        }

        /// <summary>
        /// Recalculates the enabled state when the context menu opens, so its items match the
        /// current selection.
        /// </summary>
        private void contextMenu1_Popup(object sender, EventArgs e)
        {
            RecalcButtonLogic();
        }

        private void menuItemShowOrAssociate_Click(object sender, EventArgs e)
        {
            ShowGroups();
        }

        private void menuItemDelete_Click(object sender, EventArgs e)
        {
            DeleteGroups();
        }

        /// <summary>
        /// Only the selection handler is detached here, and ctrl is dereferenced, so it must
        /// already exist when disposing.
        /// </summary>
        public override void Dispose(bool disposing)
        {
            if (disposing)
            {
                ctrl.listViewSearchGroupResult.SelectedIndexChanged -= new System.EventHandler(this.cleverListViewSearchGroupeResult_SelectedIndexChanged);
            }

            base.Dispose(disposing);
        }

        private void menuItemCreate_Click(object sender, EventArgs e)
        {
            this.CreateGroup();
        }

        #region Code dealing with event handling and userinput

        /// <summary>
        /// Associate needs exactly one selected group because ctrl_Associate returns a single
        /// SelectedDataObject, while Show opens every selected group, so any nonzero count is
        /// enough. For example, with three rows selected the button is enabled in Show mode but
        /// disabled in Associate mode.
        /// </summary>
        private void RecalcButtonLogic()
        {
            if (usageMode == enumUsageMode.Associate)
            {
                if (ctrl.listViewSearchGroupResult.SelectedItems.Count != 1)
                {
                    ctrl.ButtonSearchGroupeAssociate.Enabled = false;
                    ctrl.menuItemShowOrAssociate.Enabled = false;
                }
                else
                {
                    ctrl.ButtonSearchGroupeAssociate.Enabled = true;
                    ctrl.menuItemShowOrAssociate.Enabled = true;
                }
            }
            else
            {
                if (ctrl.listViewSearchGroupResult.SelectedItems.Count == 0)
                {
                    ctrl.ButtonSearchGroupeAssociate.Enabled = false;
                    ctrl.menuItemShowOrAssociate.Enabled = false;
                }
                else
                {
                    ctrl.ButtonSearchGroupeAssociate.Enabled = true;
                    ctrl.menuItemShowOrAssociate.Enabled = true;
                }
            }

            // All other selection-based actions follow one rule: enabled when at least one row is
            // selected.
            ctrl.menuItemCreateActivities.Enabled = ctrl.listViewSearchGroupResult.SelectedItems.Count > 0;
            ctrl.menuItemDelete.Enabled = ctrl.listViewSearchGroupResult.SelectedItems.Count > 0;
            ctrl.menuItemMailMerge.Enabled = ctrl.listViewSearchGroupResult.SelectedItems.Count > 0;
            ctrl.buttonSearchGroupDelete.Enabled = ctrl.listViewSearchGroupResult.SelectedItems.Count > 0;
            ctrl.menuItemSendDigital.Enabled = ctrl.listViewSearchGroupResult.SelectedItems.Count > 0;
            ctrl.menuItemAssignHealthcarePerson.Enabled = ctrl.listViewSearchGroupResult.SelectedItems.Count > 0;
        }

        private void cleverListViewSearchGroupeResult_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            RecalcButtonLogic();
        }

        /// <summary>
        /// The search group function does not support any arguments, so this method throws an ArgumentException if should happen to be called.
        /// </summary>
        /// <param name="args"></param>
        public override void startFunction(FunctionArguments args)
        {
            throw new ArgumentException("Search group does not support arguments.");
        }

        public override void startFunction()
        {
            // The control starts disabled and is enabled at the end of DataReady, so the user
            // cannot act before the lists and handlers are in place.
            ctrl = new ctrlSearchGroup();
            ctrl.Enabled = false;

            // A caller waiting for a result switches the mode to Associate; otherwise usageMode
            // keeps its default, Show.
            if (this.IsCallbackRequired)
                usageMode = enumUsageMode.Associate;

            if (usageMode == enumUsageMode.Associate)
            {
                ctrl.ButtonSearchGroupeAssociate.Text = "&Tilknyt";
                ctrl.menuItemShowOrAssociate.Text = "&Tilknyt";
            }
            else if (usageMode == enumUsageMode.Show)
            {
                ctrl.ButtonSearchGroupeAssociate.Text = "&Åbn";
                ctrl.menuItemShowOrAssociate.Text = "&Åbn";
            }

            MainControl = ctrl;

            ctrl.SendDigitalPost += new EventHandler(LaunchDigitalPost);

            // Rows that ctrl_Search fills later are laid out by this format, matched on column
            // header text.
            ctrl.listViewSearchGroupResult.ListViewFormat = new GroupSearchViewFormat();
        }

        /// <summary>
        /// Gathers the same lists as ctrl_MailMerge but returns early when nothing is selected, and
        /// passes the lists to function "M1120" instead.
        /// </summary>
        private void LaunchDigitalPost(object sender, EventArgs e)
        {
            if (ctrl.listViewSearchGroupResult.SelectedItems.Count == 0)
                return;

            #region MailMerge on children
            List<ChildObject> children = new List<ChildObject>();
            List<ParentObject> parents = new List<ParentObject>();

            foreach (GroupObject group in ctrl.listViewSearchGroupResult.SelectedObjectsOfType<GroupObject>())
            {
                foreach (EntityRelationObject relation in DataManagerFactory.entityRelationDataManager.GetDataList(new SingleFieldFilter("masterId", group.GroupId.ToString())).OfType<EntityRelationObject>())
                {
                    if (relation.SlaveType == EntityType.Child)
                    {
                        ChildObject child = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(relation.SlaveId.ToString());
                        if (child != null)
                            children.Add(child);
                    }

                    if (relation.SlaveType == EntityType.Parent)
                    {
                        ParentObject parent = (ParentObject)DataManagerFactory.parentDataManager.GetObjectByID(relation.SlaveId.ToString());
                        if (parent != null)
                            parents.Add(parent);
                    }
                }
            }

            LaunchFunctionEventAgrs m1120 = new LaunchFunctionEventAgrs("M1120");
            m1120.FuncArgs.Add("children", children);
            m1120.FuncArgs.Add("parents", parents);
            base.OnFunctionLaunchRequest(this, m1120);

            #endregion
        }

        /// <summary>
        /// Returns the selected group under "groupObject" as a successful completion;
        /// RecalcButtonLogic enables the button in this mode only when exactly one row is selected.
        /// </summary>
        private void ctrl_Associate(object sender, System.EventArgs e)
        {
            FunctionCompleteEventArgs fcea = new FunctionCompleteEventArgs();
            fcea.CompletionStatus = enumFunctionCompletionStatus.Successful;
            fcea.ReturnValues["groupObject"] = ctrl.listViewSearchGroupResult.SelectedDataObject;
            base.OnFunctionCompletion(this, fcea);
        }

        /// <summary>
        /// Launches "F8000" once per selected group, each in a new view port titled with the
        /// group's name, so two selected groups open two views.
        /// </summary>
        private void ShowGroups()
        {
            if (ctrl.listViewSearchGroupResult.SelectedItems.Count == 0)
                return;

            foreach (GroupObject group in ctrl.listViewSearchGroupResult.SelectedObjects)
            {
                LaunchFunctionEventAgrs fcea = new LaunchFunctionEventAgrs("F8000");
                fcea.FuncArgs.Add("groupObject", group);
                fcea.ViewPort = ViewPortProvider.getNewViewPort(group.Name, true);
                base.OnFunctionLaunchRequest(this, fcea);
            }
        }

        private void ctrl_Show(object sender, System.EventArgs e)
        {
            ShowGroups();
        }

        /// <summary>
        /// Nothing is removed unless the user confirms and none of the selected groups has entity
        /// relations, activities or journal entries.
        /// </summary>
        private void DeleteGroups()
        {
            if (MessageBox.Show("Er du sikker på du vil slette de markerede grupper?", "Sletning af gruppe(r)", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
            {
                log.Debug("Delete group function is checking for connected children in " + ctrl.listViewSearchGroupResult.SelectedObjects.Count + " group(s)...");

                bool connectedChildren = false;
                bool connectedActivities = false;
                bool connectedJournalEntries = false;


                // The loop stops at the first group with any connection, so at most one flag is
                // set and later groups are not checked; the message shown names the kind of
                // connection found.
                foreach (GroupObject group in ctrl.listViewSearchGroupResult.SelectedObjects)
                {
                    log.Debug("checking group " + group.Name + ", " + group.GroupId);
                    //Check for connected objects...
                    DataList connectedObjects = DataManagerFactory.entityRelationDataManager.GetDataList(new SingleFieldFilter("masterId", group.GroupId));
                    log.Debug("Connected child(ren) : " + connectedObjects.Count);
                    if (connectedObjects.Count > 0)
                    {
                        connectedChildren = true;
                        break;
                    }


                    //Check for activities
                    DataList connectedActivityObjects = DataManagerFactory.activityDataManager.GetDataList(new SingleFieldFilter("patientId", group.GroupId));
                    log.Debug("Connected activity/activities : " + connectedActivityObjects.Count);
                    if (connectedActivityObjects.Count > 0)
                    {
                        connectedActivities = true;
                        break;
                    }

                    DataObject[] journalEntries = DataManagerFactory.journalEntryManager.GetData(group.GroupId.ToString());
                    log.Debug("Connected journal entries : " + journalEntries.Length);
                    if (journalEntries.Length > 0)
                    {
                        connectedJournalEntries = true;
                        break;
                    }
                }

                log.Debug("connectedChildren : " + connectedChildren);
                log.Debug("connectedActivities : " + connectedActivities);
                log.Debug("connectedJournalEntries : " + connectedJournalEntries);

                // Removal starts only after every selected group has passed all three checks, so
                // one blocked group keeps the whole selection in place.
                if (!connectedChildren && !connectedActivities && !connectedJournalEntries)
                {
                    log.Debug("all ok, deleting...");
                    foreach (GroupObject group in ctrl.listViewSearchGroupResult.SelectedObjects)
                    {
                        DataManagerFactory.groupDataManager.Remove(group);
                    }
                }
                else
                {
                    log.Debug("delete aborted...");
                    if (connectedChildren)
                        MessageBox.Show("Der er børn tilknyttet en eller flere af grupperne og det er derfor ikke muligt at slette.");
                    else if (connectedActivities)
                        MessageBox.Show("Der er aktiviteter tilknyttet en eller flere af grupperne og det er derfor ikke muligt at slette.");
                    else if (connectedJournalEntries)
                        MessageBox.Show("Der er journal elementer tilknyttet en eller flere af grupperne og det er derfor ikke muligt at slette.");
                }

            }
            return;
        }

        /// <summary>
        /// Opens group creation ("F8100") prefilled from the search fields. The name and id text
        /// are always passed, while person and type are passed only when an entry above index 0 is
        /// selected. The result comes back through createGroupReturnDelegate.
        /// </summary>
        private void CreateGroup()
        {
            LaunchFunctionEventAgrs fcea = new LaunchFunctionEventAgrs("F8100", new UIPCallBackDelegate(createGroupReturnDelegate));
            fcea.ViewPort = null;
            fcea.FuncArgs.Add("name", ctrl.textBoxSearchGroupName.Text);
            fcea.FuncArgs.Add("id", ctrl.textBoxSearchGroupId.Text);
            if (ctrl.ComboBoxSearchGroupeHealthVisitor.SelectedIndex > 0)
                fcea.FuncArgs.Add("person", ctrl.ComboBoxSearchGroupeHealthVisitor.SelectedItem);

            if (ctrl.ComboBoxSearchGroupType.SelectedIndex > 0)
                fcea.FuncArgs.Add("type", ctrl.ComboBoxSearchGroupType.SelectedValue);

            base.OnFunctionLaunchRequest(this, fcea);
        }

        private void ctrl_Create(object sender, System.EventArgs e)
        {
            this.CreateGroup();
        }

        private void ctrl_Delete(object sender, System.EventArgs e)
        {
            DeleteGroups();
        }

        /// <summary>
        /// Each non-empty input adds one filter, so an empty form passes an empty filter list. Id
        /// and name use starts-with filters.
        /// </summary>
        private void ctrl_Search(object sender, System.EventArgs e)
        {
            DataFilterList filters = new DataFilterList();

            if (ctrl.textBoxSearchGroupId.Text != "")
                filters.Add(new SingleFieldStartsWithFilter("identifier", ctrl.textBoxSearchGroupId.Text));

            if (ctrl.textBoxSearchGroupName.Text != "")
                filters.Add(new SingleFieldStartsWithFilter("name", ctrl.textBoxSearchGroupName.Text));

            // The selected person's DentistId is the value compared against the group's three
            // healthcare person slots.
            if (ctrl.ComboBoxSearchGroupeHealthVisitor.SelectedIndex > 0)
                filters.Add(new HealthcarePersonFilter(((PrireRel.ObdeRa.Person.DL.PersonObject)ctrl.ComboBoxSearchGroupeHealthVisitor.SelectedItem).DentistId));

            // Type is tested by its text rather than by index, so any entry other than "Alle"
            // filters on the selected value.
            if (ctrl.ComboBoxSearchGroupType.Text != "Alle")
                filters.Add(new SingleFieldFilter("groupType", ctrl.ComboBoxSearchGroupType.SelectedValue));

            ctrl.listViewSearchGroupResult.Populate(DataManagerFactory.groupDataManager.GetDataList(filters));
            // Selecting the first row lets the user act on it straight away, and the selection
            // change handler updates the buttons to match.
            if (ctrl.listViewSearchGroupResult.Items.Count > 0)
            {
                ctrl.listViewSearchGroupResult.Items[0].Selected = true;
                ctrl.listViewSearchGroupResult.Focus();
            }
        }

        /// <summary>
        /// Completes with Canceled and no return values; the button is only visible when a caller
        /// is waiting, since DataReady hides it otherwise.
        /// </summary>
        private void ctrl_Cancel(object sender, System.EventArgs e)
        {
            FunctionCompleteEventArgs fcea = new FunctionCompleteEventArgs();
            fcea.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            base.OnFunctionCompletion(this, fcea);
        }

        /// <summary>
        /// On successful creation, opens the new group with "F8000" and then completes this search
        /// with the same completion arguments, so a waiting caller receives the created group under
        /// "groupObject". Any other status is ignored.
        /// </summary>
        private void createGroupReturnDelegate(FunctionCompleteEventArgs fcea)
        {
            if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F8000");
                GroupObject group = (GroupObject)fcea.ReturnValues["groupObject"];
                args.FuncArgs["groupObject"] = group;
                // The second view port argument follows whether a caller is waiting, unlike
                // ShowGroups, which always passes true.
                args.ViewPort = ViewPortProvider.getNewViewPort(group.Name, !this.IsCallbackRequired);
                base.OnFunctionLaunchRequest(this, args);
                base.OnFunctionCompletion(this, fcea);
            }
        }

        /// <summary>
        /// Launches "F1510"; the values chosen there come back to
        /// AssignHealthCarePersonReturnDelegate, which applies them to the groups selected at that
        /// moment.
        /// </summary>
        private void MenuItemAssignHealthcarePerson_Click(object sender, EventArgs e)
        {
            LaunchFunctionEventAgrs fcea = new LaunchFunctionEventAgrs("F1510", new UIPCallBackDelegate(AssignHealthCarePersonReturnDelegate));
            base.OnFunctionLaunchRequest(this, fcea);        
        }

        /// <summary>
        /// Gathers the children and parents related to the selected groups, then writes the
        /// returned LocalAreaId, DistrictId and PersonId onto each one and saves it.
        /// </summary>
        private void AssignHealthCarePersonReturnDelegate(FunctionCompleteEventArgs fcea)
        {
            if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                // Keyed by id, and the ContainsKey check on the relation's SlaveId skips the
                // lookup for ids already stored.
                Dictionary<int, ChildObject> children = new Dictionary<int, ChildObject>();
                Dictionary<int, ParentObject> caretakers = new Dictionary<int, ParentObject>();

                // Gather data
                foreach (GroupObject group in ctrl.listViewSearchGroupResult.SelectedObjects)
                {
                    DataFilterList filters = new DataFilterList();
                    filters.Add(new SingleFieldFilter("masterId", group.GroupId.ToString()));
                    // Limiting slaveType to Child and Parent keeps other related entities out of
                    // the switch.
                    filters.Add(new SingleFieldMultiValueFilter("slaveType", EntityType.Child, EntityType.Parent));
                    foreach (EntityRelationObject relation in DataManagerFactory.entityRelationDataManager.GetDataList(filters))
                    {
                        switch (relation.SlaveType)
                        {
                            case EntityType.Child:
                                if (!children.ContainsKey(relation.SlaveId))
                                {
                                    ChildObject child = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(relation.SlaveId.ToString());
                                    if (child != null)
                                        children[child.ChildId] = child;
                                }
                                break;
                            case EntityType.Parent:
                                if (!caretakers.ContainsKey(relation.SlaveId))
                                {
                                    ParentObject parent = (ParentObject)DataManagerFactory.parentDataManager.GetObjectByID(relation.SlaveId.ToString());
                                    if (parent != null)
                                        caretakers[parent.Id] = parent;
                                }
                                break;
                        }
                    }
                }

                // Update data
                foreach (ChildObject child in children.Values)
                {
                    // Each return value is cast to int?, so a null value sets the field to null;
                    // the same three values go to every child and parent.
                    child.localArea = (int?)fcea.ReturnValues["LocalAreaId"];
                    child.District = (int?)fcea.ReturnValues["DistrictId"];
                    child.HealthcarePerson = (int?)fcea.ReturnValues["PersonId"];
                    DataManagerFactory.childDataManager.Update(child);
                }
                foreach (ParentObject parent in caretakers.Values)
                {
                    parent.LocalArea = (int?)fcea.ReturnValues["LocalAreaId"];
                    parent.District = (int?)fcea.ReturnValues["DistrictId"];
                    parent.HealthcarePerson = (int?)fcea.ReturnValues["PersonId"];
                    DataManagerFactory.parentDataManager.Update(parent);
                }

                // Show status
                string status;
                // Singular or plural words are chosen per count; for example, 1 child and 3
                // parents give "1 barn og 3 forældre opdateret".
                if (children.Count == 1)
                    status = children.Count + " barn";
                else
                    status = children.Count + " børn";

                if (caretakers.Count == 1)
                    status += " og " + caretakers.Count + " forælder opdateret";
                else
                    status += " og " + caretakers.Count + " forældre opdateret";

                TMCStatusMessageHandler.Info(status, false);
            }
        }

        #endregion


        /// <summary>
        /// Class-wide logger, used here for the deletion checks.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
