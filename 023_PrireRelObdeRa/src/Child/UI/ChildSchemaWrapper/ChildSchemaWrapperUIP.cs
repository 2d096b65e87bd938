/*
 * Holds the shared logic for a screen that lists a child's schemas and edits the selected one in
 * an embedded function. startFunction requires "childObject", builds the control, and fills the
 * list from the subclass's GetSchemaListItems with undated items first, then newest dated. It then
 * selects the first entry and fills the parent selector. Selecting an entry launches the embedded
 * schema function into the right panel, stores the launched task ID on the entry and listens for
 * that task's ObjectPush, which updates the entry in place. The create button hands the current
 * entries and chosen parent to the subclass's CreateNew and puts the result at the top.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using static PrireRel.Framework.Statics;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.ChildSchemaWrapper;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Delegates;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Person.DL;

namespace PrireRel.ObdeRa.Child.UI.ChildSchemaWrapper
{
    public abstract class ChildSchemaWrapperUIP
        : BaseUIP
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        private ChildObject childObject;
        private ChildSchemaWrapperControl ctrl;
        private string embeddedSchemaFunctionId;
        internal ChildSchemaWrapperListItem lastJSSelected;
        private bool singleModeConfigured;

        /// <summary>
        /// The order of returned items does not matter, since PopulateExistingSchemaList sorts
        /// them.
        /// </summary>
        protected abstract IEnumerable<ChildSchemaWrapperListItem> GetSchemaListItems(ChildObject parentObject);
        /// <summary>
        /// A null result means nothing is added. In single mode with nothing chosen, parentObject
        /// arrives as null.
        /// </summary>
        protected abstract ChildSchemaWrapperListItem CreateNew(IEnumerable<ChildSchemaWrapperListItem> existingItems, ParentObject parentObject, ChildObject childObject);

        /// <summary>
        /// The item carries embeddedSchemaFunctionId, which is the function launched when the item
        /// is selected.
        /// </summary>
        protected ChildSchemaWrapperListItem CreateSchemaListItem(ParentObject parent, GenericOneItemManager genericOneItemManager, JournalSchemaCourseObject course)
        {
            return new ChildSchemaWrapperListItem(parent, genericOneItemManager, course, embeddedSchemaFunctionId);
        }

        /// <summary>
        /// This touches ctrl, so it only works after startFunction has created the control. Hiding
        /// the combo makes IsSingleMode true, and the flag keeps the create button enabled even
        /// when populateParentSelectorCombo finds no parents.
        /// </summary>
        protected void ConfigureSingleMode()
        {
            ctrl.comboBoxParentSelector.Visible = false;
            ctrl.labelCpr.Visible = false;
            singleModeConfigured = true;
            ctrl.buttonCreate.Enabled = true;
        }

        /// <summary>
        /// This is read from the combo's visibility, not from singleModeConfigured.
        /// </summary>
        private bool IsSingleMode
        {
            get
            {
                return !ctrl.comboBoxParentSelector.Visible;
            }
        }

        public ChildSchemaWrapperUIP(string functionId, string functionName, string embeddedSchemaFunctionId)
        {
            this.FunctionID = functionId;
            this.FunctionName = functionName;
            this.embeddedSchemaFunctionId = embeddedSchemaFunctionId;
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        public override void startFunction(FunctionArguments args)
        {
            if (args == null || !args.Contains("childObject"))
            {
                throw new InvalidOperationException("This UIP expects a child object to be passed in.");
            }

            this.childObject = (ChildObject)args["childObject"];
            ctrl = new ChildSchemaWrapperControl();
            this.MainControl = ctrl;

            this.ctrl.buttonCreate.Click += new EventHandler(buttonCreate_Click);
            PopulateExistingSchemaList();
            // The selection handler is attached after the list is filled, so filling launches
            // nothing. Setting SelectedIndex to 0 afterwards does fire it, launching the first
            // item's function.
            this.ctrl.listBoxSchemas.SelectedValueChanged += new EventHandler(listBoxSchemas_SelectedValueChanged);
            if (this.ctrl.listBoxSchemas.Items.Count > 0)
            {
                this.ctrl.listBoxSchemas.SelectedIndex = 0;
            }
            populateParentSelectorCombo();
            // Any later change to the child rebuilds the parent selector.
            this.childObject.Changed += ChildObject_Changed;
        }

        private void ChildObject_Changed(object sender, PrireRel.Data.DataObjectChangedEventArgs e)
        {
            this.populateParentSelectorCombo();
        }

        /// <summary>
        /// The sort is ascending with undated items last, and Reverse then puts undated items first
        /// and newer dates before older ones. For example, January, March and undated become
        /// undated, March, January. Items are appended without clearing, so a refill must clear the
        /// list first, as RePopulateExistingSchemaListKeepSelected does.
        /// </summary>
        private void PopulateExistingSchemaList()
        {
            List<ChildSchemaWrapperListItem> sortedListItems = new List<ChildSchemaWrapperListItem>();
            sortedListItems.AddRange(this.GetSchemaListItems(childObject));
            sortedListItems.Sort((ChildSchemaWrapperListItem p1, ChildSchemaWrapperListItem p2) =>
            {
                // Items without a documented date count as larger than any dated item; two undated
                // items count as equal.
                if (!p1.Documented.HasValue) return p2.Documented.HasValue ? 1 : 0;
                if (!p2.Documented.HasValue) return -1;
                return p1.Documented.Value.CompareTo(p2.Documented.Value);
            });
            sortedListItems.Reverse();

            this.ctrl.listBoxSchemas.DisplayMember = "TitelAndDocumentedDate";
            this.ctrl.listBoxSchemas.Items.AddRange(sortedListItems.ToArray());
        }

        private void populateParentSelectorCombo()
        {
            if (childObject != null)
            {
                // Sorting by BirthDay and then reversing lists the youngest parent first. Each
                // parent is shown by CprMassaged with Id as its value.
                List<ParentObject> orderedListOfParents = new List<ParentObject>(this.GetParents(childObject));
                orderedListOfParents.Sort((ParentObject p1, ParentObject p2) =>
                {
                    return p1.BirthDay.CompareTo(p2.BirthDay);
                });
                orderedListOfParents.Reverse();
                PrireRel.Framework.Populator.Populate(ctrl.comboBoxParentSelector, orderedListOfParents, "CprMassaged", "Id");
            }
            // With no parents the selector is disabled, and so is the create button unless
            // ConfigureSingleMode has run, in which case the button stays enabled.
            var enabled = ctrl.comboBoxParentSelector.Items.Count > 0;
            ctrl.comboBoxParentSelector.Enabled = enabled;
            ctrl.buttonCreate.Enabled = enabled || singleModeConfigured;
        }

        /// <summary>
        /// By default there are no parents, so the selector and the create button stay disabled
        /// unless single mode was configured.
        /// </summary>
        protected virtual IEnumerable<ParentObject> GetParents(ChildObject child)
        {
            return new List<ParentObject>();
        }

        private void buttonCreate_Click(object sender, EventArgs e)
        {
            // In single mode the hidden combo is not checked, so SelectedItem may be null and is
            // passed on as the parent.
            if (!this.IsSingleMode && ctrl.comboBoxParentSelector.SelectedItem == null)
            {
                MessageBox.Show("Der skal vælges et Cpr nummer først.");
                return;
            }
            ParentObject fixedParent = (ParentObject)ctrl.comboBoxParentSelector.SelectedItem;

            ChildSchemaWrapperListItem newItem = this.CreateNew(GetExistingItems(), fixedParent, childObject);
            //if there is a new item, insert it first, and focus it.
            if (newItem != null)
            {
                // Inserting at index 0 and selecting the item fires the selection handler, which
                // launches the embedded function for the new item.
                this.ctrl.listBoxSchemas.Items.Insert(0, newItem);
                this.ctrl.listBoxSchemas.SelectedItem = newItem;
            }
        }

        private IEnumerable<ChildSchemaWrapperListItem> GetExistingItems()
        {
            List<ChildSchemaWrapperListItem> existingItems = new List<ChildSchemaWrapperListItem>();
            foreach (ChildSchemaWrapperListItem item in ctrl.listBoxSchemas.Items)
            {
                existingItems.Add(item);
            }
            return existingItems;
        }

        private void listBoxSchemas_SelectedValueChanged(object sender, EventArgs e)
        {
            ChildSchemaWrapperListItem item = (ChildSchemaWrapperListItem)((ListBox)sender).SelectedItem;
            // Reselecting the entry already shown does nothing. Any other selection clears the
            // right panel and launches a fresh task for the item.
            if (this.lastJSSelected != null && this.lastJSSelected == item)
                return;

            ctrl.splitContainer1.Panel2.Controls.Clear();
            LaunchFunctionEventAgrs eventArgs = new LaunchFunctionEventAgrs(item.FunctionID);
            eventArgs.FuncArgs.Add("parentObject", item.ParentObject);
            eventArgs.FuncArgs.Add("childObject", childObject);
            eventArgs.FuncArgs.Add("businessManager", item.BM);
            if (item.Course != null)
                eventArgs.FuncArgs.Add("diagnosisGepjId", item.Course.getJournalEntryObject().DiagnosisGepjId);
            eventArgs.ViewPort = ctrl.splitContainer1.Panel2;
            this.OnFunctionLaunchRequest(this, eventArgs);
            // The task ID is kept on the item so that later pushes from this task can be matched
            // back to it.
            item.UIPGuid = eventArgs.TaskID;


            UIPObjectPushEventHandlerDelegate eventHandler = new UIPObjectPushEventHandlerDelegate(this.uip_ObjectPush);
            // A new task and a new subscription are created on every change of selection.
            this.GetChildProcess(eventArgs.TaskID).ObjectPush += eventHandler;
            this.lastJSSelected = item;
        }

        /// <summary>
        /// Pushes without "guid" are ignored. Otherwise "course" and "bm" are expected too, and the
        /// item whose UIPGuid equals the pushed guid is updated. Items never launched keep
        /// Guid.Empty.
        /// </summary>
        protected virtual void uip_ObjectPush(IUIProcess sender, ObjectPushEventArgs objects)
        {
            if (!objects.PushedObjects.Contains("guid"))
                return;

            Guid taskId = (Guid)objects.PushedObjects["guid"];
            JournalSchemaCourseObject course = (JournalSchemaCourseObject)objects.PushedObjects["course"];
            GenericOneItemManager bm = (GenericOneItemManager)objects.PushedObjects["bm"];
            ChildSchemaWrapperListItem itemToUpdate = null;
            foreach (ChildSchemaWrapperListItem item in ctrl.listBoxSchemas.Items)
            {
                if (item.UIPGuid.Equals(taskId))
                {
                    itemToUpdate = item;
                    break;
                }
            }
            if (itemToUpdate != null)
            {
                ChildSchemaWrapperListItem item = itemToUpdate;
                // The handler is detached while the item is removed and reinserted, so neither
                // step relaunches the function. Reinserting makes the list show the recalculated
                // date text. Selection is restored only if the updated item was the selected one.
                this.ctrl.listBoxSchemas.SelectedValueChanged -= new EventHandler(listBoxSchemas_SelectedValueChanged);
                int oldSelected = this.ctrl.listBoxSchemas.SelectedIndex;
                int idxToUpdate = this.ctrl.listBoxSchemas.Items.IndexOf(item);
                if (idxToUpdate != -1)
                {
                    this.ctrl.listBoxSchemas.Items.RemoveAt(idxToUpdate);
                    item.BM = bm;
                    item.Course = course;
                    item.RecalcDocumented();
                    this.ctrl.listBoxSchemas.Items.Insert(idxToUpdate, item);
                    if (idxToUpdate == oldSelected)
                        this.ctrl.listBoxSchemas.SelectedIndex = idxToUpdate;
                    this.ctrl.listBoxSchemas.SelectedValueChanged += new EventHandler(listBoxSchemas_SelectedValueChanged);
                }
            }
        }
        /// <summary>
        /// childId is compared with each item's ParentObject.EntityId. The list is rebuilt only
        /// when no item matches.
        /// </summary>
        protected void RefreshSchemaListItemsIfChildIsMissing(int childId)
        {
            if (!HasSchemaListItemWithChild(childId))
                RePopulateExistingSchemaListKeepSelected();
        }
        private bool HasSchemaListItemWithChild(int childId)
        {
            foreach (ChildSchemaWrapperListItem item in GetExistingItems())
            {
                if (item.ParentObject.EntityId == childId)
                    return true;
            }
            return false;
        }

        private void RePopulateExistingSchemaListKeepSelected()
        {
            // The handler is detached so that clearing and reselecting launch nothing. The
            // selection is remembered by ParentObject.EntityId, and if no rebuilt item has that
            // id, nothing ends up selected.
            ctrl.listBoxSchemas.SelectedValueChanged -= new EventHandler(listBoxSchemas_SelectedValueChanged);
            int? selectedPropertyId = null;
            if (this.ctrl.listBoxSchemas.SelectedItem != null)
            {
                ChildSchemaWrapperListItem selectedItem = (ChildSchemaWrapperListItem)this.ctrl.listBoxSchemas.SelectedItem;
                selectedPropertyId = selectedItem.ParentObject.EntityId;
            }

            this.ctrl.listBoxSchemas.Items.Clear();
            PopulateExistingSchemaList();

            if (selectedPropertyId != null)
                this.SelectSchemaItemWithChildId(selectedPropertyId.Value);
            ctrl.listBoxSchemas.SelectedValueChanged += new EventHandler(listBoxSchemas_SelectedValueChanged);
        }

        private void SelectSchemaItemWithChildId(int childId)
        {
            foreach (ChildSchemaWrapperListItem item in this.ctrl.listBoxSchemas.Items)
            {
                if (item.ParentObject.EntityId == childId)
                {
                    this.ctrl.listBoxSchemas.SelectedItem = item;
                    break;
                }
            }
        }

        public override void Dispose()
        {
            base.Dispose();
            // This removes the subscription made in startFunction so the child no longer calls
            // back into this process.
            childObject.Changed -= ChildObject_Changed;
        }
    }

    /// <summary>
    /// One list entry ties a parent, its business manager and course, the task launched for it, and
    /// the date and user of its latest documentation.
    /// </summary>
    public class ChildSchemaWrapperListItem
    {
        private string schemaFunctionId;
        /// <summary>
        /// Both values stay null until a header supplies them or the new-schema constructor sets
        /// them.
        /// </summary>
        private DateTime? documented;
        private int? documentedBy;

        public ParentObject ParentObject { get; set; }
        public Guid UIPGuid { get; set; }
        public GenericOneItemManager BM { get; set; }
        public string FunctionID
        {
            get
            {
                return schemaFunctionId;
            }
        }
        public DateTime? Documented { get { return this.documented; } }
        public JournalSchemaCourseObject Course { get; set; }

        public ChildSchemaWrapperListItem(ParentObject parent, GenericOneItemManager genericOneItemManager, JournalSchemaCourseObject course, string embeddedSchemaFunctionId)
        {
            this.schemaFunctionId = embeddedSchemaFunctionId;
            this.BM = genericOneItemManager;
            this.ParentObject = parent;
            this.Course = course;
            ResolveDocumentedAndDocumentedByFromHeaderInfo(course, genericOneItemManager);
            this.UIPGuid = Guid.Empty;
        }

        /// <summary>
        /// The bool argument is not read. This overload marks the item as documented today by
        /// TMCUser.UserId instead of reading headers.
        /// </summary>
        public ChildSchemaWrapperListItem(ParentObject parent, GenericOneItemManager genericOneItemManager, JournalSchemaCourseObject course, string embeddedSchemaFunctionId, bool newSchema)
        {
            this.schemaFunctionId = embeddedSchemaFunctionId;
            this.BM = genericOneItemManager;
            this.ParentObject = parent;
            this.Course = course;

            this.documented = DateTime.Today;
            this.documentedBy = TMCUser.UserId;

            this.UIPGuid = Guid.Empty;
        }

        public void RecalcDocumented()
        {
            ResolveDocumentedAndDocumentedByFromHeaderInfo(this.Course, this.BM);
        }

        /// <summary>
        /// With a parent the text is CprMassaged, a tab, then the documented date as dd-MM-yyyy, or
        /// today's date if undated. Without a parent it is the date followed by " af: " and the
        /// documenting person's initials. It shows "?" if that person is not found, and the current
        /// user's initials if no documenter is set.
        /// </summary>
        public virtual string TitelAndDocumentedDate
        {
            get
            {
                if (ParentObject != null)
                    return ParentObject.CprMassaged + "\t" + ((documented.HasValue) ? documented.Value.ToString("dd-MM-yyyy") : DateTime.Now.ToString("dd-MM-yyyy"));
                string res = "";
                if (documented.HasValue)
                    res = documented.Value.ToString("dd-MM-yyyy");
                else
                    res = DateTime.Now.ToString("dd-MM-yyyy");
                if (documentedBy.HasValue)
                {
                    PersonObject person = (PersonObject)PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager.GetObjectByID(documentedBy.Value.ToString());
                    if (person != null)
                        res += " af: " + person.Initials;
                    else
                        res += " af: ?";
                }
                else
                    res += " af: " + TMCUser.Initials;
                return res;
            }
        }

        /// <summary>
        /// The last header returned is used. With no course or no headers the fields keep their
        /// previous values, so RecalcDocumented leaves the old date in place.
        /// </summary>
        private void ResolveDocumentedAndDocumentedByFromHeaderInfo(JournalSchemaCourseObject course, GenericOneItemManager bm)
        {
            if (course != null)
            {
                JournalSchemaDataHeaderObject[] headers = bm.getHeaders(course);
                if (headers.Length > 0)
                {
                    JournalSchemaDataHeaderObject header = headers[headers.Length - 1];
                    this.documented = header.DocumentedDate;
                    this.documentedBy = header.DocumentedBy;
                }
            }
        }
    }
}
