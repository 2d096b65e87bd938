/*
 * Controls the screen that shows a parent's children and edits the parent-child relation records
 * held in parentObject.Children. startFunction takes the parent from the "parentObject" argument,
 * creates the control, wires its buttons, list and menu to handlers here, and fills the list from
 * ChildrenObjects. Adding starts function "F1500", whose callback asks for a relation type and
 * note and appends one relation per returned child; removing and editing change the relations in
 * place. Each change is saved through parentDataManager.Update, the parent's Changed event
 * repopulates the list, and Dispose detaches that handler.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Delegates;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa.Parent.UI.ManageChildren {
	public class ManageChildrenUIP : BaseUIP {
		#region Events Handlers

        /// <summary>
        /// Only the first relation whose ChildId matches the first selected child is edited. The
        /// dialog is prefilled from that relation, and on OK the new type and note are written back
        /// and the parent is saved.
        /// </summary>
        private void EditRelation(object sender, EventArgs e)
        {
            if (this.ctrl.cleverListViewParents.SelectedItems.Count > 0)
            {
                FormEditParentRelation f = new FormEditParentRelation();
                f.StartPosition = FormStartPosition.CenterParent;

                foreach (ParentChildRelationObject pcr in this.parentObject.Children)
                {
                    if (pcr.ChildId == ((ChildObject)ctrl.cleverListViewParents.SelectedObjects[0]).ChildId)
                    {
                        f.Type = pcr.ParentType;
                        f.Note = pcr.Note;
                        if (f.ShowDialog(ctrl) == DialogResult.OK)
                        {
                            pcr.ParentType = f.Type;
                            pcr.Note = f.Note;

                            // Later edits and removals work on the object that Update returns,
                            // because it replaces parentObject here.
                            this.parentObject = (ParentObject)DataManagerFactory.parentDataManager.Update(this.parentObject);
                        }

                        break;
                    }
                }
            }
        }

        private void populateList()
        {
            log.Debug("populating the list");
            System.Collections.Generic.List<ChildObject> list = this.parentObject.ChildrenObjects;

            ctrl.cleverListViewParents.Populate(list, new ManageChildrenViewFormat(parentObject));
        }

		public override void startFunction(FunctionArguments args) {
			// Only a "parentObject" argument sets a usage mode. Without it, usageMode stays None
			// and the exception below is thrown before any control is created.
			if(args.Contains("parentObject")) {
				usageMode = enumUsageMode.ShowChildren;
				this.parentObject = (ParentObject) args["parentObject"];
				this._entityId = this.parentObject.Id;
				// With this subscription, any Changed notification from the parent repopulates the
				// list. Dispose removes the handler again.
				parentObject.Changed += new EventHandler<DataObjectChangedEventArgs>(parentObject_Changed);
			}

			if(usageMode == enumUsageMode.None)
				throw new ArgumentException("Unknown usageMode supplied. You must pass a ParentObject");

			// instantiate control
			ctrl = new ManageChildrenControl();
			this.MainControl = ctrl;

			// Wire up control events
			ctrl.buttonAdd.Click += new EventHandler(buttonAdd_Click);
			ctrl.buttonRemove.Click += new EventHandler(buttonRemove_Click);
            ctrl.buttonEditParentRelation.Click += new EventHandler(EditRelation);
			ctrl.cleverListViewParents.ItemActivate += new EventHandler(cleverListViewParents_ItemActivate);
            ctrl.contextMenu1.Popup += new EventHandler(ContextMenu_Popup);
            ctrl.MailMerge += new EventHandler(ctrl_MailMerge);
			
			// The wait cursor covers only the initial population of the list.
			Cursor.Current = Cursors.WaitCursor;
            populateList();
			ctrl.Enabled = true;
			Cursor.Current = Cursors.Arrow;
		}

        private void parentObject_Changed(object sender, DataObjectChangedEventArgs e)
        {
            populateList();
        }

        private void ctrl_MailMerge(object sender, EventArgs e) {
            // Only the selected items that are ChildObject instances are passed to function
            // "F750", under the name "children".
            IEnumerable<ChildObject> mergeChildren = this.ctrl.cleverListViewParents.SelectedObjectsOfType<ChildObject>();
            
            LaunchFunctionEventAgrs launcher = new LaunchFunctionEventAgrs("F750");
            launcher.FuncArgs.Add("children", mergeChildren);
            base.OnFunctionLaunchRequest(this, launcher);
        }

        private void ContextMenu_Popup(object sender, EventArgs e) {
            // This is checked each time the menu opens, so mail merge is available only while
            // something is selected.
            ctrl.menuItemMailMerge.Enabled = ctrl.cleverListViewParents.SelectedObjects.Count > 0;
        }
        

		public override void startFunction() {
			this.startFunction(null);
		}

		#endregion

		#region Methods

        /// <summary>
        /// Opens the first selected child in function "F1100", in a new viewport created from the
        /// child's Cpr. If the provider returns null, nothing is launched.
        /// </summary>
        private void cleverListViewParents_ItemActivate(object sender, EventArgs e)
        {
            LaunchFunctionEventAgrs launcher = new LaunchFunctionEventAgrs("F1100");
            ChildObject child = (ChildObject)ctrl.cleverListViewParents.SelectedObjects[0];
            launcher.FuncArgs.Add("childObject", child);
           
            launcher.ViewPort = ViewPortProvider.getNewViewPort(child.Cpr, true, true);
            if (launcher.ViewPort != null)
                base.OnFunctionLaunchRequest(this, launcher);
        }

        /// <summary>
        /// Callback for the child selector. It acts only on Successful completion. The relation
        /// dialog is shown before the returned values are read, so it appears even when no child
        /// came back. The selector may return an array under "childObjects" or a single child under
        /// "childObject"; if it returns neither, the array is empty and a warning is logged. For
        /// example, two returned children and OK give two relations with the same type and note,
        /// then one Update call.
        /// </summary>
        private void AddParentReturnDelegate(FunctionCompleteEventArgs fcea)
        {
            if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                FormEditParentRelation f = new FormEditParentRelation();
                f.StartPosition = FormStartPosition.CenterParent;
                DialogResult result = f.ShowDialog(ctrl);

                ChildObject[] childObjects;
                if (fcea.ReturnValues.Contains("childObjects"))
                    childObjects = (ChildObject[])fcea.ReturnValues["childObjects"];
                else if (fcea.ReturnValues.Contains("childObject"))
                    childObjects = new List<ChildObject>() { (ChildObject)fcea.ReturnValues["childObject"] }.ToArray();
                else
                {
                    log.Warn("returned with no children!");
                    childObjects = (new List<ChildObject>()).ToArray();
                }

                if (result == DialogResult.OK)
                {
                    bool performUpdate = false;
                    foreach (ChildObject childObj in childObjects)
                    {
                        // create the relation
                        ParentChildRelationObject pcr = new ParentChildRelationObject();
                        pcr.ParentId = parentObject.Id;
                        pcr.ChildId = childObj.ChildId;
                        pcr.ParentType = f.Type;
                        pcr.Note = f.Note;

                        // save the changes
                        parentObject.Children.Add(pcr);
                        performUpdate = true;
                    }
                    // Update is skipped when no relation was added, for example when the array is
                    // empty.
                    if (performUpdate)
                        DataManagerFactory.parentDataManager.Update(parentObject);
                }
            }
        }

		private void buttonAdd_Click(object sender, EventArgs e) {
			// launch the child selector function
            LaunchFunctionEventAgrs launcher = new LaunchFunctionEventAgrs("F1500", new UIPCallBackDelegate(this.AddParentReturnDelegate));
            // No viewport is given for the selector, unlike the item-activation launch.
            launcher.ViewPort = null;
			base.OnFunctionLaunchRequest(this, launcher);
        }
        
       

		/// <summary>
		/// For each selected child, the first relation with a matching ChildId is removed. The
		/// break leaves the inner loop right after Remove, so the collection is not enumerated
		/// further after it changes. The parent is saved only if something was removed.
		/// </summary>
		private void buttonRemove_Click(object sender, EventArgs e) {
			Boolean anyChildrenDeleted = false;
			// loop through all selected children
			log.Debug("remove child if no lock");
			foreach(ChildObject child in ctrl.cleverListViewParents.SelectedObjects) {
				// get the childrelation
				log.Debug("removing child with name = "+child.FirstName);
                foreach (ParentChildRelationObject childRelation in parentObject.Children)
                {
					if (childRelation.ChildId == child.ChildId) {
						parentObject.Children.Remove(childRelation);
						anyChildrenDeleted = true;
						break;
					}
				}
			}

			// save the changes
			if(anyChildrenDeleted) { 
				DataManagerFactory.parentDataManager.Update(parentObject);
			}
		}

        public override void Dispose()
        {
            if (this.parentObject != null)
            {
                // Removing a new delegate instance works because delegates compare equal by target
                // and method. This drops the parent's reference back to this object.
                this.parentObject.Changed -= new EventHandler<DataObjectChangedEventArgs>(parentObject_Changed);
            }
            base.Dispose();
        }

		#endregion

		private static readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

	    #region Private Attributes

        private ManageChildrenControl ctrl;
		private enum enumUsageMode { ShowChildren, ShowParents,None};
		private enumUsageMode usageMode = enumUsageMode.None;
		private int _entityId = -1;
        private ParentObject parentObject = null;

		#endregion

		public ManageChildrenUIP(){
			// The function identifier and display name are set once, when the object is
			// constructed.
			this.FunctionID="F2402";			
			this.FunctionName="Manages children on a parent";
		}
    }
}
