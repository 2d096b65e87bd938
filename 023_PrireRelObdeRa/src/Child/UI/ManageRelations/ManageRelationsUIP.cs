/*
 * Lets a user manage one child's parent relations and see its siblings in a single list.
 * startFunction must run first: it takes the ChildObject from the arguments, builds the control,
 * wires the buttons and list events, and subscribes to a data list of the child's parent–child
 * relations. Any change to that data list rebuilds the view through populateList. Adding, editing
 * or removing a relation changes the Children collection of a ParentObject, saves the whole parent
 * through the parent data manager, then refreshes. An admin-only context menu item hands the
 * managed child and a selected sibling to MergeCprService.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.General;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Relation.DL;

namespace PrireRel.ObdeRa.Child.UI.ManageRelations
{
    public class ManageRelationsUIP : Framework.BaseUIP
    {
        private static log4net.ILog log = log4net.LogManager.GetLogger(
            MethodBase.GetCurrentMethod().DeclaringType);

        ctrlManageRelations ctrl;
        ChildObject childObject;
        MenuItem _mergeChild;
        MergeCprService _mergeCprService;
        /// <summary>
        /// Set only when the arguments contain "parentUIP"; the merge handler calls its
        /// OnFunctionCompletion after a successful merge.
        /// </summary>
        EditChild.EditChildUIP _parentUip;

        /// <summary>
        /// Data list filtered to this child's parent–child relations; its DataListChanged event
        /// rebuilds the view, and Dispose detaches that handler.
        /// </summary>
        PrireRel.Data.DataList relationsDL;

        /// <summary>
        /// Id of the managed child, -1 until startFunction copies childObject.ChildId; every
        /// relation match in this class compares ChildId against it.
        /// </summary>
        private int _entityId = -1;
    

        public ManageRelationsUIP()
        {
            this.FunctionID = "F2400";
            this.FunctionName = "Manages which relations are connected to a child...";
        }

        #region Event Handlers
        /// <summary>
        /// Launches F2300 with single selection in the current view port; AddParentReturnDelegate
        /// then reads one ParentObject from its "parentObject" return value.
        /// </summary>
        private void AddParent(object sender, System.EventArgs e)
        {
            //open search window
            Framework.FunctionArguments args = new Framework.FunctionArguments();
            args.Add("MultiSelectsAllowed", false);
            Framework.LaunchFunctionEventAgrs lfargs =
                new Framework.LaunchFunctionEventAgrs("F2300", new Framework.Delegates.UIPCallBackDelegate(AddParentReturnDelegate), args);

            //do not use a new / separate view port
            lfargs.ViewPort = null;

            base.OnFunctionLaunchRequest(this, lfargs);

        }

        /// <summary>
        /// Item activation opens every selected object, each with its own launch.
        /// </summary>
        private void OpenRelation(object sender, System.EventArgs e)
        {
            foreach (PrireRel.Data.DataObject dataObject in this.ctrl.cleverListViewParents.SelectedObjects)
            {
                OpenRelation(dataObject);
            }
        }

        /// <summary>
        /// Picks the function by runtime type, subclasses included: a ParentObject goes to F2100 as
        /// "parentObject", a ChildObject to F1100 as "childObject", each in a new view port keyed
        /// by its Cpr. Any other type throws ApplicationException.
        /// </summary>
        private void OpenRelation(PrireRel.Data.DataObject dataObject)
        {
            //Open a parent
            if (typeof(ParentObject).IsAssignableFrom(dataObject.GetType()))
            {
                Framework.LaunchFunctionEventAgrs lfargs = new Framework.LaunchFunctionEventAgrs("F2100");
                ParentObject parentobject = (ParentObject)dataObject;
                lfargs.FuncArgs.Add("parentObject", parentobject);
                //add parent objects to the viewport dictionary
                lfargs.ViewPort = ViewPortProvider.getNewViewPort(parentobject.Cpr, true, true);

                // A null view port means nothing is launched and the call just returns.
                if (lfargs.ViewPort != null)
                {
                    base.OnFunctionLaunchRequest(this, lfargs);
                }

            } else
            //Open another child
            if (typeof(ChildObject).IsAssignableFrom(dataObject.GetType()))
            {
                Framework.LaunchFunctionEventAgrs lfargs = new Framework.LaunchFunctionEventAgrs("F1100");
                ChildObject childobject = (ChildObject)dataObject;
                lfargs.FuncArgs.Add("childObject", childobject);
                // Add cpr to viewport.
                lfargs.ViewPort = ViewPortProvider.getNewViewPort(childobject.Cpr, true, true);
                
                if(lfargs.ViewPort != null)
                {
                    base.OnFunctionLaunchRequest(this, lfargs);
                }
            } else
            {
                throw new ApplicationException("Unsupported type, unable to open. Only children and their relations are supported.");
            }
        }

        /// <summary>
        /// Shared by both edit buttons. Takes the first selected row as a ParentObject, or a blank
        /// one when nothing is selected, and prefills the dialog from its relation to this child.
        /// On OK it writes type and note back into that same relation, saves the whole parent and
        /// refreshes. If no relation has ChildId equal to _entityId, the dialog opens with defaults
        /// and nothing is saved.
        /// </summary>
        void EditRelation(object sender, EventArgs e)
        {
            log.Debug("EditRelation begin");
            FormEditParentRelation frmEditParentRelation = new FormEditParentRelation();
            frmEditParentRelation.StartPosition = FormStartPosition.CenterParent;
            ParentObject parent = new ParentObject();
            if (ctrl.cleverListViewParents.SelectedItems.Count != 0)
            {
                parent = (ParentObject) ctrl.cleverListViewParents.SelectedObjects[0];
            }
            foreach (var rel in parent.Children)
            {
                if (rel.ChildId == _entityId)
                    {
                        frmEditParentRelation.Type = rel.ParentType;
                        frmEditParentRelation.Note = rel.Note;
                        break;
                    }
            }
            if (frmEditParentRelation.ShowDialog(ctrl) == DialogResult.OK)
            {
                foreach (var rel in parent.Children)
                {
                    if (rel.ChildId == _entityId)
                    {
                        rel.ParentType = frmEditParentRelation.Type;
                        rel.Note = frmEditParentRelation.Note;
                        DataManagerFactory.parentDataManager.Update(parent);
                        log.Debug("EditRelation saved");
                        populateList();
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// Removes this child's relation from each selected parent and saves that parent, then
        /// refreshes once after all parents are done.
        /// </summary>
        private void RemoveParents(object sender, System.EventArgs e)
        {
            log.Debug("remove parent begin");
            foreach (var parent in ctrl.cleverListViewParents.SelectedObjects)
            {
                ParentObject parentObj = (ParentObject)parent;
                log.Debug("removing " + parentObj.FirstName + " need to be followed by a success line");

                foreach (ParentChildRelationObject rel in parentObj.Children)
                {
                    if (rel.ChildId == _entityId)
                    {
                        //save
                        parentObj.Children.Remove(rel);
                        PrireRel.Data.DataObject dataObj = parentObj;
                        DataManagerFactory.parentDataManager.Update(dataObj);
                        // Stops right after the removal, so enumeration never continues over the
                        // changed collection; at most one relation per parent is removed.
                        break;
                    }
                }
            }
            populateList();
            
        }

        #endregion

        #region Functions
        /// <summary>
        /// Does nothing unless the search launched by AddParent completed successfully.
        /// </summary>
        void AddParentReturnDelegate(Framework.FunctionCompleteEventArgs fcea)
        {
            if (fcea.CompletionStatus == Framework.enumFunctionCompletionStatus.Successful)
            {
                ParentObject parentobjectToAdd = (ParentObject)fcea.ReturnValues["parentObject"];
                FormEditParentRelation frmEditParentRelation = new FormEditParentRelation();
                frmEditParentRelation.StartPosition = FormStartPosition.CenterParent;
                if (frmEditParentRelation.ShowDialog(ctrl) == DialogResult.OK)
                {
                    ParentChildRelationObject rel = new ParentChildRelationObject();
                    rel.ParentId = parentobjectToAdd.Id;
                    rel.ChildId = this._entityId;
                    rel.ParentType = frmEditParentRelation.Type;
                    rel.Note = frmEditParentRelation.Note;
                    // Any existing relation from this parent to the child, whatever its type,
                    // blocks the add; a message is shown instead of saving. Cancelling the dialog
                    // adds nothing, but the list is still refreshed.
                    bool found = false;
                    foreach (ParentChildRelationObject existingrel in parentobjectToAdd.Children)
                    {
                        if (existingrel.ChildId == _entityId)
                        {
                            found = true;
                        }
                    }
                    if (!found)
                    {
                        parentobjectToAdd.Children.Add(rel);
                        PrireRel.Data.DataObject dataObj = parentobjectToAdd;
                        DataManagerFactory.parentDataManager.Update(dataObj);
                    } else
                    {
                        MessageBox.Show("Relationen fandtes i forvejen.");
                    }
                }

                populateList();
            }
        }

        /// <summary>
        /// Rebuilds the view from RelationHelper.Relations. It then adds the father's other
        /// children whose relation type is Father and the mother's other children whose type is
        /// Mother, skipping any already present by ArrayList.Contains. While the view is rebuilt
        /// the handler is detached, so a DataListChanged raised then does not start a second
        /// rebuild. relationsDL must already be set.
        /// </summary>
        private void populateList()
        {
            this.relationsDL.DataListChanged -= relationsDL_DataListChanged;

            ArrayList objList = Relation.DL.RelationHelper.Relations(_entityId);
            ParentObject parent;

            parent = Relation.DL.RelationHelper.Father(this._entityId);
            if (parent != null)
            {
                log.Debug("father : " + parent.FirstName + ", id=" + parent.Id);
                // Leaves out the managed child; childObject.ChildId equals _entityId after
                // startFunction.
                var children1 = from x in parent.Children
                               where x.ChildId != childObject.ChildId
                               select x;
                foreach (var relation in children1)
                {
                    if (relation.ParentType == ParentType.Father)
                    {
                        // First throws InvalidOperationException when ChildrenObjects has no child
                        // with that ChildId, so each such relation needs a loaded child.
                        ChildObject child = parent.ChildrenObjects.First(x => x.ChildId == relation.ChildId);
                        if (!objList.Contains(child))
                        {
                            objList.Add(child);
                        }
                    }
                }
            }
            parent = Relation.DL.RelationHelper.Mother(this._entityId);
            if (parent != null)
            {
                log.Debug("mother : " + parent.FirstName + ", id=" + parent.Id);
                var children = from x in parent.Children
                               where x.ChildId != childObject.ChildId
                               select x;
                foreach (var relation in children)
                {
                    if (relation.ParentType == ParentType.Mother)
                    {
                        ChildObject child = parent.ChildrenObjects.First(x => x.ChildId == relation.ChildId);
                        if (!objList.Contains(child))
                        {
                            objList.Add(child);
                        }
                    }
                }
            }

            // The view format gets _entityId so parent rows can show the type and custody of their
            // relation to this child.
            this.ctrl.cleverListViewParents.Populate(objList, new ManageRelationsViewFormat(_entityId));

            this.relationsDL.DataListChanged += relationsDL_DataListChanged;

        }

        #endregion

        # region " Overrides "
        /// <summary>
        /// Throws ArgumentException without a "childObject" argument; "parentUIP" is optional.
        /// </summary>
        public override void startFunction(Framework.FunctionArguments args)
        {
            if (args.Contains("childObject"))
            {
                childObject = (ChildObject)args["childObject"];
                _entityId = childObject.ChildId;
            } else
            {
                throw new ArgumentException("You must pass a ChildObject");
            }
            if (args.Contains("parentUIP")) _parentUip = (EditChild.EditChildUIP) args["parentUIP"];
            ctrl = new ctrlManageRelations();

            //set the mainControl to be ctrl
            this.MainControl = ctrl;

            ctrl.buttonAdd.Click += new EventHandler(AddParent);
            ctrl.buttonRemove.Click += new EventHandler(RemoveParents);
            ctrl.buttonEditParentRelation.Click += new EventHandler(EditRelation);
            ctrl.cleverListViewParents.ItemActivate += new EventHandler(OpenRelation);
            ctrl.buttonEditParent.Click += new EventHandler(EditRelation);

            // Assigned before the first populateList call, because populateList detaches from
            // relationsDL first.
            relationsDL = DataManagerFactory.parentDataManager.GetDataList(new ParentChildRelationsFilter(childObject.ChildId));
            relationsDL.DataListChanged += relationsDL_DataListChanged;

            populateList();
            ctrl.Enabled = true;

            // Only users in the LORVAFENAdmin role get the CPR transfer menu item, and only for them
            // are the popup handler and the merge service created.
            if (PrireRel.Framework.Statics.TMCUser.Roles.Contains("LORVAFENAdmin"))
            {
                _mergeCprService = new MergeCprService(this);
                _mergeChild = new MenuItem() { Index = 2, Text = "Overfør CPR-nummer" };
                _mergeChild.Click += new EventHandler(MergeMenuItem_Click);
                ctrl.contextMenu1.Popup += new EventHandler(ContextMenu1_Popup);
                ctrl.contextMenu1.MenuItems.Add(_mergeChild);
            }
        }

        /// <summary>
        /// Enables the merge item only when exactly one data object is selected, it is a
        /// ChildObject, and the first two Cpr characters parse above 60. For example, "61…" gives
        /// 61 and enables it, while "05…" gives 5 and disables it. Non-digit characters make
        /// int.Parse throw FormatException.
        /// </summary>
        void ContextMenu1_Popup(object sender, EventArgs e)
        {
            var selectedChild = ctrl.cleverListViewParents
                    .SelectedObjectsOfType<ChildObject>()
                    .FirstOrDefault();

            _mergeChild.Enabled = ctrl.cleverListViewParents.SelectedDataObjects.Count == 1 && 
                selectedChild != null && int.Parse(selectedChild.Cpr.Substring(0, 2)) > 60;
        }

        /// <summary>
        /// On a true result from MergeAndDeleteChildren, the parent UIP is told its function
        /// completed, with null event arguments.
        /// </summary>
        void MergeMenuItem_Click(object sender, EventArgs e)
        {
            if (_mergeCprService.MergeAndDeleteChildren(relationsDL, childObject, 
                ctrl.cleverListViewParents.SelectedObjectsOfType<ChildObject>().First()))
            {
                _parentUip.OnFunctionCompletion(_parentUip, null);
            }
        }

        public override void startFunction()
        {
            this.startFunction(null);
        }
        #endregion

        /// <summary>
        /// Any change in the relation data list rebuilds the whole view.
        /// </summary>
        void relationsDL_DataListChanged(object sender, PrireRel.Data.DataListChangedEventArgs e)
        {
            populateList();
        }

        public override void Dispose()
        {
            relationsDL.DataListChanged -= relationsDL_DataListChanged;
            base.Dispose();
        }
    }
}
