/*
 * Shows a patient's schema results as a list and lets the user open, inspect, approve, evaluate
 * and print them. startFunction loads the schema definitions, wires the list control's events and
 * the continuation business manager, and then builds the list. FilterAndShowSchemas and Show turn
 * diagnoses, interventions and child interventions into one SchemaItem row per key, after applying
 * the optional journal filter. Each row's key maps back to its intervention through
 * _matchingInterventions, which later launches use. Status, filter and result-added events rebuild
 * or refresh the rows, and Dispose detaches those handlers again.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using System.Collections.Generic;
using System.Text;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.UI.NotesView;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General.SchemaData;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.DynamicSchema.BM;
using PrireRel.CybeTor.DynamicSchema;
using PrireRel.CybeTor.Journal.BM.Filters;
using PrireRel.General;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;
using PrireRel.CybeTor.Properties;

namespace PrireRel.CybeTor.Journal.UI.SchemaView
{
    /// <summary>
    /// Summary description for SchemaViewUIP.
    /// </summary>
    public class SchemaViewUIP : PatientContextUIPBase
    {
        /// <summary>
        /// List control created in startFunction; every handler below assumes it exists, so no
        /// handler may run before startFunction.
        /// </summary>
        private ctrlSchemaView _ctrl;
        private Interfaces.IPatient _patient;
        private InterventionItem _activeIntervention;
        private InterventionItem currentInterventionForSchemaPrint;
        /// <summary>
        /// Maps each row key built in Show to the intervention that owns the row's result;
        /// LaunchModule and printNonDynamicSchema look the intervention up by that key.
        /// </summary>
        internal Hashtable _matchingInterventions;
        private ContinuationBusinessManager _CBM;
        /// <summary>
        /// Key in the start arguments under which an IJournalItemFilter may be passed in.
        /// </summary>
        private const string CONST_FILTER_CLASS_ARGS_KEY = "filterClass";
        /// <summary>
        /// Optional filter; when null, every diagnose and every result is shown.
        /// </summary>
        private IJournalItemFilter _filterClass;
        /// <summary>
        /// Question panel that exists only while PrintSchema renders a dynamic schema.
        /// </summary>
        private QuestionsPanel qPanel;
        /// <summary>
        /// All schema definitions, loaded once in startFunction and used to decide which results
        /// count as schemas and which definition opens them.
        /// </summary>
        private DataList SchemaDefinitionsDL;
        /// <summary>
        /// Set on each environment change; its SKS code is passed to new general notes, or null if
        /// it has not been set.
        /// </summary>
        private PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem departmentJournal;

        #region Constructor/Initialization
        public SchemaViewUIP()
        {
            // Module id and caption by which the framework knows this view.
            FunctionID = "M51_C";
            FunctionName = "Schema view";
            _ctrl = null;
            _matchingInterventions = new Hashtable();
        }

        public override void OnUIPActivated()
        {
        }

        /// <summary>
        /// The view needs a patient from its arguments, so the argument-less start is refused
        /// outright.
        /// </summary>
        public override void startFunction()
        {
            throw new NotSupportedException("M51_C cannot be invoked without initial arguments.");
        }

        public override void startFunction(FunctionArguments args)
        {
            // Schema definitions must be loaded before FilterAndShowSchemas at the end of this
            // method, because Show matches every result against them.
            base.startFunction(args);
            SchemaDefinitionsDL = DataManagerFactory.SchemaDefinitionDataManager.GetDataList();

            _patient = args["patientObject"] as Interfaces.IPatient;
            if (_patient == null)
            {
                throw new NotSupportedException("Select schema to view module cannot be invoked without a PatientObject");
            }
            _activeIntervention = args["interventionItem"] as PrireRel.CybeTor.Journal.BM.Model.InterventionItem;

            _ctrl = new ctrlSchemaView();
            _ctrl._openSchema += new EventHandler(OpenOneOrMoreSchema);
            _ctrl._schemaDetails += new EventHandler(DetailOneOrMoreSchema);
            _ctrl._printSchemaView += new EventHandler(PrintSchemaList);
            _ctrl._setStatus += new EventHandler(HandleStatusChange);
            _ctrl._notifySelectIndexChange += new EventHandler(SelectedIndexChanged);
            _ctrl._evaluate += new EventHandler(OnEvaluate);
            _ctrl.menuAddGeneralNote.Click += new System.EventHandler(MenuAddGeneralNote_Click);
            // Users without the Dentist role cannot use the Godkend menu item; OnMenuPopup reads
            // the flag set here.
            if (!LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
            {
                _ctrl.DisableGodkend();
            }
            MenuItemPrint.Click += new System.EventHandler(PrintSchemaList);
            MainControl = _ctrl;

            // The business manager is per patient; its Diagnoses feed every rebuild, and a result
            // added to it triggers one through Results_ItemAdded.
            _CBM = BusinessManagers.continuationBusinessManager(_patient);
            _CBM.Results.ItemAdded += new ResultAdded(Results_ItemAdded);

            _ctrl.listViewSchemas.DoubleClick += new System.EventHandler(ListViewSchemas_Click);
            _ctrl._contextMenu.Popup += new System.EventHandler(OnMenuPopup);

            // The filter must be attached before the first FilterAndShowSchemas call, or the first
            // list would be built unfiltered.
            SetupFilterClass(args);

            FilterAndShowSchemas(_CBM.Diagnoses);
        }
        #endregion

        /// <summary>
        /// A double-click takes the same open path as the context menu's open command.
        /// </summary>
        private void ListViewSchemas_Click(object sender, EventArgs e)
        {
            _ctrl.OnOpenSchema(sender, e);
        }

        /// <summary>
        /// Enables menu items to match the selection each time the context menu opens.
        /// </summary>
        private void OnMenuPopup(object sender, EventArgs e)
        {
            // If any selected row is an imported schema, every menu item is disabled and nothing
            // else is evaluated.
            foreach (var schemaItem in _ctrl.listViewSchemas.SelectedItems)
            {
                var schema = ((schemaItem as ListViewItem).Tag as SchemaItem);

                if (ImportedJournalItemsFilter.IsSchemaImported(schema))
                {
                    foreach (var menuItem in _ctrl._contextMenu.MenuItems)
                    {
                        (menuItem as MenuItem).Enabled = false;
                    }
                    return;
                }
            }

            IEnumerator menuEnum = _ctrl._contextMenu.MenuItems.GetEnumerator();

            // These two items are hidden on every popup that gets past the imported check,
            // whatever the selection.
            _ctrl.mnuEvalution.Visible = false;
            _ctrl.menuItem12.Visible = false;

            // With a selection, every item is enabled except Godkend, which follows
            // DisabledGodkend. Evaluering is enabled only when exactly one row is selected, so
            // selecting three rows disables it.
            if (_ctrl.listViewSchemas.SelectedIndices.Count > 0)
            {
                while (menuEnum.MoveNext())
                {
                    if ((menuEnum.Current as MenuItem).Text != "Godkend")
                    {
                        (menuEnum.Current as MenuItem).Enabled = true;
                    }
                    else if (_ctrl.DisabledGodkend)
                    {
                        (menuEnum.Current as MenuItem).Enabled = false;
                    }
                    else
                    {
                        (menuEnum.Current as MenuItem).Enabled = true;
                    }
                    if ((menuEnum.Current as MenuItem).Text == "Evaluering" && _ctrl.listViewSchemas.SelectedIndices.Count == 1)
                    {
                        (menuEnum.Current as MenuItem).Enabled = true;
                    }
                    else if ((menuEnum.Current as MenuItem).Text == "Evaluering" && _ctrl.listViewSchemas.SelectedIndices.Count != 1)
                    {
                        (menuEnum.Current as MenuItem).Enabled = false;
                    }
                }
            }
            else if (_ctrl.listViewSchemas.Items.Count != 0)
            {
                while (menuEnum.MoveNext())
                {
                    if ((menuEnum.Current as MenuItem).Text == "Udskriv")
                    {
                        (menuEnum.Current as MenuItem).Enabled = true;
                    }
                    else
                    {
                        (menuEnum.Current as MenuItem).Enabled = false;
                    }
                }
            }
            else
            {
                // The list is empty, so every item is disabled.
                while (menuEnum.MoveNext())
                {
                    (menuEnum.Current as MenuItem).Enabled = false;
                }
            }

        }
        /// <summary>
        /// Opens a modal note dialog for the current patient and disposes it once the dialog
        /// closes.
        /// </summary>
        private void MenuAddGeneralNote_Click(object sender, System.EventArgs e)
        {
            NewPatientNote notesfrm = new NewPatientNote(new List<int> { PatientObject.EntityId }, departmentJournal?.SKSCode);
            notesfrm.ShowDialog();
            notesfrm.Dispose();
        }
        /// <summary>
        /// Swaps the filter only when the key is present. The old filter's Update handler is
        /// detached first so it cannot trigger rebuilds afterwards. A value that is not an
        /// IJournalItemFilter leaves the filter null.
        /// </summary>
        private void SetupFilterClass(FunctionArguments args)
        {
            if (args.Contains(CONST_FILTER_CLASS_ARGS_KEY))
            {
                if (_filterClass != null)
                {
                    _filterClass.Update -= new EventHandler(_filterClass_Update);
                }
                _filterClass = args[CONST_FILTER_CLASS_ARGS_KEY] as IJournalItemFilter;
                if (_filterClass != null)
                {
                    _filterClass.Update += new EventHandler(_filterClass_Update);
                }
            }
        }
        /// <summary>
        /// Builds the rows for one collection of interventions. Each schema result is keyed by
        /// intervention GepjId + SKS code + "#" + the intervention's index in the collection. For
        /// example, GepjId 42, SKS code "ABC" at index 2 gives "42ABC#2". Per key it keeps the
        /// result with the latest documented date, and then passes the rows to the list.
        /// </summary>
        private void Show(InterventionCollection iCollection)
        {

            Dictionary<string, ResultItem> filteredCollection = new Dictionary<string, ResultItem>();
            // Per key, holds the earliest documented entry taken from the last status history
            // entry among that key's results; it becomes the row's schema date.
            Dictionary<string, SignOff> SchemaDateLookup = new Dictionary<string, SignOff>(); // a new dictory to store date of each schema 
            int intCounter = -1;
            // Numbers child interventions across the whole call, so keys of children under
            // different parents stay distinct.
            int intCounterHack = 0;
            foreach (InterventionItem item in iCollection)
            {
                intCounter++;
                foreach (ResultItem result in item.Results)
                {
                    bool schemaFound = false;
                    // Results whose SKS code matches no schema definition are skipped; only
                    // schemas become rows.
                    foreach (PrireRel.Data.DataObject dataItem in SchemaDefinitionsDL)
                    {
                        if (result.SKSCode.Equals(((PrireRel.General.SchemaDefinitionObject)dataItem).SKSKode))
                        {
                            schemaFound = true;
                            break;
                        }
                    }
                    if (!schemaFound) continue;
                    string mapKey = item.GepjId.ToString() + result.SKSCode + "#" + intCounter;

                    if (SchemaDateLookup.ContainsKey(mapKey))
                    {
                        // Keeps the smaller date, so the stored entry is the earliest seen for
                        // this key.
                        if (SchemaDateLookup[mapKey].Date > result.statusHistory[result.statusHistory.Count - 1].Documented.Date)
                        {
                            SchemaDateLookup[mapKey] = result.statusHistory[result.statusHistory.Count - 1].Documented;
                        }           
                    }
                    else
                    {
                        SchemaDateLookup[mapKey] = result.statusHistory[result.statusHistory.Count - 1].Documented;
                    }
                    // The stored result is replaced unless it is strictly newer, so on equal dates
                    // the result met later wins.
                    if (!filteredCollection.ContainsKey(mapKey) || !(filteredCollection[mapKey].Status.Documented.Date > result.Status.Documented.Date))
                    {
                        filteredCollection[mapKey] = result;
                        _matchingInterventions[mapKey] = item;
                    }
                }
                //add child interventions
                foreach (InterventionItem childIntervention in _CBM.Interventions)
                {
                    if (childIntervention.ParentIntervention == item)
                    {
                        intCounterHack++;
                        foreach (ResultItem result in childIntervention.Results)
                        {
                            string mapKey = childIntervention.GepjId.ToString() + result.SKSCode + "##" + intCounterHack;
                            if (!filteredCollection.ContainsKey(mapKey) || !(filteredCollection[mapKey].Status.Documented.Date > result.Status.Documented.Date))
                            {
                                filteredCollection[mapKey] = result;
                                _matchingInterventions[mapKey] = childIntervention;
                            }
                        }
                    }
                }

                //end add childInterventions
            }

            List<SchemaItem> showList = new List<SchemaItem>();
            InterventionItem innerIntervention;
            foreach (KeyValuePair<string, ResultItem> kv in filteredCollection)
            {
                innerIntervention = _matchingInterventions[kv.Key] as InterventionItem;
                // The filter judges results with their intervention attached, so the intervention
                // is set on the result just before IsIncluded is called.
                if (_filterClass != null)
                {
                    kv.Value.ForFilterOnlyInterventionItem = innerIntervention;
                    if (!_filterClass.IsIncluded(kv.Value))
                    {
                        continue;
                    }
                }
                // Child rows have no date lookup entry, so their schema date falls back to the
                // last status history entry of their own result.
                showList.Add(new SchemaItem(kv.Value, innerIntervention, kv.Key, SchemaDateLookup.ContainsKey(kv.Key) ? SchemaDateLookup[kv.Key] : kv.Value.statusHistory[kv.Value.statusHistory.Count - 1].Documented)); // add schemaDate to the model 
                // Removing before adding keeps exactly one subscription per handler when the same
                // result is shown again on a rebuild.
                kv.Value.StatusChanged -= new EventHandler(OnResultStatusChange);
                kv.Value.StatusChanged += new EventHandler(OnResultStatusChange);
                kv.Value.Status.StatusApproved -= new EventHandler(OnStatusApproved);
                kv.Value.Status.StatusApproved += new EventHandler(OnStatusApproved);
            }
            _ctrl.listViewSchemas.Populate(showList, true);
        }

        /// <summary>
        /// Opens every selected row. The read-only flag is computed from the first selected row
        /// only and applied to all of them.
        /// </summary>
        private void OpenOneOrMoreSchema(object sender, EventArgs e)
        {
            ResultItem rItem;
            string itemKey;

            bool displayInReadOnlyMode = ImportedJournalItemsFilter.IsSchemaImported(_ctrl.listViewSchemas.SelectedItems[0]?.Tag as SchemaItem);


            foreach (ListViewItem lItem in _ctrl.listViewSchemas.SelectedItems)
            {
                rItem = (lItem.Tag as SchemaItem).ResultItem;
                itemKey = (lItem.Tag as SchemaItem).SchemaKey;
                DisplaySchema(rItem, itemKey, displayInReadOnlyMode);
            }
        }

        /// <summary>
        /// Finds the definition for the result's SKS code; the loop does not break, so the last
        /// matching definition is used. A result with no matching definition does nothing.
        /// </summary>
        private void DisplaySchema(ResultItem rItem, string itemKey, bool displayInReadOnlyMode = false)
        {
            SchemaDefinitionObject schema = null;

            foreach (SchemaDefinitionObject sd in SchemaDefinitionsDL)
            {
                if (rItem.SKSCode.Equals(sd.SKSKode))
                {
                    schema = sd;
                }
            }

            if (schema != null)
            {
                // In callback mode the definition is handed back to the calling function through
                // the completion event instead of being launched here.
                if (IsCallbackRequired)
                {
                    FunctionArguments args = new FunctionArguments();
                    args.Add("schemaDefinitionObject", schema);
                    args.Add("patientObject", _patient);
                    args.Add("viewOnly", displayInReadOnlyMode);
                    FunctionCompleteEventArgs completeArgs = new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Successful, args);
                    OnFunctionCompletion(this, completeArgs);
                }
                else
                {
                    // Dynamic schemas always open in module M4008; others open in the definition's
                    // own module, and nothing happens when that module number is empty.
                    if (schema.IsDynamic)
                    {
                        LaunchModule("M4008", schema, true, rItem, itemKey, displayInReadOnlyMode);
                    }
                    else if (!String.IsNullOrEmpty(schema.ModuleNumber))
                    {
                        LaunchModule(schema.ModuleNumber, schema, true, rItem, itemKey, displayInReadOnlyMode);
                    }
                }
            }
        }

        /// <summary>
        /// Builds the launch arguments and asks the framework to start moduleId. When
        /// passIntervention is set, the intervention is found through the row key in
        /// _matchingInterventions.
        /// </summary>
        private void LaunchModule(string moduleId, SchemaDefinitionObject sdo, bool passIntervention, ResultItem rItem, string itemKey, bool displayInReadOnlyMode)
        {
            FunctionArguments args = new FunctionArguments();
            if (passIntervention)
            {
                args.Add("interventionItem", _matchingInterventions[itemKey] as InterventionItem);
            }
            args.Add("resultItem", rItem);
            args.Add("schemaDefinitionObject", sdo);
            args.Add("patientObject", _patient);
            args.Add("viewOnly", displayInReadOnlyMode);

            LaunchFunctionEventAgrs launchEventArgs = new LaunchFunctionEventAgrs(moduleId, args);
            OnFunctionLaunchRequest(this, launchEventArgs);
        }

        /// <summary>
        /// Starts one M567 detail launch per selected row, with only the result and the patient as
        /// arguments.
        /// </summary>
        private void DetailOneOrMoreSchema(object sender, EventArgs e)
        {

            ResultItem rItem;
            foreach (SchemaItem item in _ctrl.listViewSchemas.SelectedObjects)
            {
                rItem = item.ResultItem;
                FunctionArguments args = new FunctionArguments();
                args.Add("resultItem", rItem);
                args.Add("patientObject", _patient);
                LaunchFunctionEventAgrs launchEventArgs = new LaunchFunctionEventAgrs("M567", args);
                OnFunctionLaunchRequest(this, launchEventArgs);
            }

        }

        /// <summary>
        /// Prints the window hosting this view with the shared style sheet; nothing happens when
        /// there is no wrapper window.
        /// </summary>
        private void PrintSchemaList(object sender, EventArgs e)
        {
            Form f = base.WrapperWindow;
            if (f != null)
            {
                PrireRel.Framework.PrintTools.PrintForm(f, PrireRel.CybeTor.Framework.Statics.StyleSheetFileName);
            }
        }

        #region Menu Handlers
        /// <summary>
        /// The sender is the menu item chosen; its Tag holds the SKS code given as new status to
        /// every selected row's result. Edit and Commit bracket the changes so they go through the
        /// business manager together.
        /// </summary>
        private void HandleStatusChange(object sender, System.EventArgs e)
        {
            MenuItem item = sender as MenuItem;

            _CBM.Edit();

            foreach (SchemaItem schemaItem in _ctrl.listViewSchemas.SelectedObjects)
            {
                schemaItem.ResultItem.Status.SKScode = item.Tag as string;
            }

            _CBM.Commit();

            //business manager has forced whole tree update
            _ctrl.listViewSchemas.Focus();
        }

        #endregion


        /// <summary>
        /// Takes the department journal and outside selections from the environment. Rows whose
        /// result belongs to a selected intervention, or appears in selectedSchemas, are marked
        /// selected, and then the list is rebuilt.
        /// </summary>
        public override void NotifyEnvironmentChange(Framework.FunctionArguments args)
        {
            base.NotifyEnvironmentChange(args);
            departmentJournal = args["departmentJournal"] as PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem;
            ArrayList _tmpSelectedInterventions = args["selectedInterventions"] as ArrayList;

            if (_tmpSelectedInterventions != null)
            {
                foreach (InterventionItem nextResult in _tmpSelectedInterventions)
                {
                    if (nextResult != null)
                    {
                        foreach (ResultItem ri in nextResult.Results)
                        {
                            foreach (ListViewItem lvItem in _ctrl.listViewSchemas.Items)
                            {
                                ResultItem i = (lvItem.Tag as SchemaItem).ResultItem;
                                if (ri == i)
                                {
                                    lvItem.Selected = true;
                                }
                            }
                        }
                    }
                }
            }

            if (args.Contains("selectedSchemas"))
            {
                ArrayList _tmpSelectedSchemas = (ArrayList)args["selectedSchemas"];
                foreach (ListViewItem lvItem in _ctrl.listViewSchemas.Items)
                {
                    var model = lvItem.Tag as SchemaItem;
                    ResultItem i = model.ResultItem;
                    if (_tmpSelectedSchemas.Contains(i))
                    {
                        lvItem.Selected = true;
                    }
                }
            }

            FilterAndShowSchemas(_CBM.Diagnoses);

            _ctrl.listViewSchemas.Focus();
        }
        /// <summary>
        /// Rebuilds the whole list. Handlers are detached from the current rows first, so results
        /// that drop out of the list stop triggering rebuilds. The list is then cleared, and each
        /// diagnose the filter includes goes through Show.
        /// </summary>
        private void FilterAndShowSchemas(DiagnoseCollection col)
        {
            foreach (SchemaItem schemaItem in _ctrl.listViewSchemas.Objects)
            {
                schemaItem.ResultItem.StatusChanged -= new EventHandler(OnResultStatusChange);
                schemaItem.ResultItem.Status.StatusApproved -= new EventHandler(OnStatusApproved);
            }

            _ctrl.listViewSchemas.Remove();

            foreach (DiagnoseItem diag in col)
            {
                if (_filterClass != null && !_filterClass.IsIncluded(diag))
                    continue;
                Show(diag.Interventions);
            }

        }

        /// <summary>
        /// Writes a diagnose, its first intervention and the filter decision to the log at Fatal
        /// level when either GepjId equals one of two fixed values; it does nothing for diagnoses
        /// without interventions.
        /// </summary>
        private void devdebug(PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem item)
        {
            if (item.Interventions.Count > 0)
            {
                PrireRel.CybeTor.Journal.BM.Model.InterventionItem InterventionItem = item.Interventions[0];

                log.Fatal(item + ", diag.GepjId=" + item.GepjId + ", intervention.GepjId=" + InterventionItem.GepjId);

                if (InterventionItem.GepjId == 31436145)
                {
                    log.Fatal("#########################");
                    log.Fatal(item);
                    if (_filterClass != null)
                    {
                        log.Fatal(_filterClass.IsIncluded(item));
                        if (_filterClass.IsIncluded(item))
                        {
                            log.Fatal("DENNE ER MED");
                        }
                        else
                        {
                            log.Fatal("DENNE ER IKKE MED");
                        }
                    }
                }
                if (item.GepjId == 5952844)
                {
                    log.Fatal("#########################");
                    log.Fatal("DIAGNOSE GEPJID=" + item.GepjId);
                    log.Fatal("DIAGNOSE DATO=" + item.Status.Documented.Date.ToString("yyyy-MM-dd HH:mm"));
                    log.Fatal("DIAGNOSE STATUS=" + item.Status);
                    log.Fatal("INTERVENTION GEPJID=" + InterventionItem.GepjId);
                    log.Fatal("INTERVENTION STATUS=" + InterventionItem.Status);
                    log.Fatal(item);
                    if (_filterClass != null)
                    {
                        log.Fatal(_filterClass.IsIncluded(item));
                        if (_filterClass.IsIncluded(item))
                        {
                            log.Fatal("DENNE ER MED");
                        }
                        else
                        {
                            log.Fatal("DENNE ER IKKE MED");
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Collects the intervention and the result of each selected row in two parallel lists, in
        /// selection order, and pushes both to the parent view.
        /// </summary>
        private void SelectedIndexChanged(object sender, System.EventArgs e)
        {
            ArrayList _interventions = new ArrayList();
            PrireRel.CybeTor.Journal.BM.Model.InterventionItem _currentIntervention;
            ArrayList _schemaItems = new ArrayList();
            PrireRel.CybeTor.Journal.BM.Model.ResultItem _schemaItem;
            foreach (ListViewItem lItem in _ctrl.listViewSchemas.SelectedItems)
            {
                _currentIntervention = (lItem.Tag as SchemaItem).InterventionItem;
                _schemaItem = (lItem.Tag as SchemaItem).ResultItem;
                _schemaItems.Add(_schemaItem);
                _interventions.Add(_currentIntervention);
            }

            //push the user's selection of intervention up to parent UIP
            //for the NoteViewUIP
            FunctionArguments _tmpArgs = new FunctionArguments();
            _tmpArgs.Add("interventions", _interventions);
            _tmpArgs.Add("selectedSchemas", _schemaItems);
            ObjectPushEventArgs _tmpPushArgs = new ObjectPushEventArgs(1, _tmpArgs);
            OnObjectPush(this, _tmpPushArgs);
        }

        /// <summary>
        /// Number of rows currently in the list, for use inside the assembly.
        /// </summary>
        internal int GetDisplayedSchemaCount()
        {
            return _ctrl.listViewSchemas.Items.Count;
        }

        #region hook business manager changes
        /// <summary>
        /// Rebuilds only the rows whose result has the same GepjId as the result that raised the
        /// event.
        /// </summary>
        private void OnResultStatusChange(object sender, EventArgs e)
        {
            PrireRel.CybeTor.Journal.BM.Model.ResultItem result = sender as PrireRel.CybeTor.Journal.BM.Model.ResultItem;
            foreach (SchemaItem schemaItem in _ctrl.listViewSchemas.Objects)
            {
                if (schemaItem.ResultItem.GepjId.Equals(result.GepjId))
                {
                    _ctrl.listViewSchemas.RebuildObject(schemaItem);
                }
            }
        }

        /// <summary>
        /// An approval can affect any row, so every row is rebuilt and focus goes back to the list.
        /// </summary>
        private void OnStatusApproved(object sender, EventArgs e)
        {
            foreach (SchemaItem schemaItem in _ctrl.listViewSchemas.Objects)
            {
                _ctrl.listViewSchemas.Rebuild(schemaItem);
            }

            _ctrl.listViewSchemas.Focus();
        }

        /// <summary>
        /// Filter changes are ignored while the control is hidden; the list is rebuilt from the
        /// current diagnoses when it is visible.
        /// </summary>
        private void _filterClass_Update(object sender, EventArgs e)
        {
            if (!_ctrl.Visible)
                return;

            FilterAndShowSchemas(_CBM.Diagnoses);
        }
        #endregion

        /// <summary>
        /// Uses the first selected row and looks up dentists by the documented name on its status
        /// item. The first match's login id is passed to M700 as studentIdForSearch, and nothing is
        /// launched when no dentist matches.
        /// </summary>
        private void OnEvaluate(object sender, EventArgs e)
        {
            var schemaItem = _ctrl.listViewSchemas.SelectedItems[0].Tag as SchemaItem;
            FunctionArguments args = new FunctionArguments();
            ArrayList _dentists = DataManagerFactory.DentistDataManager.GetDataList(new SingleFieldFilter("name", schemaItem.ResultItem.Status.Item.Status.Documented.Name)).ToArrayList();

            if (_dentists.Count > 0)
            {
                DentistObject dentistObject = _dentists[0] as DentistObject;
                args["studentIdForSearch"] = dentistObject.LoginId;

                LaunchFunctionEventAgrs launchEventArgs = new LaunchFunctionEventAgrs("M700", args);
                OnFunctionLaunchRequest(this, launchEventArgs);
            }
        }

        /// <summary>
        /// Any result added through the business manager triggers a full rebuild rather than adding
        /// one row.
        /// </summary>
        private void Results_ItemAdded(PrireRel.CybeTor.Journal.BM.Model.InterventionItem sender, PrireRel.CybeTor.Journal.BM.Model.ResultItem result)
        {
            FilterAndShowSchemas(_CBM.Diagnoses);
        }
        /// <summary>
        /// Clean up any resources being used
        /// </summary>
        public override void Dispose(bool disposing)
        {
            // Detaches the handlers that the business manager, the filter and the shown results
            // hold on this view.
            if (disposing)
            {
                _ctrl._notifySelectIndexChange -= new EventHandler(SelectedIndexChanged);
                _CBM.Results.ItemAdded -= new ResultAdded(Results_ItemAdded);
                if (_filterClass != null)
                {
                    _filterClass.Update -= new EventHandler(_filterClass_Update);
                }

                foreach (SchemaItem schemaItem in _ctrl.listViewSchemas.Objects)
                {
                    schemaItem.ResultItem.StatusChanged -= new EventHandler(OnResultStatusChange);
                    schemaItem.ResultItem.Status.StatusApproved -= new EventHandler(OnStatusApproved);
                }
            }
            base.Dispose(disposing);
        }
        /// <summary>
        /// Prints the first selected row. The definition is found with a starts-with filter on the
        /// result's SKS code, and the first match is used. Only dynamic schemas are printed as
        /// HTML; for others a message is shown.
        /// </summary>
        public void PrintSchema()
        {
            SchemaItem schemaItem = _ctrl.listViewSchemas.SelectedItems[0].Tag as SchemaItem;
            // Must be set before LoadResultItem, which passes it to the question panel.
            currentInterventionForSchemaPrint = schemaItem.InterventionItem;
            ResultItem rItem = schemaItem.ResultItem;
            /**
             * notice the reason we are using a startfeld filter here is to get the XXX0 aall SKS codes 
             */
            DataList schemaDefinitions = DataManagerFactory.SchemaDefinitionDataManager.GetDataList(new SingleFieldStartsWithFilter("sKSKode", rItem.SKSCode));

            if (schemaDefinitions.First != null)
            {
                //just using the first returned schema from the database (could be changed to check for existing entries)
                SchemaDefinitionObject sdObject = (SchemaDefinitionObject)schemaDefinitions.First;
                //consult the sdObject for file name and do the following based on file TYPE
                if (sdObject.IsDynamic == true)
                {

                    StringBuilder html = PrireRel.Framework.PrintTools.PrintDynamicSchema.PrintHtmlHeader(PrireRel.CybeTor.Framework.Statics.StyleSheetFileName);
                    html.Append("<style type=\"text/css\">" +
                                "#PageBreakAfter{page-break-after: always; }" +
                                "#PageBreakBefore{page-break-before: always; }  " +
                                "</style>");

                    html.Append("<h2> Patient CPR : " + MassageCPRString(_patient.PersonCpr) + "</h2>");
                    html.Append("<h2> Patient Navn : " + _patient.PersonFirstName + " " + _patient.PersonLastName + "</h2><br>");
                    html.Append("<h2> Behandler : " + LoggedUserProfile.DisplayName + "</h2><br><br>");

                    // A tiny panel is added to the view so the schema's controls can be built from
                    // the definition's XML and filled with answers before they are printed; it is
                    // disposed and removed again at the end.
                    qPanel = new QuestionsPanel();
                    qPanel.Width = 2;
                    qPanel.Height = 2;
                    _ctrl.Controls.Add(qPanel);
                    string xmldata = ((SchemaDataObject)DataManagerFactory.SchemaDataDataManager.GetObjectByID(sdObject.Id.ToString())).ConfigData;
                    qPanel.LoadXML(xmldata);

                    LoadResultItem(rItem);

                    html.Append("<h3>" + sdObject.Name + "</h3><br>");
                    PrireRel.Framework.PrintTools.PrintDynamicSchema.PrintControls(qPanel.Controls, html);
                    string ChangedDate;
                    string ChangedByInitials;

                    html.Append("<br>Kommentar :  " + rItem.Status.Note);
                    // Missing documented or decided entries print as empty date and initials
                    // instead of failing.
                    if (rItem.Status.Documented != null)
                    {
                        ChangedDate = rItem.Status.Documented.Date.ToShortDateString();
                        ChangedByInitials = rItem.Status.Documented.Initials;
                    }
                    else
                    {
                        ChangedDate = string.Empty;
                        ChangedByInitials = string.Empty;
                    }
                    html.Append("<br>Rettet :  " + ChangedDate);
                    html.Append("<br>Behandler ID :  " + ChangedByInitials);

                    if (rItem.Status.Decided != null)
                    {
                        ChangedDate = rItem.Status.Decided.Date.ToShortDateString();
                        ChangedByInitials = rItem.Status.Decided.Initials;
                    }
                    else
                    {
                        ChangedDate = string.Empty;
                        ChangedByInitials = string.Empty;
                    }
                    html.Append("<br>Godkendt Dato :  " + ChangedDate);
                    html.Append("<br>Godkendt :  " + ChangedByInitials + "<br><br><br>");

                    PrireRel.Framework.PrintTools.PrintDynamicSchema.PrintHtmlFooter(html, "CPR : " + MassageCPRString(_patient.PersonCpr), null);

                    qPanel.Dispose();
                    _ctrl.Controls.Remove(qPanel);
                }
                else
                {
                    DisplayUserMessage(Resources.M51CPrintNonDynamicSchema, System.Windows.Forms.MessageBoxButtons.OK);
                }

            }
        }
        /**
         * this is really not a good thing to do - but the problem is that we can't use the existing UIPs from here since they are not happy to have a null 
         * reference for them 
         */
        private void printNonDynamicSchema(SchemaDefinitionObject schema, ResultItem rItem, string itemKey)
        {
            // Launches the schema's own module with the print flag and closes that view right away
            // through the guid filled in by the launch; nothing happens without a module number.
            if (schema.ModuleNumber != null && schema.ModuleNumber.Length > 0)
            {
                FunctionArguments args = new FunctionArguments();
                args.Add("interventionItem", _matchingInterventions[itemKey] as InterventionItem);
                args.Add("resultItem", rItem);
                args.Add("schemaDefinitionObject", schema);
                args.Add("patientObject", _patient);
                args.Add("print", true);
                LaunchFunctionEventAgrs launchEventArgs = new LaunchFunctionEventAgrs(schema.ModuleNumber, args);
                OnFunctionLaunchRequest(this, launchEventArgs);
                UIController.GetUIP(launchEventArgs.LaunchedGuid).Close();
            }
        }
        /// <summary>
        /// Fills qPanel with the answers stored on the result, for each answer SKS code the loaded
        /// XML defines. A null result leaves the panel unfilled.
        /// </summary>
        private void LoadResultItem(PrireRel.CybeTor.Journal.BM.Model.ResultItem ri)
        {
            if (ri == null)
                return;

            ArrayList answers = new ArrayList();

            foreach (string SKSCode in GetAllAnsSKSCodes())
            {
                string actualAnswer = string.Empty;
                string[] answerValues = ri.getStringValueArray(SKSCode); // get all answer associate with this sks value )  1 for one and more for more 

                // One stored value is decoded on its own; no value leaves the answer empty.
                if (answerValues.Length == 1)
                {
                    actualAnswer = DynamicSchemaHelper.base64Decode(answerValues[0]);
                }
                else if (answerValues.Length > 1)
                {
                    // Several values are joined in sequence order. For example, "{seq00000}AAAA"
                    // and "{seq00001}BBBB" give "AAAABBBB", which is then decoded. A value whose
                    // prefix does not match its position is skipped, but the counter still
                    // advances.
                    string sequencedString = string.Empty;
                    int sequenceCounter = 0;

                    foreach (string tempAnswerValue in answerValues)
                    {
                        string compareTo = "{seq" + String.Format("{0:00000}", sequenceCounter) + "}";
                        if (tempAnswerValue.StartsWith(compareTo))
                        {
                            sequencedString += tempAnswerValue.Substring(tempAnswerValue.IndexOf("}") + 1);
                        }
                        sequenceCounter++;
                    }

                    actualAnswer = DynamicSchemaHelper.base64Decode(sequencedString);
                }

                System.Console.WriteLine("{0} {1}", SKSCode, actualAnswer);
                Answer answer = new Answer();
                answer.SKSCode = SKSCode;
                answer.Key = SKSCode;
                answer.Value = actualAnswer;

                answers.Add(answer);
            }

            // Controls are initialized for the intervention and result before the answers are set
            // on them.
            qPanel.InitializeUIPControls(currentInterventionForSchemaPrint, ri);
            //set all the answers to the questions 

            qPanel.SetAnswers(answers);
        }
        /// <summary>
        /// Reads the SKS code of each answer the panel defines, so it only returns codes after
        /// qPanel has loaded its XML.
        /// </summary>
        private ArrayList GetAllAnsSKSCodes()
        {

            ArrayList skscodes = new ArrayList();
            foreach (Answer a in qPanel.GetAnswers())
                skscodes.Add(a.SKSCode);
            return skscodes;
        }

        /// <summary>
        /// A 10-character number gets a dash after the sixth character, so "1234567890" becomes
        /// "123456-7890"; any other length is returned unchanged.
        /// </summary>
        public static string MassageCPRString(string S)
        {
            if (S.Length == 10)
            {
                S = S.Substring(0, 6) + "-" + S.Substring(6, 4);
            }
            return S;
        }

        /// <summary>
        /// Logger for this class; devdebug writes to it.
        /// </summary>
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
    }
}
