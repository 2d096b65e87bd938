/*
 * Shows and edits the relation rows that link one entity to others, in one of two directions
 * chosen at start. startFunction loads the rows where the entity is the master (or, in slave mode,
 * the slave) and shows them in the control's list. It repaints that list whenever the data list
 * reports a change. The control's buttons raise events handled here: adding goes through a child
 * or parent search function or a pick list and ends in createRelation, while removing and opening
 * act on the selected rows, and one button passes the selected children and parents on to another
 * function. startFunction must run before any handler, since they all use the entity, mode,
 * control and list it sets.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Group.DL;
using PrireRel.ObdeRa.Institution.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Relation.DL;

namespace PrireRel.ObdeRa.Relation.UI.ManageRelation
{
    /// <summary>
    /// The relations panel (F16000) of a group, class or institution ("master": the children and
    /// parents related to it) or of a child or parent ("slave": the groups, classes and
    /// institutions it belongs to).
    /// </summary>
    public class ManageRelationUIP : BaseUIP
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Parsed by name from the "displayMode" argument, so the member names are the exact
        /// strings callers must pass.
        /// </summary>
        public enum enumDisplayMode
        {
            master,
            slave
        }

        private ctrlManageRelation ctrl;
        /// <summary>
        /// The entity whose relations are shown; in master mode it is the master end of every
        /// loaded row, in slave mode the slave end.
        /// </summary>
        private IEntity entity;
        private enumDisplayMode displayMode;
        /// <summary>
        /// The relation rows loaded for the entity; createRelation checks it for duplicates and the
        /// list view is filled from it.
        /// </summary>
        private DataList relations;

        public ManageRelationUIP()
        {
            FunctionID = "F16000";
            FunctionName = "Manages the relations of a group, class, institution, child or parent";
        }

        /// <summary>
        /// Without arguments the check in the other overload throws, since both arguments are
        /// required.
        /// </summary>
        public override void startFunction()
        {
            startFunction(null);
        }

        /// <summary>
        /// Requires "entityObject" (the entity whose relations are shown) and "displayMode"
        /// ("master" or "slave").
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            // A missing argument stops the start before any control is made.
            if (args == null || !args.Contains("entityObject") || !args.Contains("displayMode"))
            {
                throw new InvalidOperationException("This UIP expects an entity object and a display mode to be passed in.");
            }
            entity = (IEntity)args["entityObject"];
            // Enum.Parse is case-sensitive here and throws ArgumentException for any string but
            // "master" or "slave"; a value that is not a string fails the cast first.
            displayMode = (enumDisplayMode)Enum.Parse(typeof(enumDisplayMode), (string)args["displayMode"]);

            ctrl = new ctrlManageRelation(entity);
            ctrl.DisplayMode = displayMode;
            MainControl = ctrl;

            // Each button of the control maps to one handler below; all of them read the entity
            // and display mode set above.
            ctrl.Associate += new EventHandler(ctrl_Associate);
            ctrl.AssociateRelation += new EventHandler(ctrl_AssociateRelation);
            ctrl.Disassociate += new EventHandler(ctrl_Disassociate);
            ctrl.ShowRelation += new EventHandler(ctrl_ShowRelation);
            ctrl.CreateMultiActivity += new EventHandler(ctrl_CreateMultiActivity);

            DataFilterList filters = new DataFilterList();
            // Filtering on type as well as id means a row matches only when this entity itself is
            // on the chosen side, not an entity of another type that has the same id.
            if (displayMode == enumDisplayMode.master)
            {
                filters.Add(new SingleFieldFilter(EntityRelationObject.ITEM_MASTER_ID, entity.EntityId));
                filters.Add(new SingleFieldFilter(EntityRelationObject.ITEM_MASTER_TYPE, entity.EntityType));
            }
            else
            {
                filters.Add(new SingleFieldFilter(EntityRelationObject.ITEM_SLAVE_ID, entity.EntityId));
                filters.Add(new SingleFieldFilter(EntityRelationObject.ITEM_SLAVE_TYPE, entity.EntityType));
            }
            relations = DataManagerFactory.entityRelationDataManager.GetDataList(filters);
            // The handler is attached after loading and before the first fill, so later changes to
            // this list repaint the view.
            relations.DataListChanged += relations_DataListChanged;
            populateList();
            ctrl.Enabled = true;
        }

        /// <summary>
        /// Picks the format by mode (the child format in master mode, the grouping format in slave
        /// mode) and refills the view from relations; called at start and on every list change.
        /// </summary>
        private void populateList()
        {
            PrireRel.Controls.ListViewFormat format = displayMode == enumDisplayMode.master
                ? (PrireRel.Controls.ListViewFormat)new EntityRelationChildViewFormat()
                : new EntityRelationGroupingViewFormat();
            ctrl.CleverListViewClassPupilAssociate.Populate(relations, format);
        }

        private void relations_DataListChanged(object sender, DataListChangedEventArgs e)
        {
            populateList();
        }

        /// <summary>
        /// Creates one relation row unless the loaded list already holds one with the same four
        /// values, in which case it returns without a message. For example, adding child 12 to
        /// group 7 twice makes one row: the second call finds (7, Group, 12, Child) in relations.
        /// Callers always put this entity on the side it was loaded by, so the loaded rows are the
        /// ones to check.
        /// </summary>
        private void createRelation(int masterId, EntityType masterType, int slaveId, EntityType slaveType)
        {
            foreach (EntityRelationObject existing in relations)
            {
                if (existing.MasterId == masterId && existing.MasterType == masterType && existing.SlaveId == slaveId && existing.SlaveType == slaveType)
                {
                    return;
                }
            }
            EntityRelationObject relation = new EntityRelationObject();
            relation.MasterId = masterId;
            relation.MasterType = masterType;
            relation.SlaveId = slaveId;
            relation.SlaveType = slaveType;
            DataManagerFactory.entityRelationDataManager.Create(relation);
            log.Debug("relation created " + masterType + " " + masterId + " - " + slaveType + " " + slaveId);
        }

        /// <summary>
        /// Master mode: children are found through the child search. Slave mode: the entity joins
        /// a group, class or institution picked from a list.
        /// </summary>
        private void ctrl_Associate(object sender, EventArgs e)
        {
            // Master mode opens the child search (F1500) with multi-select allowed and no view
            // port; the chosen children arrive later in associateChildrenReturnDelegate. The
            // return keeps the pick list below from opening as well.
            if (displayMode == enumDisplayMode.master)
            {
                FunctionArguments args = new FunctionArguments();
                args.Add("MultiSelectsAllowed", true);
                LaunchFunctionEventAgrs lfargs = new LaunchFunctionEventAgrs("F1500", new Delegates.UIPCallBackDelegate(associateChildrenReturnDelegate), args);
                lfargs.ViewPort = null;
                OnFunctionLaunchRequest(this, lfargs);
                return;
            }

            // Slave mode: a modal list of every group, class and institution, each item's Tag
            // holding the object that is read back as IEntity after OK.
            Controls.frmGenericList list = new Controls.frmGenericList(new string[] { "Type", "Navn" });
            foreach (GroupObject group in DataManagerFactory.groupDataManager.GetDataList())
            {
                list.AddListItem(new ListViewItem(new string[] { "Gruppe", group.Name }) { Tag = group });
            }
            foreach (ClassObject classObject in DataManagerFactory.classDataManager.GetDataList())
            {
                // Classes are listed as school and class identifier side by side.
                list.AddListItem(new ListViewItem(new string[] { "Klasse", classObject.School + " " + classObject.ClassIdentifier }) { Tag = classObject });
            }
            foreach (InstitutionObject institution in DataManagerFactory.institutionDataManager.GetDataList())
            {
                list.AddListItem(new ListViewItem(new string[] { "Institution", institution.Name }) { Tag = institution });
            }
            list.StartPosition = FormStartPosition.CenterParent;
            // Only OK adds relations; each selected item becomes the master and this entity the
            // slave.
            if (list.ShowDialog(ctrl) == DialogResult.OK)
            {
                foreach (ListViewItem item in list.listViewMain.SelectedItems)
                {
                    IEntity master = (IEntity)item.Tag;
                    createRelation(master.EntityId, master.EntityType, entity.EntityId, entity.EntityType);
                }
            }
        }

        /// <summary>
        /// Callback of the child search: any status but Successful adds nothing. Several children
        /// come back as "childObjects", a single one as "childObject"; both end as one sequence,
        /// and each child becomes a slave of this entity.
        /// </summary>
        private void associateChildrenReturnDelegate(FunctionCompleteEventArgs fcea)
        {
            if (fcea.CompletionStatus != enumFunctionCompletionStatus.Successful)
            {
                return;
            }
            IEnumerable children = fcea.ReturnValues.Contains("childObjects")
                ? (IEnumerable)fcea.ReturnValues["childObjects"]
                : new ChildObject[] { (ChildObject)fcea.ReturnValues["childObject"] };
            foreach (ChildObject child in children)
            {
                createRelation(entity.EntityId, entity.EntityType, child.ChildId, EntityType.Child);
            }
        }

        /// <summary>
        /// Groups also take parents, found through the parent search.
        /// </summary>
        private void ctrl_AssociateRelation(object sender, EventArgs e)
        {
            // Same pattern as the child search in ctrl_Associate, with the parent search (F2300)
            // and its own callback.
            FunctionArguments args = new FunctionArguments();
            args.Add("MultiSelectsAllowed", true);
            LaunchFunctionEventAgrs lfargs = new LaunchFunctionEventAgrs("F2300", new Delegates.UIPCallBackDelegate(associateParentsReturnDelegate), args);
            lfargs.ViewPort = null;
            OnFunctionLaunchRequest(this, lfargs);
        }

        /// <summary>
        /// Mirrors associateChildrenReturnDelegate with "parentObjects" and "parentObject"; each
        /// parent is related by its EntityId with type Parent, and this entity as master.
        /// </summary>
        private void associateParentsReturnDelegate(FunctionCompleteEventArgs fcea)
        {
            if (fcea.CompletionStatus != enumFunctionCompletionStatus.Successful)
            {
                return;
            }
            IEnumerable parents = fcea.ReturnValues.Contains("parentObjects")
                ? (IEnumerable)fcea.ReturnValues["parentObjects"]
                : new ParentObject[] { (ParentObject)fcea.ReturnValues["parentObject"] };
            foreach (ParentObject parent in parents)
            {
                createRelation(entity.EntityId, entity.EntityType, parent.EntityId, EntityType.Parent);
            }
        }

        /// <summary>
        /// Removes every selected relation through the data manager; no repaint is made here, the
        /// view follows relations through its change event.
        /// </summary>
        private void ctrl_Disassociate(object sender, EventArgs e)
        {
            foreach (EntityRelationObject relation in ctrl.CleverListViewClassPupilAssociate.SelectedObjectsOfType<EntityRelationObject>())
            {
                DataManagerFactory.entityRelationDataManager.Remove(relation);
            }
        }

        /// <summary>
        /// Opens the other end of each selected relation in its own window.
        /// </summary>
        private void ctrl_ShowRelation(object sender, EventArgs e)
        {
            foreach (EntityRelationObject relation in ctrl.CleverListViewClassPupilAssociate.SelectedObjectsOfType<EntityRelationObject>())
            {
                // The other end is the slave in master mode and the master in slave mode; in
                // master mode a row (7, Group, 12, Child) opens child 12.
                bool master = displayMode == enumDisplayMode.master;
                int id = master ? relation.SlaveId : relation.MasterId;
                EntityType type = master ? relation.SlaveType : relation.MasterType;
                LaunchFunctionEventAgrs lfargs;
                string title;
                // Each type loads its object by id as a string and picks the function that shows
                // it and a window title.
                switch (type)
                {
                    case EntityType.Child:
                        ChildObject child = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(id.ToString());
                        lfargs = new LaunchFunctionEventAgrs("F1100");
                        lfargs.FuncArgs.Add("childObject", child);
                        title = child.Cpr;
                        break;
                    case EntityType.Parent:
                        ParentObject parent = (ParentObject)DataManagerFactory.parentDataManager.GetObjectByID(id.ToString());
                        lfargs = new LaunchFunctionEventAgrs("F2100");
                        lfargs.FuncArgs.Add("parentObject", parent);
                        title = parent.Cpr;
                        break;
                    case EntityType.Group:
                        GroupObject group = (GroupObject)DataManagerFactory.groupDataManager.GetObjectByID(id.ToString());
                        lfargs = new LaunchFunctionEventAgrs("F8000");
                        lfargs.FuncArgs.Add("groupObject", group);
                        title = group.Name;
                        break;
                    case EntityType.Class:
                        ClassObject classObject = (ClassObject)DataManagerFactory.classDataManager.GetObjectByID(id.ToString());
                        lfargs = new LaunchFunctionEventAgrs("F14000");
                        lfargs.FuncArgs.Add("classObject", classObject);
                        title = classObject.ClassIdentifier;
                        break;
                    case EntityType.Institution:
                        InstitutionObject institution = (InstitutionObject)DataManagerFactory.institutionDataManager.GetObjectByID(id.ToString());
                        lfargs = new LaunchFunctionEventAgrs("F15000");
                        lfargs.FuncArgs.Add("institutionObject", institution);
                        title = institution.Name;
                        break;
                    // A type not listed here opens nothing and moves on to the next row.
                    default:
                        continue;
                }
                // Each object gets a new view port titled by the object; when none is given back,
                // that function is not launched.
                lfargs.ViewPort = ViewPortProvider.getNewViewPort(title, true, true);
                if (lfargs.ViewPort != null)
                {
                    OnFunctionLaunchRequest(this, lfargs);
                }
            }
        }

        /// <summary>
        /// Activities for the selected children and parents at once.
        /// </summary>
        private void ctrl_CreateMultiActivity(object sender, EventArgs e)
        {
            // Only the slave end of each row is read, and only children and parents are kept; rows
            // with other slave types add nothing.
            List<IPerson> persons = new List<IPerson>();
            foreach (EntityRelationObject relation in ctrl.CleverListViewClassPupilAssociate.SelectedObjectsOfType<EntityRelationObject>())
            {
                if (relation.SlaveType == EntityType.Child)
                    persons.Add((IPerson)DataManagerFactory.childDataManager.GetObjectByID(relation.SlaveId.ToString()));
                else if (relation.SlaveType == EntityType.Parent)
                    persons.Add((IPerson)DataManagerFactory.parentDataManager.GetObjectByID(relation.SlaveId.ToString()));
            }
            // With no person collected the activity function is not started.
            if (persons.Count == 0)
            {
                return;
            }
            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F9110");
            args.FuncArgs.Add("childAndParentObjects", persons.ToArray());
            OnFunctionLaunchRequest(this, args);
        }

        /// <summary>
        /// Detaches from the relations list so it no longer repaints this control after disposal;
        /// relations is null when startFunction never ran.
        /// </summary>
        public override void Dispose()
        {
            if (relations != null)
            {
                relations.DataListChanged -= relations_DataListChanged;
            }
            base.Dispose();
        }
    }
}
