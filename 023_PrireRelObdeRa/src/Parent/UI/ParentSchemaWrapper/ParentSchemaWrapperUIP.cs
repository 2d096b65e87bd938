/*
 * Drives a screen that lists a parent's schemas and shows the selected one in an embedded function
 * on the right-hand panel. startFunction needs a parent object; it builds the control, fills the
 * list newest first through the subclass's GetSchemaListItems and fills the child picker.
 * Selecting an item launches the embedded function and stores its task id in the item's UIPGuid.
 * When that child process pushes objects back, the matching item is updated in place. The create
 * button asks the subclass for a new item and puts it at the top. The selection handler is
 * detached while the list is rebuilt or edited in code, so those changes do not relaunch
 * functions.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using log4net;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.Journal;
using System.ServiceModel;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Child.BM;
using System.Windows.Forms;
using PrireRel.ObdeRa.Parent.DL;
using System.Reflection;
using PrireRel.Framework;
using static PrireRel.Framework.Statics;
using PrireRel.Data;

namespace PrireRel.ObdeRa.Parent.UI.ParentSchemaWrapper
{
    /// <summary>
    /// Supplies the Cpr text given to the placeholder child appended to the child picker.
    /// </summary>
    public static class UnbornChild
    {
        public static string Ubc
        {
            get
            {
                return "Ufødt barn";
            }
        }
    }

    public abstract class ParentSchemaWrapperUIP : BaseUIP
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        protected ParentObject parentObject;
        private ParentSchemaWrapperControl ctrl;
        private string embeddedSchemaFunctionId;
        private ParentSchemaWrapperListItem lastJSSelected;
        /// <summary>
        /// Supplied by subclasses: the existing schema items for the parent, in any order, because
        /// PopulateExistingSchemaList sorts them.
        /// </summary>
        protected abstract IEnumerable<ParentSchemaWrapperListItem> GetSchemaListItems(ParentObject parentObject);

        /// <summary>
        /// May return null, in which case the create button adds nothing to the list.
        /// </summary>
        protected abstract ParentSchemaWrapperListItem CreateNew(IEnumerable<ParentSchemaWrapperListItem> existingItems, ChildObject childObject, ParentObject parentObject);


        protected ParentSchemaWrapperListItem CreateSchemaListItem(PrireRel.ObdeRa.Child.DL.ChildObject child, GenericOneItemManager genericOneItemManager,
            JournalSchemaCourseObject course)
        {
            return new ParentSchemaWrapperListItem(child, genericOneItemManager, course, embeddedSchemaFunctionId);
        }

        protected ParentSchemaWrapperListItem CreateSchemaListItem(PrireRel.ObdeRa.Child.DL.ChildObject child, GenericOneItemManager genericOneItemManager,
            JournalSchemaCourseObject course, bool newSchema)
        {
            return new ParentSchemaWrapperListItem(child, genericOneItemManager, course, embeddedSchemaFunctionId, newSchema);
        }

        /// <summary>
        /// IsSingleMode reads whether the child picker is hidden, so after this call the create
        /// button no longer requires a selected child.
        /// </summary>
        protected void ConfigureSingleMode()
        {
            ctrl.comboBoxChildSelector.Visible = false;
            ctrl.labelCpr.Visible = false;
            ctrl.buttonCreate.Enabled = true;
        }

        private bool IsSingleMode
        {
            get { return !ctrl.comboBoxChildSelector.Visible; }
        }

        public ParentSchemaWrapperUIP(string functionId, string functionName, string embeddedSchemaFunctionId)
        {
            FunctionID = functionId;
            FunctionName = functionName;
            this.embeddedSchemaFunctionId = embeddedSchemaFunctionId;
        }

        #region UIP
        public override void startFunction()
        {
            startFunction(null);
        }
        /// <summary>
        /// Throws when args is null or lacks a parentObject entry. Order matters: the list is
        /// filled before the selection handler is attached, and index 0 is selected only
        /// afterwards, so that this selection launches the first schema's function.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            if (args == null)
            {
                throw new System.InvalidOperationException("This UIP expects a parent object to be passed in.");
            }
            if (!args.Contains("parentObject"))
            {
                throw new System.InvalidOperationException("This UIP expects a parent object to be passed in.");
            }
            parentObject = (ParentObject)args["parentObject"];

            ctrl = new ParentSchemaWrapperControl();

            MainControl = ctrl;
            ctrl.buttonCreate.Click += new System.EventHandler(this.buttonCreate_Click);            

            // populate schema list items of this particular schema
            PopulateExistingSchemaList();

            ctrl.listBoxSchemas.SelectedValueChanged += new System.EventHandler(this.listBoxSchemas_SelectedValueChanged);


            // set the selected item of the list
            if (ctrl.listBoxSchemas.Items.Count > 0)
            {
                ctrl.listBoxSchemas.SelectedIndex = 0;
            }

            populateChildSelectorCombo();

            // Keeps the child picker in step with the parent; Dispose removes this subscription.
            parentObject.Changed += ParentObject_Changed;
        }

        private void ParentObject_Changed(object sender, DataObjectChangedEventArgs e)
        {
            populateChildSelectorCombo();
        }
        #endregion

        /// <summary>
        /// Undated items compare greater than dated ones, so after the ascending sort and Reverse
        /// they come first, followed by dated items newest first. For example, dates Jan 5, none
        /// and Mar 1 sort to Jan 5, Mar 1, none and reverse to none, Mar 1, Jan 5. The list box
        /// displays each item through TitelAndDocumentedDate.
        /// </summary>
        private void PopulateExistingSchemaList()
        {
            List<ParentSchemaWrapperListItem> items = new List<ParentSchemaWrapperListItem>();
            items.AddRange(GetSchemaListItems(parentObject));          

            items.Sort(delegate(ParentSchemaWrapperListItem p1, ParentSchemaWrapperListItem p2)
            {
                if(!p1.Documented.HasValue)
                {
                    return p2.Documented.HasValue ? 1 : 0;
                }
                if(!p2.Documented.HasValue)
                {
                    return -1;
                }
                return p1.Documented.Value.CompareTo(p2.Documented.Value);
            });
            items.Reverse();
            ctrl.listBoxSchemas.DisplayMember = "TitelAndDocumentedDate";
            ctrl.listBoxSchemas.Items.AddRange(items.ToArray());
        }

        /// <summary>
        /// Children are ordered youngest first by reversing an ascending birthDate sort, and a
        /// placeholder child with ChildId 0 is appended last. When a parent is present, the
        /// placeholder guarantees at least one entry, so the picker and the create button end up
        /// enabled.
        /// </summary>
        private void populateChildSelectorCombo()
        {
            if (parentObject != null)
            {
                List<ChildObject> children = new List<ChildObject>(GetChildren(parentObject));                
                children.Sort(delegate(ChildObject p1, ChildObject p2)
                {
                    return p1.birthDate.CompareTo(p2.birthDate);
                });
                children.Reverse();                
                children.Add(new ChildObject() { Cpr = UnbornChild.Ubc, ChildId = 0 });
                ctrl.comboBoxChildSelector.Populate(children, "CprMassaged", "childId");
            }

            bool enabled = ctrl.comboBoxChildSelector.Items.Count > 0;
            ctrl.comboBoxChildSelector.Enabled = enabled;
            ctrl.buttonCreate.Enabled = enabled;          
        }

        /// <summary>
        /// Subclasses can override this to offer a different set of children to the picker.
        /// </summary>
        protected virtual IEnumerable<ChildObject> GetChildren(ParentObject parent)
        {
            return parentObject.ChildrenObjects;
        }

        /// <summary>
        /// In single mode no child is required, so child may be null when it is passed to
        /// CreateNew. Inserting and selecting the new item at index 0 fires the selection handler,
        /// which launches its function.
        /// </summary>
        private void buttonCreate_Click(object sender, System.EventArgs e)
        {
            if (!IsSingleMode && ctrl.comboBoxChildSelector.SelectedItem == null)
            {
                MessageBox.Show("Der skal vælges et Cpr nummer først.");
                return;
            }
            ChildObject child = (ChildObject)ctrl.comboBoxChildSelector.SelectedItem;
            ParentSchemaWrapperListItem item = CreateNew(GetExistingItems(), child, parentObject);
                
            if (item != null)
            {
                ctrl.listBoxSchemas.Items.Insert(0, item);
                ctrl.listBoxSchemas.SelectedItem = item;
            }
        }

        /// <summary>
        /// Copies the list box items into a new list, so callers get a snapshot rather than the
        /// live collection.
        /// </summary>
        private IEnumerable<ParentSchemaWrapperListItem> GetExistingItems()
        {
            List<ParentSchemaWrapperListItem> items = new List<ParentSchemaWrapperListItem>();
            foreach (ParentSchemaWrapperListItem item in ctrl.listBoxSchemas.Items)
            {
                items.Add(item);
            }
            return items;
        }

        /// <summary>
        /// Reselecting the item already shown does nothing, which avoids relaunching its function.
        /// Otherwise the right panel is cleared and the function is launched there with the child,
        /// parent, manager and, when a course exists, its diagnosis id. The returned task id is
        /// kept in UIPGuid so that uip_ObjectPush can find this item again.
        /// </summary>
        private void listBoxSchemas_SelectedValueChanged(object sender, System.EventArgs e)
        {
            ParentSchemaWrapperListItem selectedItem = (ParentSchemaWrapperListItem)((ListBox)sender).SelectedItem;

            if (lastJSSelected != null && lastJSSelected == selectedItem)
            {
                return;
            }

            ctrl.splitContainer1.Panel2.Controls.Clear();

            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs(selectedItem.FunctionID);
            args.FuncArgs.Add("childObject", selectedItem.ChildObject);
            args.FuncArgs.Add("parentObject", this.parentObject);
            args.FuncArgs.Add("businessManager", selectedItem.BM);

            if (selectedItem.Course != null)
            {
                args.FuncArgs.Add("diagnosisGepjId", selectedItem.Course.getJournalEntryObject().DiagnosisGepjId);
            }

            args.ViewPort = ctrl.splitContainer1.Panel2;
            base.OnFunctionLaunchRequest(this, args);

            selectedItem.UIPGuid = args.TaskID;

            Delegates.UIPObjectPushEventHandlerDelegate handler = new Delegates.UIPObjectPushEventHandlerDelegate(uip_ObjectPush);

            this.GetChildProcess(args.TaskID).ObjectPush += handler;

            lastJSSelected = selectedItem;
        }

        /// <summary>
        /// Pushes without a guid are ignored. When a guid is present, course and bm are expected
        /// too, and the item whose UIPGuid equals the pushed guid is updated.
        /// </summary>
        private void uip_ObjectPush(IUIProcess sender, ObjectPushEventArgs objects)
        {
            if (!objects.PushedObjects.Contains("guid"))
            {
                return;
            }
            Guid schemaJournalId = (Guid)objects.PushedObjects["guid"];
            JournalSchemaCourseObject course = (JournalSchemaCourseObject)objects.PushedObjects["course"];
            GenericOneItemManager bm = (GenericOneItemManager)objects.PushedObjects["bm"];

            ParentSchemaWrapperListItem itemToModify = null;
            foreach (ParentSchemaWrapperListItem item in ctrl.listBoxSchemas.Items)
            {
                if (item.UIPGuid.Equals(schemaJournalId))
                {
                    itemToModify = item;
                    break;
                }
            }

            if (itemToModify != null)
            {
                ParentSchemaWrapperListItem item = itemToModify;
                // Removing with a new delegate works because delegates with the same target and
                // method are equal. Detaching keeps the remove and insert below from launching the
                // function again.
                ctrl.listBoxSchemas.SelectedValueChanged -= new System.EventHandler(this.listBoxSchemas_SelectedValueChanged);
                int representedIndex = ctrl.listBoxSchemas.SelectedIndex;
                int index = ctrl.listBoxSchemas.Items.IndexOf(item);
                if (index != -1)
                {
                    // Removing and reinserting at the same index makes the list box show the
                    // recalculated text. Selection is restored only if this item was the selected
                    // one.
                    ctrl.listBoxSchemas.Items.RemoveAt(index);
                    item.BM = bm;
                    item.Course = course;
                    if (objects.PushedObjects.Contains("childObject"))
                    {
                        item.RecalcDocumented((ChildObject)objects.PushedObjects["childObject"]);
                    }
                    else
                    {
                        item.RecalcDocumented();
                    }
                    ctrl.listBoxSchemas.Items.Insert(index, item);

                    if (index == representedIndex)
                    {
                        ctrl.listBoxSchemas.SelectedIndex = index;
                    }
                    ctrl.listBoxSchemas.SelectedValueChanged += new System.EventHandler(this.listBoxSchemas_SelectedValueChanged);
                }
            }
        }

        /// <summary>
        /// Rebuilds the list only when no current item's child has the given EntityId.
        /// </summary>
        protected void RefreshSchemaListItemsIfChildIsMissing(int childId)
        {
            if (HasSchemaListItemWithChild(childId) == false)
            {
                RePopulateExistingSchemaListKeepSelected();
            }
        }

        private bool HasSchemaListItemWithChild(int childId)
        {
            foreach (ParentSchemaWrapperListItem item in GetExistingItems())
            {
                if (item.ChildObject.EntityId == childId)
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Remembers the selected item's ChildId, refills the list and selects the first item with
        /// that ChildId. The previous UIPGuid is copied onto the newly selected item, so pushes
        /// from the already running function still match it even if the refilled items do not carry
        /// it.
        /// </summary>
        private void RePopulateExistingSchemaListKeepSelected()
        {
            ctrl.listBoxSchemas.SelectedValueChanged -= new System.EventHandler(this.listBoxSchemas_SelectedValueChanged);

            int? childIdFromSelected = null;
            ParentSchemaWrapperListItem previousSelected = (ParentSchemaWrapperListItem)ctrl.listBoxSchemas.SelectedItem;

            if (ctrl.listBoxSchemas.SelectedItem != null)
            {
                ParentSchemaWrapperListItem selectedItem = (ParentSchemaWrapperListItem)ctrl.listBoxSchemas.SelectedItem;
                childIdFromSelected = selectedItem.ChildObject.ChildId;
            }

            ctrl.listBoxSchemas.Items.Clear();
            PopulateExistingSchemaList();

            if (childIdFromSelected.HasValue)
            {
                SelectSchemaItemWithChildId(childIdFromSelected.Value);
                if (ctrl.listBoxSchemas.SelectedItem != null)
                {
                    ((ParentSchemaWrapperListItem)ctrl.listBoxSchemas.SelectedItem).UIPGuid = previousSelected.UIPGuid;
                }
            }
            ctrl.listBoxSchemas.SelectedValueChanged += new System.EventHandler(this.listBoxSchemas_SelectedValueChanged);
        }

        private void SelectSchemaItemWithChildId(int childId)
        {
            foreach (ParentSchemaWrapperListItem item in ctrl.listBoxSchemas.Items)
            {
                if (item.ChildObject.ChildId == childId)
                {
                    ctrl.listBoxSchemas.SelectedItem = item;
                    break;
                }
            }
        }

        /// <summary>
        /// Unsubscribing stops the parent's Changed event from calling into this UIP after it is
        /// disposed.
        /// </summary>
        public override void Dispose()
        {
            base.Dispose();
            parentObject.Changed -= ParentObject_Changed;
        }
    }
}
