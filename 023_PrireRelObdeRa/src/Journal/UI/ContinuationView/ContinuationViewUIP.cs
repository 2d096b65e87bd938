/*
 * Shows and manages the continuation notes of one entity, which can be a parent, child,
 * institution, class or group. startFunction checks its arguments, builds the control and calls
 * PrepareData. PrepareData loads the lines through a ContinuationBusinessManager, collects their
 * distinct dates, and then, on the UI thread, DataReady fills the filter combos and the list and
 * wires the control's events. In class mode the class notes of related children are merged in, and
 * each child's manager is cached by child id so later status changes, opens and refreshes go to
 * the manager that owns the line. Every status handler checks all selected lines before changing
 * any of them, and DataChanged from any subscribed manager reloads the lines and filters the list
 * again.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using System.Text;
using System.Linq;
using log4net;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Interfaces;
using PrireRel.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Statics;
using static PrireRel.ObdeRa.Framework.Delegates;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Institution.DL;
using PrireRel.ObdeRa.Group.DL;
using PrireRel.ObdeRa.Relation.DL;
using PrireRel.ObdeRa.Print;

namespace PrireRel.ObdeRa.Journal.UI.ContinuationView
{
    /// <summary>
    /// An UIP for viewing a person (child or parent) continuation
    /// </summary>
    public class ContinuationViewUIP : BaseUIP
    {
        #region Class Level Declarations

        /// <summary>
        /// Child managers of a class, keyed by child id. GetContinuationLines fills this cache.
        /// GetContinuationBusinessManager and Ctrl_Open look up a class-note line's owner here by
        /// the line's getInstanceJeo().EntityId, and the dictionary indexer throws
        /// KeyNotFoundException if that id was never loaded. AddDataEventHandlers and
        /// RemoveDataEventHandlers subscribe and unsubscribe these managers together with contBM.
        /// </summary>
        Dictionary<int, ContinuationBusinessManager> childContinuationBusinessManagers = new Dictionary<int, ContinuationBusinessManager>();

        // UI for visning af kontinuationsnotater
        private enumContinuationUsageMode usageMode;
        /// <summary>
        /// Set only from a "consent" argument that holds a bool, otherwise it stays false. When
        /// true, fillListView keeps only lines whose diagnosis class is Consent or ConsentBVL, and
        /// the flag is passed on to F6005 launches.
        /// </summary>
        private bool showOnlyConsent;

        /// <summary>
        /// Cached from entityObject.EntityId in startFunction. It is the key for contBM, for the
        /// class-to-children lookup and for the masterId relation filter.
        /// </summary>
        private int entityId;
        private IEntity entityObject;
        private ctrlContinuationView ctrl;
        /// <summary>
        /// Manager for the viewed entity's own lines. It is recreated on every PrepareData and
        /// stays null until then, which is why the handler add and remove methods check it for
        /// null.
        /// </summary>
        private ContinuationBusinessManager contBM;
        /// <summary>
        /// Current unfiltered lines, own lines plus any children's class notes. fillListView
        /// filters this list and does not reload it, so callers must assign it before filling.
        /// </summary>
        private List<ContinuationItem> continuationLines;
        /// <summary>
        /// Distinct calendar dates of the loaded lines with the time of day removed, in order of
        /// first appearance. The date filter combo is built from it. Only PrepareData computes it.
        /// </summary>
        private List<DateTime> dates;
        /// <summary>
        /// Used with ISynchronizeInvoke.Invoke so that DataReady runs on the thread that owns the
        /// control.
        /// </summary>
        private delegate void DataReadyFunc();
        private delegate void CleanListViewItems();
        /// <summary>
        /// Lets fillListView marshal itself onto the list view's UI thread.
        /// </summary>
        private delegate void fillListViewDelegate();
        /// <summary>
        /// Logs relevant information
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger
            (System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        #endregion

        #region Constructors & Initialisation

        /// <summary>
        /// Default constructor, sets FunctionID and FunctionName properties
        /// </summary>
        public ContinuationViewUIP()
        {
            base.FunctionID = "F6000";
            base.FunctionName = "Free Text Continuation";
        }

        #endregion

        #region Transactors

        /// <summary>
        /// Starts that function, and sets up the requiredKeyValues
        /// </summary>
        public override void startFunction()
        {
            // Passing null to the overload makes it throw ArgumentException, so this function
            // cannot be started without arguments.
            this.startFunction(null);
        }

        /// <summary>
        /// Starts that function, and sets up the required KeyValues
        /// </summary>
        /// <param name="args">FunctionArguments to be passed to the function</param>
        public override void startFunction(FunctionArguments args)
        {
            // args are mandatory
            if (args == null)
            {
                // Both null arguments and a missing "entityObject" key fail here, before any
                // control is built.
                throw new ArgumentException("Freetext continuation cannot be called w/o arguments");
            }

            // find entity object.
            if (!args.Contains("entityObject"))
            {
                throw new ArgumentException("Freetext continuation is missing argument 'entityObject'");
            }
            // A direct cast, so a value that does not implement IEntity throws
            // InvalidCastException.
            entityObject = (IEntity)args["entityObject"];
            this.entityId = entityObject.EntityId;
            this.ctrl = new ctrlContinuationView();
            // The control stays disabled until DataReady has filled it and attached all handlers,
            // so the user cannot act on half-loaded data.
            this.ctrl.Enabled = false;
            this.MainControl = this.ctrl;

            // A missing "consent" key, a null value or a non-bool value each leave showOnlyConsent
            // at its default of false.
            if (args.Contains("consent"))
            {
                if (args["consent"] != null)
                {
                    if (args["consent"].GetType() == typeof(bool))
                    {
                        this.showOnlyConsent = (bool)args["consent"];
                    }
                }
            }

            // resolve entity from entityType of supplied argument.
            this.usageMode = this.ResolveEntityUsage();
            // Class columns are kept only in Class mode. Unknown, Parent, Child, Institution and
            // Group modes all lose them.
            if (this.usageMode != enumContinuationUsageMode.Class)
            {
                // we're not dealing with a class, remove 'class specific' columns!
                this.ctrl.RemoveClassSpecificColumns();

            }
            // For parents and children the send-to-related-persons button is hidden. It stays
            // visible for class, group and institution.
            if (entityObject.EntityType == EntityType.Parent || entityObject.EntityType == EntityType.Child)
            {
                // skjul knappen som sender til tilknyttede børn
                this.ctrl.buttonSendLinesToConnectedChildren.Visible = false;
            }


            //Viser jeo, den dør stille ellers med vilje
            this.ctrl.listViewLines.ListViewFormat = new ContinuationViewFormat(this.usageMode == enumContinuationUsageMode.Class);
            // With HideSelection false, the WinForms ListView keeps the selected rows highlighted
            // when focus moves elsewhere.
            this.ctrl.listViewLines.HideSelection = false;
            // Must run after usageMode is resolved, because GetContinuationLines decides from the
            // mode whether to merge in children's class notes.
            PrepareData();


        }

        #region Data/GUI

        /// <summary>
        /// PrepareData is responsible for preparing data for DataReady, who is responsible only for transfering data from the businesslayer
        /// to the dialog.
        /// </summary>
        private void PrepareData()
        {
            // Control implements ISynchronizeInvoke, so this reference is used to check whether
            // the data work ran off the UI thread.
            ISynchronizeInvoke ils = ctrl;

            // A new manager is created on each call, and later status changes for non-class-note
            // lines go through this instance.
            contBM = new ContinuationBusinessManager(entityId);
            // The lines must be loaded before the date list, because the dates are taken from
            // them.
            continuationLines = GetContinuationLines();

            dates = new List<DateTime>();

            // Duplicates are removed by date only. Two lines on the same day at 09:00 and 15:30
            // both reduce to that day at midnight and produce one combo entry.
            foreach (var item in continuationLines)
            {
                if (!dates.Contains(item.Date.Date))
                {
                    dates.Add(item.Date.Date);
                }
            }

            // DataReady touches controls, so it is invoked on the UI thread when PrepareData runs
            // elsewhere. Otherwise it is called directly.
            if (ils.InvokeRequired)
            {
                // Invoke is used because the EventHandler is invoked outside the main thread.
                ils.Invoke(new DataReadyFunc(this.DataReady), null);
            }
            else
            {
                DataReady();
            }

        }

        /// <summary>
        /// Returns the entity's own lines. In Class mode it also appends the ClassNote lines of
        /// every child related to the class, creating and caching a manager for each child it has
        /// not seen before.
        /// </summary>
        private List<ContinuationItem> GetContinuationLines()
        {
            var result = contBM.getContinuationLines();
            if (this.usageMode == enumContinuationUsageMode.Class)
            {
                // if we're dealing w/ a class, we need to lookup the related children 
                // and add any class specific notes found.

                var childIds = RelationHelper.GetChildIdsFromClassId(entityId);

                // Cached managers are reused, so existing DataChanged subscriptions and later
                // lookups by child id point at the same instance that produced the line.
                foreach (int childId in childIds)
                {

                    ContinuationBusinessManager childCbm;
                    if (childContinuationBusinessManagers.ContainsKey(childId))
                    {
                        childCbm = childContinuationBusinessManagers[childId];
                    }
                    else
                    {
                        // A newly created child manager has no DataChanged handler until the
                        // caller runs AddDataEventHandlers.
                        childCbm = new ContinuationBusinessManager(childId);
                        childContinuationBusinessManagers[childId] = childCbm;
                    }

                    var items = childCbm.getContinuationLines();

                    foreach (var item in items)
                    {
                        // Only class notes are merged. A child's other lines stay out of the class
                        // view.
                        if (item.ContinuationType == enumContinuationType.ClassNote)
                        {
                            result.Add(item);
                        }
                    }

                }
            }
            return result;
        }

        /// <summary>
        /// Rebuilds the list from continuationLines by applying, in order, the consent, person,
        /// category and date filters, then the status checkboxes. A line is shown only if its
        /// status matches a checked box. Afterwards the first row is selected.
        /// </summary>
        private void fillListView()
        {
            log.Debug("fillListView running");
            // When called from a non-UI thread it re-invokes itself on the list view's thread and
            // does nothing more on the calling thread.
            if (this.ctrl.listViewLines.InvokeRequired)
            {
                this.ctrl.listViewLines.Invoke(new fillListViewDelegate(this.fillListView));
            }
            else
            {
                // Clearing first means each call shows only the lines that pass the current
                // filters, never the previous result.
                this.ctrl.listViewLines.Items.Clear();
                var contItems = new ArrayList();
                foreach (var item in continuationLines)
                {
                    // A line passes this filter if consent mode is off or its diagnosis class is
                    // one of the two consent categories.
                    if (this.showOnlyConsent
                        && item.getInstanceJeo().DiagnosisClassId != PrireRel.ObdeRa.Journal.BM.ContinuationItem.continuationCategoryToDiagnoseId(enumContinuationCategory.Consent) &&
                            item.getInstanceJeo().DiagnosisClassId != PrireRel.ObdeRa.Journal.BM.ContinuationItem.continuationCategoryToDiagnoseId(enumContinuationCategory.ConsentBVL
                        ))
                    {
                        continue;
                    }

                    // Index 0 means no person filter. The (object) cast makes this a reference
                    // comparison, so a line passes only if its Creator is the very object selected
                    // in the combo.
                    if (this.ctrl.ComboBoxHealthcarePerson.SelectedIndex > 0 && (object)item.Creator != this.ctrl.ComboBoxHealthcarePerson.SelectedItem)
                    {
                        continue;
                    }

                    // The category filter compares the line's category string with the combo text.
                    if (this.ctrl.ComboBoxCategory.SelectedIndex > 0 &&
                        item.ContinuationCategoryAsString != this.ctrl.ComboBoxCategory.Text)
                    {
                        continue;
                    }
                    // Index 0 means all dates.
                    if (this.ctrl.ComboBoxDatePicker.SelectedIndex > 0)
                    {
                        string dateString = this.ctrl.ComboBoxDatePicker.Text;
                        // The text is in the dd/MM-yyyy form written by DataReady. Characters 0–1
                        // are the day, 3–4 the month and 6–9 the year, and only those positions
                        // are read.
                        DateTime selected = new DateTime(int.Parse(dateString.Substring(6, 4)), int.Parse(dateString.Substring(3, 2)), int.Parse(dateString.Substring(0, 2)));
                        // Both sides are compared as dates with no time, so any line from the
                        // chosen day passes.
                        if (item.Date.Date != selected.Date)
                        {
                            continue;
                        }
                    }

                    log.Debug(item.ContinuationCategoryAsString);
                    if (item.ContinuationCategoryAsString.ToLower().Contains("samtykke"))
                    {
                        log.Debug(item.ContinuationCategoryAsString);
                    }
                    // && binds tighter than ||, so each checkbox pairs with its own status code. A
                    // line whose status is none of these five, or whose box is unchecked, is
                    // dropped.
                    if (this.ctrl.checkBoxFilterStatusStarted.Checked && item.getInstanceJeo().DiagnosisStatusClassId == DiagnoseStatus.STARTED.SKSCode
                            || this.ctrl.checkBoxFilterStatusCompleted.Checked && item.getInstanceJeo().DiagnosisStatusClassId == DiagnoseStatus.COMPLETED.SKSCode
                            || this.ctrl.checkBoxFilterStatusStopped.Checked && item.getInstanceJeo().DiagnosisStatusClassId == DiagnoseStatus.ADM_STOPPED.SKSCode
                            || this.ctrl.checkBoxFilterStatusCancelled.Checked && item.getInstanceJeo().DiagnosisStatusClassId == DiagnoseStatus.CANCELLED.SKSCode
                            || this.ctrl.checkBoxFilterStatusReplaced.Checked && item.getInstanceJeo().DiagnosisStatusClassId == DiagnoseStatus.REPLACED.SKSCode)
                    {
                        contItems.Add(item);
                    }
                }

                // Only the lines collected in contItems reach the list view.
                ctrl.listViewLines.Populate(contItems);

                // Selecting the first row happens only when something passed the filters. An empty
                // result leaves nothing selected.
                if (this.ctrl.listViewLines.Items.Count > 0)
                {
                    this.ctrl.listViewLines.Items[0].Selected = true;
                }
            }
        }

        /// <summary>
        /// Notifies the UIP that it's data is ready and thus the UI dialog
        /// can be populated w/ the data. This function is called from PrepareData when all data has been prepared.
        /// </summary>
        private void DataReady()
        {

            // Fills the person filter from the active persons, with "Alle" as the no-filter choice
            // that fillListView recognises by a SelectedIndex of 0.
            PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)).Populate(ctrl.ComboBoxHealthcarePerson, "Name", "Alle");

            log.Debug("Data is now ready. Lets fill the list");

            // The date combo is rebuilt with "Alle" at index 0, followed by one entry per distinct
            // date in the format fillListView parses back.
            this.ctrl.ComboBoxDatePicker.Items.Clear();
            this.ctrl.ComboBoxDatePicker.Items.Add("Alle");
            foreach (var item in dates)
            {
                this.ctrl.ComboBoxDatePicker.Items.Add(item.ToString("dd/MM-yyyy"));
            }
            this.ctrl.ComboBoxDatePicker.SelectedIndex = 0;
            // The category combo is reset to index 0, which fillListView treats as no category
            // filter.
            this.ctrl.ComboBoxCategory.SelectedIndex = 0;

            // The first fill runs before the control's FilterList handler is attached just below.
            fillListView();

            // Managers are subscribed only after the first fill, so DataChanged reloads apply to
            // lines that are already on screen.
            AddDataEventHandlers();

            // attach event handlers
            ctrl.Open += this.Ctrl_Open;
            ctrl.Add += new EventHandler(ctrl_Add);
            ctrl.PrintSelected += new EventHandler(ctrl_PrintSelected);
            ctrl.PrintAll += new EventHandler(ctrl_PrintAll);

            ctrl.ChangeStatus += new EventHandler<StatusChangeEventArgs>(ctrl_ChangeStatus);
            ctrl.SendLinesToConnectedChildren += new EventHandler(ctrl_SendLinesToConnectedChildren);
            ctrl.PreviewItem += new EventHandler(ctrl_PreviewItem);
            ctrl.FilterList += new EventHandler(ctrl_FilterList);
            // Marks the list's first column as holding DateTime values.
            ctrl.listViewLines.SetColumnType(ctrl.listViewLines.ColumnHeaders()[0], typeof(DateTime));

            // The control is enabled only now, with data loaded and every handler wired.
            ctrl.Enabled = true;

            // Printing a note stays off until ctrl_PreviewItem sees a selection.
            ctrl.buttonPrintNote.Enabled = false;

            ctrl.UndoStatusChange += this.Ctrl_UndoStatusChange;

            ctrl.Confirm += this.Ctrl_Confirm;
            ctrl.Reject += this.Ctrl_Reject;

            ctrl.End += this.Ctrl_End;
            ctrl.CancelEnded += this.Ctrl_CancelEnded;
        }

        /// <summary>
        /// Eventhandler, invoked when status has changed
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        void ctrl_ChangeStatus(object sender, StatusChangeEventArgs e)
        {
            //hvis noget af status er fejlmarkeret, gør intet
            foreach (ContinuationItem ci in e.ContinuationItems)
            {
                // Only STARTED or COMPLETED lines may change status. One line in any other status
                // shows a message and aborts the whole batch before anything is changed.
                if (ci.getInstanceJeo().DiagnosisStatusClassId == DiagnoseStatus.COMPLETED.SKSCode ||
                    ci.getInstanceJeo().DiagnosisStatusClassId == DiagnoseStatus.STARTED.SKSCode)
                {
                    // Ok
                }
                else
                {
                    MessageBox.Show("En eller flere af de valgte kontinuationslinier er allerede fejlmarkeret/tilrettet, og kan defor ikke ændres igen.");
                    return;
                }
            }

            foreach (ContinuationItem ci in e.ContinuationItems)
            {
                // Each line is sent to the manager that owns it through SetStatus.
                this.SetStatus(ci, e.NewStatus);
            }

        }

        /// <summary>
        /// All three SetStatus overloads pick the owning manager through
        /// GetContinuationBusinessManager, so class notes are written through the child's manager.
        /// </summary>
        private void SetStatus(ContinuationItem ci, DiagnoseStatus status)
        {
            ContinuationBusinessManager InstantiatedContinuationBusinessManager = this.GetContinuationBusinessManager(ci);
            InstantiatedContinuationBusinessManager.SetDiagnoseStatus(ci, status);
        }

        /// <summary>
        /// In Class mode a ClassNote line belongs to the child's cached manager, found by the
        /// line's entity id. Every other line goes to contBM.
        /// </summary>
        private ContinuationBusinessManager GetContinuationBusinessManager(ContinuationItem ci)
        {
            ContinuationBusinessManager InstantiatedContinuationBusinessManager;
            if (this.usageMode == enumContinuationUsageMode.Class && ci.ContinuationType == enumContinuationType.ClassNote)
            {
                InstantiatedContinuationBusinessManager = this.childContinuationBusinessManagers[ci.getInstanceJeo().EntityId];
            }
            else
            {
                InstantiatedContinuationBusinessManager = contBM;
            }
            return InstantiatedContinuationBusinessManager;
        }

        /// <summary>
        /// Changes only the intervention status, through the owning manager.
        /// </summary>
        private void SetStatus(ContinuationItem ci, InterventionStatus status)
        {
            ContinuationBusinessManager InstantiatedContinuationBusinessManager = this.GetContinuationBusinessManager(ci);

            InstantiatedContinuationBusinessManager.SetInterventionStatus(ci, status);
        }

        /// <summary>
        /// Changes the diagnosis and intervention status in one manager call. Note that the
        /// argument order differs from this method's parameters.
        /// </summary>
        private void SetStatus(ContinuationItem ci, InterventionStatus interventionStatus, DiagnoseStatus diagnoseStatus)
        {
            ContinuationBusinessManager InstantiatedContinuationBusinessManager = this.GetContinuationBusinessManager(ci);
            InstantiatedContinuationBusinessManager.SetDiagnoseAndInterventionStatus(ci, diagnoseStatus, interventionStatus);
        }

        /// <summary>
        /// Resolves the current entity usage mode.
        /// </summary>
        /// <returns></returns>
        private enumContinuationUsageMode ResolveEntityUsage()
        {
            // Stays Unknown for any entity type not listed below. Unknown mode then behaves like a
            // non-class view with no person list passed to F6005.
            enumContinuationUsageMode result = enumContinuationUsageMode.Unknown;
            if (this.entityObject.EntityType == EntityType.Parent)
            {
                result = enumContinuationUsageMode.Parent;
            }
            else if (this.entityObject.EntityType == EntityType.Child)
            {
                result = enumContinuationUsageMode.Child;
            }
            else if (this.entityObject.EntityType == EntityType.Institution)
            {
                result = enumContinuationUsageMode.Institution;
            }
            else if (this.entityObject.EntityType == EntityType.Class)
            {
                result = enumContinuationUsageMode.Class;
            }
            else if (this.entityObject.EntityType == EntityType.Group)
            {
                result = enumContinuationUsageMode.Group;
            }


            return result;
        }

        /// <summary>
        /// Data has changed, lets refresh the view.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void contBM_DataChanged(object sender, EventArgs e)
        {
            // Handlers are removed before reloading because AddDataEventHandlers subscribes every
            // cached manager again. Without the removal, existing managers would get the handler
            // twice and each change would trigger duplicate refreshes.
            this.RemoveDataEventHandlers();
            continuationLines = GetContinuationLines();
            AddDataEventHandlers();

            fillListView();
        }

        /// <summary>
        /// Lets start the UIP for creating a new continuation.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ctrl_Add(object sender, EventArgs e)
        {
            // Lanch UIP for editing a continuation item
            var launchFunctEventArgs = new LaunchFunctionEventAgrs("F6005");

            // Starts F6005 with the current mode, the consent flag, the entity and contBM. A new
            // note is therefore written through the entity's own manager, also in Class mode.
            launchFunctEventArgs.FuncArgs["usageMode"] = usageMode;
            launchFunctEventArgs.FuncArgs["showOnlyConsent"] = showOnlyConsent;
            launchFunctEventArgs.FuncArgs["entityId"] = entityId;
            launchFunctEventArgs.FuncArgs["entityObject"] = entityObject;
            launchFunctEventArgs.FuncArgs["cbm"] = contBM;


            // special access pr. context
            switch (usageMode)
            {
                // Only Child and Parent modes pass the entity as a one-item person list. Other
                // modes pass neither key.
                case enumContinuationUsageMode.Child:
                    ChildObject child = (ChildObject)entityObject;
                    launchFunctEventArgs.FuncArgs["children"] = new List<ChildObject>() { child };
                    break;
                case enumContinuationUsageMode.Parent:
                    ParentObject parent = (ParentObject)entityObject;
                    launchFunctEventArgs.FuncArgs["parents"] = new List<ParentObject>() { parent };
                    break;
            }

            // Raises the launch request to the hosting framework instead of opening the edit
            // function directly.
            OnFunctionLaunchRequest(this, launchFunctEventArgs);
        }

        /// <summary>
        /// Print selected items.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ctrl_PrintSelected(object sender, EventArgs e)
        {
            var continuationsToPrint = new List<ContinuationItem>();

            // Lines with REPLACED status are left out of a selection print. If nothing remains, no
            // print call is made.
            foreach (ContinuationItem item in ctrl.listViewLines.SelectedObjectsOfType<ContinuationItem>())
            {
                if (item.getInstanceJeo().DiagnosisStatusClassId != DiagnoseStatus.REPLACED.SKSCode)
                {
                    continuationsToPrint.Add(item);
                }
            }

            if (continuationsToPrint.Count > 0)
            {
                PrintHelper.PrintContinuations(continuationsToPrint.ToArray());
            }
        }

        /// <summary>
        /// Print all items.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ctrl_PrintAll(object sender, EventArgs e)
        {
            // Prints every ContinuationItem in the list view, which means the lines left by the
            // current filters, without the REPLACED check used for selection prints.
            PrintHelper.PrintContinuations(ctrl.listViewLines.ObjectsOfType<ContinuationItem>());
        }

        /// <summary>
        /// Open the current item for editing/viewing
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void Ctrl_Open(object sender, OpenEventArgs e)
        {
            // One F6005 edit launch is raised for each selected line.
            foreach (ContinuationItem item in e.continuationItems)
            {
                // Lanch UIP for editing a continuation item
                var launchFunctEventArgs = new LaunchFunctionEventAgrs("F6005");
                launchFunctEventArgs.FuncArgs["originalContinuationItem"] = item;
                launchFunctEventArgs.FuncArgs["usageMode"] = usageMode;
                launchFunctEventArgs.FuncArgs["entityObject"] = entityObject;
                launchFunctEventArgs.FuncArgs["showOnlyConsent"] = showOnlyConsent;
                launchFunctEventArgs.FuncArgs["comboDisable"] = true;
                // Saving is allowed only if AllowSave(item, true) passes and the line is COMPLETED
                // or STARTED. Otherwise disableSave is true.
                launchFunctEventArgs.FuncArgs["disableSave"] = !(ContinuationHelper.AllowSave(item, true) && (item.getInstanceJeo().DiagnosisStatusClassId == DiagnoseStatus.COMPLETED.SKSCode || item.getInstanceJeo().DiagnosisStatusClassId == DiagnoseStatus.STARTED.SKSCode));
                // This flag depends only on AllowSave, not on the line's status.
                launchFunctEventArgs.FuncArgs["comboBoxTypeDisableBecauseOf24HourRule"] = !ContinuationHelper.AllowSave(item, true);
                // Uses the same owner choice as GetContinuationBusinessManager, so an edited class
                // note is saved through the child's manager.
                if (usageMode == enumContinuationUsageMode.Class && item.ContinuationType == enumContinuationType.ClassNote)
                {
                    launchFunctEventArgs.FuncArgs["cbm"] = this.childContinuationBusinessManagers[item.getInstanceJeo().EntityId];
                }
                else
                {
                    launchFunctEventArgs.FuncArgs["cbm"] = contBM;
                }

                // Each launch gets its own argument set, so opening several lines starts
                // independent edit functions.
                OnFunctionLaunchRequest(this, launchFunctEventArgs);
            }


        }

        private void UpdateContinuationItem(ContinuationItem ci)
        {
            this.RemoveDataEventHandlers();
            if (usageMode == enumContinuationUsageMode.Class && ci.ContinuationType == enumContinuationType.ClassNote)
            {
                this.childContinuationBusinessManagers[ci.getInstanceJeo().EntityId].update(ci);
            }
            else
            {
                this.contBM.update(ci);
            }
            this.fillListView();
            this.AddDataEventHandlers();
        }

        /// <summary>
        /// Preview current item.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ctrl_PreviewItem(object sender, EventArgs e)
        {
            // With a selection, the texts of all selected lines are shown and note printing is
            // enabled. With none, both are cleared.
            if (this.ctrl.listViewLines.SelectedItems.Count > 0)
            {
                this.ctrl.buttonPrintNote.Enabled = true;

                StringBuilder builder = new StringBuilder();

                foreach (ContinuationItem item in ctrl.listViewLines.SelectedObjectsOfType<ContinuationItem>())
                {
                    // A blank line is placed between texts. For two lines A and B the box shows A,
                    // an empty line, then B, with no separator before the first.
                    if (builder.Length > 0)
                    {
                        builder.Append(Environment.NewLine);
                        builder.Append(Environment.NewLine);
                    }
                    builder.Append(item.Text);
                }

                ctrl.TextBoxText.Text = builder.ToString();
            }
            else
            {
                this.ctrl.buttonPrintNote.Enabled = false;
                this.ctrl.TextBoxText.Text = "";
            }
        }

        /// <summary>
        /// Filter list based on searchTerm
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ctrl_FilterList(object sender, EventArgs e)
        {
            // Filtering reuses the cached continuationLines and does not reload from the managers.
            log.Debug("FilterList called");

            fillListView();
        }

        /// <summary>
        /// Bulk - send notes to the entities that are related to the current entity
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ctrl_SendLinesToConnectedChildren(object sender, EventArgs e)
        {
            log.Debug("user requested to send continuation notes to the entity's children");

            // At least one selected line is required before any recipients are looked up.
            if (this.ctrl.listViewLines.SelectedItems.Count == 0)
            {
                log.Debug("no lines");
                MessageBox.Show(ctrl, "Der skal vælges en eller flere linier.");
                return;
            }
            log.Debug(this.ctrl.listViewLines.SelectedItems.Count + " lines selected");

            // construct notes (text) with a reference to the current entity
            var noteTemplate = GetContinuationNoteTemplate(this.entityObject);

            // A deferred query. Each enumeration reads the list view's current selection and
            // formats every line's text into the entity's note template, so each recipient
            // receives one note per selected line. The template call just before it throws
            // ApplicationException for Child and any other type without a template.
            var notes = from lsvi in this.ctrl.listViewLines.SelectedItems.OfType<ListViewItem>()
                        let contItem = (ContinuationItem)lsvi.Tag
                        select string.Format(noteTemplate, contItem.Text);


            // if entityType is Child or Parent, add continuation notes to identified person
            if (entityObject.EntityType == EntityType.Parent)
            {

                // Parent branch: the notes go straight to all of the parent's children, with no
                // recipient dialog.
                log.Debug("Parent mode!, id=" + entityId);
                ParentObject parent = (ParentObject)this.entityObject;

                // A parent with no children gets a message, and nothing is sent.
                if (parent.ChildrenObjects.Count == 0)
                {
                    log.Debug("no children for parent");
                    MessageBox.Show(ctrl, "Kunne ikke finde nogen børn.");
                    return;
                }

                // notes multiple persons
                TMCStatusMessageHandler.SetStatusMessage("Afsender til børn.", true);
                try
                {
                    // The wait cursor is set back to the arrow in finally, even if adding the
                    // notes throws.
                    Cursor.Current = Cursors.WaitCursor;

                    this.AddContinuationNotesToPersons(notes, parent.ChildrenObjects);
                }
                finally
                {
                    Cursor.Current = Cursors.Arrow;
                }
            }
            else
            {
                // also identify entity collective entities (class, group, institution)
                log.Debug("class/group/institution mode (using masterid)!, id=" + entityId);

                // get a list of relations, that are connected to the master entity
                var filter = new SingleFieldFilter("masterId", entityId.ToString());
                // Loads every relation whose masterId equals this entity's id, given as a string.
                DataList result = PrireRel.ObdeRa.Data.DataManagerFactory.entityRelationDataManager.GetDataList(filter);

                // With no relations, the user is told and the dialog is not launched.
                if (result.Count == 0)
                {
                    log.Debug("no children OR parents for relation");
                    MessageBox.Show(ctrl, "Kunne ikke finde nogen tilnyttede personer.");
                    return;
                }


                // to save time, get the childids
                var childIds = from ero in result.OfType<EntityRelationObject>()
                               select ero.SlaveId;

                // The same SlaveId values are used as both child ids and parent ids. Each id is
                // found by whichever data manager holds it, and both result lists are combined
                // into one candidate list.
                List<ChildObject> children = DataManagerFactory.childDataManager.GetDataList(new SingleFieldMultiValueFilter("childId", childIds)).ToList<ChildObject>();

                List<ParentObject> parents = DataManagerFactory.parentDataManager.GetDataList(new SingleFieldMultiValueFilter("parentId", childIds)).ToList<ParentObject>();

                var persons = new List<IPerson>();
                persons.AddRange(children);
                persons.AddRange(parents);

                //linjer er valgt
                //Lanch UIP for at vælge en gruppe af modtagere af linjerne.
                LaunchFunctionEventAgrs launchFunctEventArgs = new LaunchFunctionEventAgrs("F6110");
                //denne funktion har to argumenter, en liste med personer og en grupperings funktionsargumenterne skal kunne noteres som key-value par
                launchFunctEventArgs.FuncArgs.Add("persons", persons);
                // F6110 receives the candidate persons and a title, and is asked to return its
                // function arguments so the notes come back with the result.
                launchFunctEventArgs.FuncArgs.Add("title", "Vælg modtagere af kontinuationsnotat");

                //og noget der siger at et return af funktionsargumenter forventes
                launchFunctEventArgs.FuncArgs.Add("PLEASE_RETURN_FUNCTION_ARGS", true.ToString());
                //og lineItems
                launchFunctEventArgs.FuncArgs.Add("notes", notes);

                // AddNotesToSelectedPersons runs as the callback when F6110 completes.
                launchFunctEventArgs.CallBackDelegate = new UIPCallBackDelegate(AddNotesToSelectedPersons);
                //Launch and wait for result.
                OnFunctionLaunchRequest(this, launchFunctEventArgs);


            }

        }

        /// <summary>
        /// Runs only when the selection function reports Successful. It reads the chosen persons
        /// from "result" and the notes from the returned arguments, then adds every note to every
        /// chosen person.
        /// </summary>
        private void AddNotesToSelectedPersons(FunctionCompleteEventArgs returnValues)
        {
            // Skal kun gøre noget hvis Ok er klikket i lytherens ui
            if (returnValues.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                // get selected persons
                IEnumerable<IPerson> persons = returnValues.ReturnValues["result"] as IEnumerable<IPerson>;
                // The "as" casts give null if a returned value is not of the expected type.
                FunctionArguments returnedArgs = returnValues.ReturnValues["RETURNED_FUNCTION_ARGS"] as FunctionArguments;
                // but also continuations from returnlist
                var notes = returnedArgs["notes"] as IEnumerable<string>;

                TMCStatusMessageHandler.SetStatusMessage("Afsender til personer.", true);
                try
                {
                    Cursor.Current = Cursors.WaitCursor;
                    this.AddContinuationNotesToPersons(notes, persons);
                }
                finally
                {
                    Cursor.Current = Cursors.Arrow;
                }
            }

        }

        /// <summary>
        /// Build the continuation note templates based on the entity's type
        /// </summary>
        /// <param name="entity"></param>
        /// <returns></returns>
        private string GetContinuationNoteTemplate(IEntity entity)
        {

            // Each template keeps a {0} placeholder that string.Format later fills with a line's
            // text. For a class it becomes the note prefix followed by SchoolAndClass in quotes,
            // then the text.
            string result;
            switch (entity.EntityType)
            {
                case EntityType.Class:
                    var c = (ClassObject)entity;
                    result = "Notat fra '" + c.SchoolAndClass + "': {0}";
                    break;

                case EntityType.Group:
                    var grp = (GroupObject)entity;
                    // The group type is looked up in the "groupType" keyword list. If the lookup
                    // throws, the fallback text set just below is used.
                    var groupTypes = DataManagerFactory.keywordManager.GetKeyword("groupType");
                    var type = "(ukendt)";
                    try
                    {
                        type = groupTypes.GetItemText(grp.GroupType.ToString());

                    }
                    catch (Exception)
                    {
                    }
                    result = "Notat fra '" + grp.Name + "' af typen '" + type + "': {0}";
                    break;

                case EntityType.Institution:
                    var inst = (InstitutionObject)entity;
                    result = "Notat fra '" + inst.Name + "': {0}";
                    break;

                case EntityType.Parent:
                    var parent = (ParentObject)entity;
                    // A parent's template quotes the first and last name separated by a space.
                    result = "Notat fra '" + parent.FirstName + " " + parent.LastName + "': {0}";
                    break;

                default:
                    // Child and any other type without a template end here. This is why callers
                    // must not request a template for a child.
                    throw new ApplicationException("Denne funktion understøtter kun notater fra Gruppe, Klasse, Institution og Forælder.");

            }

            return result;
        }

        /// <summary>
        /// adds a list of notes (text) to several persons
        /// </summary>
        /// <param name="notes"></param>
        /// <param name="persons"></param>
        private void AddContinuationNotesToPersons(IEnumerable<string> notes, IEnumerable<IPerson> persons)
        {
            // Counts the persons processed to choose between the singular and plural status text.
            int c = 0;

            log.DebugFormat("updating {0} persons", persons.Count());

            foreach (IPerson person in persons)
            {

                // A separate manager is created for each recipient, and every note becomes a new
                // ContinuationItem with only Text set.
                var personContinuations = new ContinuationBusinessManager(person.EntityId);
                // Add all notes to person
                foreach (var note in notes)
                {
                    var line = new ContinuationItem();
                    line.Text = note;

                    personContinuations.add(line);
                }
                c++;
            }

            // Exactly one recipient gets the singular message. Zero or more than one get the
            // plural.
            if (c == 1)
            {
                TMCStatusMessageHandler.SetStatusMessage("Sendt til " + c + " person.", true);
            }
            else
            {
                TMCStatusMessageHandler.SetStatusMessage("Sendt til " + c + " personer.", true);
            }

        }

        /// <summary>
        /// Dispose the UIP
        /// </summary>
        public override void Dispose()
        {
            // Unsubscribing stops the managers from calling contBM_DataChanged on a disposed UIP.
            log.Debug("Proper cleanup, removing event handlers, especially the journal one.");
            RemoveDataEventHandlers();
            base.Dispose();
        }

        /// <summary>
        /// Remove dataevent handlers on data access layers
        /// </summary>
        private void RemoveDataEventHandlers()
        {
            // Removing a handler that was never added leaves a C# event unchanged, so this is
            // harmless before DataReady has run.
            foreach (var item in this.childContinuationBusinessManagers.Values)
            {
                item.DataChanged -= contBM_DataChanged;
            }
            // contBM is null if the UIP is disposed before PrepareData has run.
            if (contBM != null)
            {
                contBM.DataChanged -= contBM_DataChanged;
            }

        }

        /// <summary>
        /// Add dataevent handlers on data access layers
        /// </summary>
        private void AddDataEventHandlers()
        {
            // Subscribes the cached child managers as well as contBM, so a change to any merged
            // line triggers contBM_DataChanged.
            foreach (var item in this.childContinuationBusinessManagers.Values)
            {
                item.DataChanged += contBM_DataChanged;
            }

            if (contBM != null)
            {
                contBM.DataChanged += contBM_DataChanged;
            }
        }

        // Actions

        /// <summary>
        /// Reset status from cancelled level.
        /// Used when editing/viewing a continuation note.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void Ctrl_UndoStatusChange(object sender, UndoStatusChangeEventArgs e)
        {
            // hvis der ikke er valgt nogle linier, gør intet
            if (e.ContinuationItems.Length > 0)
            {
                // hvis noget af status ikke er fejlmarkeret, gør intet
                foreach (var item in e.ContinuationItems)
                {
                    // Undoing runs three passes over the selection. First every line must be
                    // CANCELLED. Then each line with a documented status time must still pass
                    // UIHelper.AllowJournalEdit. Only then is any status restored. A line with no
                    // documented time skips the time check.
                    if (item.getInstanceJeo().DiagnosisStatusClassId != DiagnoseStatus.CANCELLED.SKSCode)
                    {
                        MessageBox.Show("En eller flere af de valgte kontinuationslinier er ikke fejlmarkeret og kan defor ikke fortrydes.");
                        return;
                    }
                }

                foreach (var item in e.ContinuationItems)
                {
                    if (item.getInstanceJeo().DiagnosisStatusDocumented != null)
                    {
                        if (!UIHelper.AllowJournalEdit(item.getInstanceJeo().DiagnosisStatusDocumented.Value))
                        {
                            MessageBox.Show("En eller flere af de valgte fejlmarkerede kontinuationslinier er ikke fejlmarkeret indenfor de seneste 24 timer og kan derfor ikke fortrydes.");
                            return;
                        }
                    }
                }

                foreach (var item in e.ContinuationItems)
                {
                    // Consent lines are restored according to their intervention status: SUGGESTED
                    // goes back to STARTED, CONFIRMED to COMPLETED, and anything else to
                    // ADM_STOPPED. Non-consent lines go back to COMPLETED.
                    if ((item.getInstanceJeo().DiagnosisClassId == ContinuationItem.continuationCategoryToDiagnoseId(enumContinuationCategory.Consent)
                        || item.getInstanceJeo().DiagnosisClassId == ContinuationItem.continuationCategoryToDiagnoseId(enumContinuationCategory.ConsentBVL)))
                    {
                        if (item.getInstanceJeo().InterventionStatusClassId == InterventionStatus.SUGGESTED.SKSCode)
                        {
                            this.SetStatus(item, DiagnoseStatus.STARTED);
                        }
                        else if (item.getInstanceJeo().InterventionStatusClassId == InterventionStatus.CONFIRMED.SKSCode)
                        {
                            this.SetStatus(item, DiagnoseStatus.COMPLETED);
                        }
                        else
                        {
                            this.SetStatus(item, DiagnoseStatus.ADM_STOPPED);
                        }
                    }
                    else
                    {
                        this.SetStatus(item, DiagnoseStatus.COMPLETED);
                    }



                }
            }
        }

        /// <summary>
        /// Buisness logic for confirming a sample.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void Ctrl_Confirm(object sender, System.EventArgs e)
        {
            // Acts on the selected lines. An empty selection does nothing.
            var items = this.ctrl.listViewLines.SelectedObjectsOfType<ContinuationItem>();

            if (items.Length > 0)
            {
                foreach (var item in items)
                {
                    // Every selected line must be a consent line in SUGGESTED intervention status.
                    // One failing line shows a message and stops the batch before any change.
                    if (item.getInstanceJeo().DiagnosisClassId != ContinuationItem.continuationCategoryToDiagnoseId(enumContinuationCategory.Consent)
                        && item.getInstanceJeo().DiagnosisClassId != ContinuationItem.continuationCategoryToDiagnoseId(enumContinuationCategory.ConsentBVL))
                    {
                        MessageBox.Show("En eller flere af de valgte kontinuationslinier omhandler ikke samtykke og kan derfor ikke bekræftes.");
                        return;
                    }
                    else
                    {
                        if (item.getInstanceJeo().InterventionStatusClassId != InterventionStatus.SUGGESTED.SKSCode)
                        {
                            MessageBox.Show("En eller flere af de valgte kontinuationslinier er ikke foreslået og kan derfor ikke bekræftes.");
                            return;
                        }
                    }
                }

                foreach (var item in items)
                {
                    // Confirmation sets intervention CONFIRMED and diagnosis COMPLETED together,
                    // through the line's owning manager.
                    this.SetStatus(item, InterventionStatus.CONFIRMED, DiagnoseStatus.COMPLETED); // bekræftet
                }
            }

        }

        /// <summary>
        /// Rejects consent lines that are SUGGESTED or CONFIRMED, setting intervention REJECTED and
        /// diagnosis ADM_STOPPED. All lines are checked before any is changed.
        /// </summary>
        private void Ctrl_Reject(object sender, EventArgs e)
        {
            var items = this.ctrl.listViewLines.SelectedObjectsOfType<ContinuationItem>();

            if (items.Length > 0)
            {
                foreach (var item in items)
                {
                    if (item.getInstanceJeo().DiagnosisClassId != ContinuationItem.continuationCategoryToDiagnoseId(enumContinuationCategory.Consent)
                        && item.getInstanceJeo().DiagnosisClassId != ContinuationItem.continuationCategoryToDiagnoseId(enumContinuationCategory.ConsentBVL))
                    {
                        MessageBox.Show("En eller flere af de valgte kontinuationslinier omhandler ikke samtykke og kan derfor ikke afvises.");
                        return;
                    }
                    else
                    {
                        // A line passes only if its intervention status is SUGGESTED or CONFIRMED.
                        // Anything else aborts the whole batch.
                        if (item.getInstanceJeo().InterventionStatusClassId != InterventionStatus.SUGGESTED.SKSCode
                            && item.getInstanceJeo().InterventionStatusClassId != InterventionStatus.CONFIRMED.SKSCode)
                        {
                            MessageBox.Show("En eller flere af de valgte kontinuationslinier er ikke foreslået eller bekræftet og kan derfor ikke afvises.");
                            return;
                        }

                    }
                }

                foreach (var item in items)
                {
                    this.SetStatus(item, InterventionStatus.REJECTED, DiagnoseStatus.ADM_STOPPED);
                }
            }
        }

        /// <summary>
        /// Buisness logic for ending an observation
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void Ctrl_End(object sender, System.EventArgs e)
        {

            // Ending applies only to Observation lines whose diagnosis status is COMPLETED. It
            // moves them to ADM_STOPPED, the state that Ctrl_CancelEnded reverses.
            var items = this.ctrl.listViewLines.SelectedObjectsOfType<ContinuationItem>();

            if (items.Length > 0)
            {
                foreach (var item in items)
                {
                    // The line type is checked through the intervention class id mapped from the
                    // Observation type.
                    if (item.getInstanceJeo().InterventionClassId != ContinuationItem.continuationTypeToInterventionId(enumContinuationType.Observation))
                    {
                        MessageBox.Show("En eller flere af de valgte kontinuationslinier er ikke af typen Observation og kan derfor ikke afsluttes.");
                        return;
                    }
                    else
                    {
                        if (item.getInstanceJeo().DiagnosisStatusClassId != DiagnoseStatus.COMPLETED.SKSCode)
                        {
                            MessageBox.Show("En eller flere af de valgte kontinuationslinier er allerede afsluttet og kan ikke afsluttes igen.");
                            return;
                        }
                    }
                }

                foreach (var item in items)
                {
                    this.SetStatus(item, DiagnoseStatus.ADM_STOPPED);
                }
            }
        }

        /// <summary>
        /// Buisness logic for cancelling the ending of an observation
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void Ctrl_CancelEnded(object sender, System.EventArgs e)
        {

            // Reverses Ctrl_End. Observation lines in ADM_STOPPED status return to COMPLETED, and
            // any line failing either check aborts the batch before a change.
            var items = this.ctrl.listViewLines.SelectedObjectsOfType<ContinuationItem>();

            if (items.Length > 0)
            {
                foreach (var item in items)
                {
                    if (item.getInstanceJeo().InterventionClassId != ContinuationItem.continuationTypeToInterventionId(enumContinuationType.Observation))
                    {
                        MessageBox.Show("En eller flere af de valgte kontinuationslinier er ikke af typen Observation og kan derfor ikke fortrydes afsluttet");
                        return;
                    }
                    else
                    {
                        if (item.getInstanceJeo().DiagnosisStatusClassId != DiagnoseStatus.ADM_STOPPED.SKSCode)
                        {
                            MessageBox.Show("En eller flere af de valgte kontinuationslinier er ikke afsluttet og kan derfor ikke fortrydes afsluttet.");
                            return;
                        }
                    }
                }

                foreach (var item in items)
                {
                    this.SetStatus(item, DiagnoseStatus.COMPLETED);
                }
            }
        }

        /// <summary>
        /// Reloads only when the arguments contain the "classRequestRefresh" key, and then follows
        /// the same remove, reload, fill and re-add order used for DataChanged. The base
        /// implementation runs first in every case.
        /// </summary>
        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            base.NotifyEnvironmentChange(args);

            if (args.Contains("classRequestRefresh"))
            {
                // remove data event handlers, to prevent double data events while updating multiple journal notes
                this.RemoveDataEventHandlers();
                // The reload goes through GetContinuationLines, so in Class mode it also picks up
                // class notes from children not cached before.
                this.continuationLines = this.GetContinuationLines();
                // Invoke fillListView
                this.fillListView();
                // re-add data event handlers
                this.AddDataEventHandlers();
            }
        }
        #endregion

        #endregion
    }
}
