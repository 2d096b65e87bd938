/*
 * Shows one patient's materials in a list view, limited by an optional journal-item filter, and
 * lets the user change their status and expected start, open details, notes and evaluation, print,
 * and pass the current selection on to other tools. startFunction(args) builds the control and
 * wires its menus, reads the patient and intervention, gets the patient's business manager, picks
 * which material list to show, and fills the view. NotifyEnvironmentChange later refills it from
 * the environment and restores the selection. Edits are wrapped in the manager's Edit and Commit
 * calls, and StatusChanged handlers are kept in step with the listed rows so each change redraws
 * its row. MaterialListViewFormat turns one material into the cell texts and sort keys of a row,
 * chosen by column header text.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using System.Collections;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Journal.BM.Filters;
using PrireRel.CybeTor.Journal.UI.NotesView;
using PrireRel.CybeTor.Journal;
using System.Reflection;
using log4net;
using PrireRel.CybeTor.Dentist.DL;
using PrireRel.Framework;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.Interfaces;
using Statics = PrireRel.CybeTor.Framework.Statics;


namespace PrireRel.CybeTor.Journal.UI.MaterialsView
{
    public class MaterialListUIP : ToolContextUIPBase
    {
        /// <summary>
        /// Key in the start arguments under which an IJournalItemFilter may be passed;
        /// SetupFilterClass reads it.
        /// </summary>
        private const string CONST_FILTER_CLASS_ARGS_KEY = "filterClass";

        /// <summary>
        /// Optional filter. While null, every material of the chosen list is shown. Its Update
        /// event makes the view refill.
        /// </summary>
        private IJournalItemFilter _filterClass;
        ctrlMaterialList ctrl;
        /// <summary>
        /// Intervention from the start arguments; when those carry no material list, this
        /// intervention's Materials are shown.
        /// </summary>
        private Journal.BM.Model.InterventionItem intervention;
        IPatient _patient;

        private const string DELETE_CONFIRM = "MaterialListUIP.warnUserDelete";
        /// <summary>
        /// Business manager for the current patient, set in startFunction(args). Every change below
        /// sits between its Edit and Commit. Its Materials list is the fallback source and raises
        /// ItemAdded.
        /// </summary>
        private ContinuationBusinessManager cbm;
        /// <summary>
        /// Set only by NotifyEnvironmentChange. Its SKS code goes to new notes, and
        /// IsMaterialInDepartmentjournal compares diagnoses against it.
        /// </summary>
        private DiagnoseItem departmentJournal;
        private bool _altDown;

        private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// The material list last given in arguments, kept so OnM19Return can refill from the same
        /// source. A null value here means cbm.Materials.
        /// </summary>
        private System.Collections.ArrayList materialCollection=null;
        /// <summary>
        /// Takes the department journal and material list from the environment and refills the
        /// view, selecting materials tied to "selectedInterventions". It then also selects every
        /// row whose material is in "selectedMaterials". A missing "materials" entry leaves the
        /// field null, so the view falls back to cbm.Materials.
        /// </summary>
        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            base.NotifyEnvironmentChange(args);
            departmentJournal = args["departmentJournal"] as DiagnoseItem;
            materialCollection = args["materials"] as System.Collections.ArrayList;
            setupMaterialView(args["selectedInterventions"] as System.Collections.ArrayList, materialCollection);
            if (args.Contains("selectedMaterials"))
            {
                System.Collections.ArrayList selectedMaterials = (System.Collections.ArrayList)args["selectedMaterials"];

                // The code treats each row's Tag as its MaterialItem. Matching here uses
                // ArrayList.Contains, that is Equals, not the GepjId comparison used by
                // ContainsIntervention.
                foreach (ListViewItem item in ctrl.LV.Items)
                {
                    MaterialItem foundItem = (MaterialItem)item.Tag;
                    if (selectedMaterials.Contains(foundItem))
                        item.Selected = true;
                }
            }
        }

        /// <summary>
        /// Only sets the function identity and the tool context. The control does not exist until
        /// startFunction runs.
        /// </summary>
        public MaterialListUIP()
        {
            this.FunctionID = "M14";
            this.FunctionName = "Materialeoversigt";
            this.setWrappingContext(enumUIPContext.Tool);
            _altDown = false;
        }

        /// <summary>
        /// Creates the list control and subscribes every menu, key and selection handler. It must
        /// run before anything else touches ctrl, which is why startFunction(args) calls it first.
        /// </summary>
        public override void startFunction()
        {
            try
            {
                ctrl = new ctrlMaterialList();
                this.MainControl = ctrl;
            }
            catch (Exception e)
            {
                Console.WriteLine(e.Message);
            }

            ctrl.menuItemChangeExpectedStart.Click +=new EventHandler(menuItemChangeExpectedStart_Click);
            ctrl.mnuPrint.Click += new EventHandler(this.menuItemPrint_Click);
            ctrl.mnuViewDetails.Click += new EventHandler(mnuViewDetails_Click);
            ctrl.contextMenuMaterialList.Popup += new EventHandler(contextMenuMaterialList_Popup);
            ctrl.mnuOffsetBy1Week.Click += new EventHandler(mnuOffsetBy1Week_Click);
            ctrl.mnuOffsetBy1Month.Click += new EventHandler(mnuOffsetBy1Month_Click);
            ctrl.mnuOffsetBy3Months.Click +=new EventHandler(mnuOffsetBy3Months_Click);
            ctrl.mnuOffsetBy6Months.Click += new EventHandler(mnuOffsetBy6Months_Click);
            ctrl.mnuOffsetBy9Months.Click +=new EventHandler(mnuOffsetBy9Months_Click);
            ctrl.mnuOffsetBy12Months.Click +=new EventHandler(mnuOffsetBy12Months_Click);
            ctrl.suggestedStatusMenu.Click += new EventHandler(SetSuggestedStatus);
            ctrl.plannedStatusMenu.Click += new EventHandler(SetPlannedStatus);
            ctrl.progressStatusMenu.Click += new EventHandler(SetInProgressStatus);
            ctrl.terminatedStatusMenu.Click += new EventHandler(SetTerminatedStatus);
            ctrl.pauseStatusMenu.Click += new EventHandler(SetPauseStatus);
            ctrl.cancelledStatusMenu.Click += new EventHandler(SetCancelledStatus);
            ctrl.completedStatusMenu.Click += new EventHandler(SetCompletedStatus);
            ctrl.LV.KeyDown += new KeyEventHandler(LV_KeyDown);
            ctrl.menuAddGeneralNote.Click += new EventHandler(MenuAddGeneralNote_Click);

            ctrl.LV.SelectedIndexChanged += new EventHandler(LV_SelectedIndexChanged);
            ctrl.mnuEvalution.Click += new EventHandler(mnuEvalution_Click);
        }

        /// <summary>
        /// Opens a note dialog limited to the current patient, passing the department journal's SKS
        /// code, or null when no journal is set. The dialog is disposed once it closes. It needs
        /// _patient, so it only works after startFunction(args).
        /// </summary>
        void MenuAddGeneralNote_Click(object sender, EventArgs e)
        {
            //Vis kun pågældende patient

            NewPatientNote npn = new NewPatientNote(new List<int>() { _patient.EntityId }, departmentJournal?.SKSCode);
            npn.ShowDialog();
            npn.Dispose();
        }

        /// <summary>
        /// The order matters: control first, then the patient (required, or the start fails), then
        /// cbm, which setupMaterialView may read. The list shown is "materials" if given, else the
        /// intervention's Materials, else cbm.Materials. For example, with no "materials" but an
        /// intervention, that intervention's materials are listed. The filter is set before the
        /// first fill so that fill is already filtered.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            startFunction();

            
            intervention = (InterventionItem)args["intervention"];
            _patient = (IPatient)args["patientObject"];
            if (_patient == null)
                throw new UnableToStartUIPException("PatientObject is required for M14");

            cbm = BusinessManagers.continuationBusinessManager(_patient);

            System.Collections.ArrayList materialCollection = (System.Collections.ArrayList)args["materials"];
            // The field takes the raw argument before the fallbacks. With only an intervention
            // given it stays null, so a later refill from OnM19Return lists cbm.Materials, not the
            // intervention's materials.
            this.materialCollection= materialCollection;
            if (materialCollection == null && intervention != null)
            {
                materialCollection = intervention.Materials;
            }
            if (materialCollection == null && intervention == null)
            {
                materialCollection = cbm.Materials;
            }
            SetupFilterClass(args);
            setupMaterialView(null, materialCollection);

            // New materials added through the manager are appended one at a time by
            // AddListViewItem, without a full refill.
            cbm.Materials.ItemAdded += new MaterialAdded(Materials_ItemAdded);

        }

        /// <summary>
        /// Replaces the filter only when the key is present. The old filter's Update handler is
        /// removed first so only one filter drives refreshes. A value under the key that is not an
        /// IJournalItemFilter leaves no filter at all.
        /// </summary>
        private void SetupFilterClass(FunctionArguments args)
        {
            if (args.Contains(CONST_FILTER_CLASS_ARGS_KEY))
            {
                if(_filterClass != null)
                    _filterClass.Update -= _filterClass_Update;

                _filterClass = args[CONST_FILTER_CLASS_ARGS_KEY] as IJournalItemFilter;

                if (_filterClass != null)
                    _filterClass.Update += _filterClass_Update;
            }
        }

        /// <summary>
        /// Disposes the control before the base class.
        /// </summary>
        public override void Dispose()
        {
            ctrl.Dispose();
            base.Dispose();
        }
        /// <summary>
        /// Rebuilds the whole list. It unhooks StatusChanged from the current rows so repeated
        /// calls do not subscribe twice. It then keeps only materials the filter includes, hooks
        /// each one, and populates. Rows whose GepjId matches a material of selectedInterventions
        /// are selected and scrolled into view, and the list gets focus. A null
        /// selectedInterventions selects nothing.
        /// </summary>
        private void setupMaterialView(System.Collections.ArrayList selectedInterventions, System.Collections.ArrayList alMaterials)
        {
            // A fresh format object is installed on every call, so rows are always filled by
            // MaterialListViewFormat.
            ctrl.LV.ListViewFormat = new MaterialListViewFormat();
            foreach (MaterialItem itemForDelete in ctrl.LV.Objects)
            {
                itemForDelete.StatusChanged -= MaterialItem_StatusChanged;
            }

            System.Collections.ArrayList materials = null;

            if (log.IsDebugEnabled)
            {
                log.DebugFormat(" Setting up material view. Did we get materials passed to us? {0} " , alMaterials == null ? "Yes" : "No");
            }

            // A null list falls back to the manager's full material list.
            materials = alMaterials == null ? cbm.Materials : alMaterials;

            if (materials != null)
            {
                var includedMaterials = new System.Collections.ArrayList();
                foreach (Journal.BM.Model.MaterialItem mi in materials)
                {
                    // Excluded materials get no StatusChanged handler, so their changes never
                    // redraw a row.
                    if(_filterClass != null && !_filterClass.IsIncluded(mi))
                        continue;

                    mi.StatusChanged += new EventHandler(this.MaterialItem_StatusChanged);
                    includedMaterials.Add(mi);
                }
                ctrl.LV.Populate(includedMaterials);

                foreach (Journal.BM.Model.MaterialItem mi in includedMaterials)
                {
                    if (ContainsIntervention(mi, selectedInterventions))
                    {
                        ctrl.LV.SelectObject(mi);
                    }
                }
                // Each selected row is scrolled into view in turn.
                if (ctrl.LV.SelectedItems.Count > 0)
                {
                    foreach (ListViewItem lvi in ctrl.LV.SelectedItems)
                    {
                        lvi.EnsureVisible();
                    }
                }
            }
            ctrl.LV.Focus();
        }

        /// <summary>
        /// Unhooks StatusChanged from every row before clearing, so removed materials no longer
        /// call back into this view.
        /// </summary>
        private void ClearLisView()
        {
            foreach (ListViewItem item in ctrl.LV.Items)
            {
                ((MaterialItem)item.Tag).StatusChanged -= new EventHandler(MaterialItem_StatusChanged);
            }
            ctrl.LV.Items.Clear();
        }

        /// <summary>
        /// True when any diagnose of any of the material's interventions, or of that intervention's
        /// direct parent, has departmentJournal as its ParentDiagnose. Only one parent level is
        /// checked. With departmentJournal null, a diagnose whose ParentDiagnose is null also
        /// matches.
        /// </summary>
        private bool IsMaterialInDepartmentjournal(PrireRel.CybeTor.Journal.BM.Model.MaterialItem mi)
        {
            foreach (Journal.BM.Model.InterventionItem ii in mi.Interventions)
            {
                foreach (Journal.BM.Model.DiagnoseItem di in ii.Diagnoses)
                {
                    if (departmentJournal == di.ParentDiagnose)
                        return true;
                }

                if (ii.ParentIntervention != null)
                {
                    foreach (Journal.BM.Model.DiagnoseItem di in ii.ParentIntervention.Diagnoses)
                    {
                        if (departmentJournal == di.ParentDiagnose)
                            return true;
                    }
                }
            }

            return false;
        }

        /// <summary>
        /// Appends a column and returns it. Its header text is what MaterialListViewFormat switches
        /// on to fill that column.
        /// </summary>
        private ColumnHeader addHeader(string header, int width)
        {
            ColumnHeader col = new ColumnHeader();
            col.Text = header;
            col.Width = width;
            ctrl.LV.Columns.Add(col);
            return col;
        }

        /// <summary>
        /// Single-item counterpart of setupMaterialView: same filter check, same handler hook and
        /// same selection rule, but appended without clearing the list.
        /// </summary>
        private void AddListViewItem(Journal.BM.Model.MaterialItem mi, System.Collections.ArrayList selectedInterventions)
        {
            
            if (_filterClass != null && !_filterClass.IsIncluded(mi))
            {
                if(log.IsDebugEnabled)
                {
                    log.DebugFormat("Item skipped due to filters {0} " , mi);
                }
                
                return;
            }

            mi.StatusChanged += new EventHandler(this.MaterialItem_StatusChanged);
            ctrl.LV.Add(mi);



            if (ContainsIntervention(mi, selectedInterventions))
            {
                ctrl.LV.SelectObject(mi);
            }
        }
        /// <summary>
        /// Matches by GepjId, not by object, so another object with the same id counts. For
        /// example, if a selected intervention holds materials with ids 5 and 7, a material with id
        /// 7 returns true. A null list returns false.
        /// </summary>
        private bool ContainsIntervention(Journal.BM.Model.MaterialItem mi, System.Collections.ArrayList interventions)
        {
            if (interventions == null)
                return false;

            foreach (Journal.BM.Model.InterventionItem ism in interventions)
            {
                foreach (Journal.BM.Model.MaterialItem ismi in ism.Materials)
                {
                    if (ismi.GepjId == mi.GepjId)
                        return true;
                }
            }

            return false;
        }

        /// <summary>
        /// Only a logged-in user in the Dentist role invalidates the material. For anyone else the
        /// call does nothing and gives no message.
        /// </summary>
        internal void Delete(MaterialItem matitem)
        {
            if (isLoginDentist())
            {
                cbm.Invalidate(matitem);
            }
        }

        /// <summary>
        /// One confirmation covers all selected rows. Each material is then passed to Delete and
        /// its row rebuilt, even when Delete did nothing for a non-dentist.
        /// </summary>
        private void menuItemDeleteMaterial_Click(object sender, EventArgs e)
        {
            if (ctrl.LV.SelectedItems.Count > 0)
            {
                if (MessageBox.Show("Er du sikker på at du vil slette dette materiale?", "Bekræftelse!", MessageBoxButtons.YesNo) == DialogResult.Yes)
                {
                    foreach (ListViewItem lvi in ctrl.LV.SelectedItems)
                    {
                        MaterialItem mi = (MaterialItem)lvi.Tag;
                        this.Delete(mi);
                        ctrl.LV.Rebuild(mi);
                    }
                }
            }
        }

        private void menuItemChangeExpectedStart_Click(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// For each selected material, a missing expected start is first set to today, outside the
        /// edit. Months are then added before days, inside that material's own Edit and Commit.
        /// AddMonths keeps the day where it can and otherwise uses the month's last day, so the
        /// 31st plus one month lands on the 28th, 29th or 30th. One week is passed as 0 months and
        /// 7 days.
        /// </summary>
        private void OffsetExpectedStart(int months, int days)
        {
            foreach (ListViewItem lvi in ctrl.LV.SelectedItems)
            {
                MaterialItem mi = lvi.Tag as MaterialItem;
                if (!mi.Status.ExpectedStart.HasValue)
                    mi.Status.ExpectedStart = DateTime.Today;
                cbm.Edit();
                mi.Status.ExpectedStart = mi.Status.ExpectedStart.Value.AddMonths(months);
                mi.Status.ExpectedStart = mi.Status.ExpectedStart.Value.AddDays(days);
                cbm.Commit();
            }


        }

        /// <summary>
        /// Prints the wrapping window with the shared stylesheet; without a wrapper window nothing
        /// is printed.
        /// </summary>
        private void menuItemPrint_Click(object sender, EventArgs e)
        {
            Form f = this.WrapperWindow;
            if (f != null)
                PrintTools.PrintForm(f, Statics.StyleSheetFileName);
            return;
        }

        /// <summary>
        /// If any selected material is imported, every top-level menu item is disabled and nothing
        /// else happens. Otherwise the item-specific entries are reset and re-enabled from the
        /// selection count. Details, status and expected start need at least one row. Evaluation is
        /// enabled only for exactly one row, while its Visible is set false on each popup.
        /// </summary>
        void contextMenuMaterialList_Popup(object sender, EventArgs e)
        {
            foreach (ListViewItem lvi in ctrl.LV.SelectedItems)
            {
                if (ImportedJournalItemsFilter.IsMaterialImported((MaterialItem)lvi.Tag) == true)
                {
                    foreach (MenuItem mi in ctrl.contextMenuMaterialList.MenuItems)
                    {
                        mi.Enabled = false;
                    }
                    return;
                }
            }

            ctrl.mnuViewDetails.Enabled = false;
            ctrl.mnuSetStatus.Enabled = false;
            ctrl.menuItemChangeExpectedStart.Enabled = false;
            ctrl.mnuEvalution.Enabled = false;
            ctrl.mnuEvalution.Visible = false;
            ctrl.menuItem4.Visible = false;
            
            if (ctrl.LV.SelectedItems.Count > 0)
            {
                ctrl.mnuViewDetails.Enabled = true;
                ctrl.mnuSetStatus.Enabled = true;
                ctrl.menuItemChangeExpectedStart.Enabled = true;
                if(ctrl.LV.SelectedItems.Count == 1)
                {
                    ctrl.mnuEvalution.Enabled = true;
                }
            }
        }

        /// <summary>
        /// Role check against the logged-in user's profile.
        /// </summary>
        private bool isLoginDentist()
        {
            return this.LoggedUserProfile.IsInRole(enumUserRoles.Dentist);
        }

        /// <summary>
        /// Handler for cbm.Materials.ItemAdded. With null interventions, the new row is never
        /// selected.
        /// </summary>
        void Materials_ItemAdded(InterventionItem sender, MaterialItem material)
        {
            AddListViewItem(material, null);
        }

        private void mnuOffsetBy1Month_Click(object sender, EventArgs e)
        {
            this.OffsetExpectedStart(1, 0);
        }

        private void mnuOffsetBy1Week_Click(object sender, EventArgs e)
        {
            this.OffsetExpectedStart(0, 7);
        }

        private void mnuOffsetBy3Months_Click(object sender, EventArgs e)
        {
            this.OffsetExpectedStart(3, 0);
        }

        private void mnuOffsetBy6Months_Click(object sender, EventArgs e)
        {
            this.OffsetExpectedStart(6, 0);
        }

        private void mnuOffsetBy9Months_Click(object sender, EventArgs e)
        {
            this.OffsetExpectedStart(9, 0);
        }

        private void mnuOffsetBy12Months_Click(object sender, EventArgs e)
        {
            this.OffsetExpectedStart(12, 0);
        }

        private void mnuOffsetOptional_Click(object sender, EventArgs e)
        {
            ShowChangeExpectedTimeAndDuration();
        }

        /// <summary>
        /// Works only with exactly one selected row. It launches function M565 with empty
        /// arguments, and AfterChangeDate receives the result.
        /// </summary>
        private void ShowChangeExpectedTimeAndDuration()
        {
            if (ctrl.LV.SelectedItems.Count == 1)
            {
                FunctionArguments fargs = new FunctionArguments();
                LaunchFunctionEventAgrs launchArgs = new LaunchFunctionEventAgrs("M565", true, new UIPCallBackDelegate(AfterChangeDate), fargs);
                OnFunctionLaunchRequest(this, launchArgs);
            }
        }

        /// <summary>
        /// Acts only on successful completion and only if exactly one row is still selected. "Date"
        /// and "Duration" are read from the return values, with the duration narrowed from long to
        /// int. Both are written to that material inside one Edit and Commit.
        /// </summary>
        private void AfterChangeDate(FunctionCompleteEventArgs args)
        {
            if (args.CompletionStatus != enumFunctionCompletionStatus.Successful)
                return;
            if (ctrl.LV.SelectedItems.Count == 1)
            {
                MaterialItem mi = (MaterialItem)ctrl.LV.SelectedItems[0].Tag;
                DateTime date = (DateTime)args.ReturnValues["Date"];
                long duration = (long)args.ReturnValues["Duration"];
                cbm.Edit();
                mi.Status.ExpectedStart = date;
                mi.Status.ExpectedDuration = (int)duration;
                cbm.Commit();
            }
        }

        private void mnuViewDetails_Click(object sender, System.EventArgs e)
        {
            ShowMaterialDetails();
        }

        /// <summary>
        /// Opens function M19 for the first selected material together with the patient. With
        /// several rows selected, the rest are ignored.
        /// </summary>
        private void ShowMaterialDetails()
        {
            if (ctrl.LV.SelectedItems.Count > 0)
            {
                MaterialItem mi = (MaterialItem)ctrl.LV.SelectedItems[0].Tag;
                FunctionArguments fargs = new FunctionArguments();
                fargs["materialItem"] = mi;
                fargs["patientObject"] = _patient;
                LaunchFunctionEventAgrs launchArgs = new LaunchFunctionEventAgrs("M19", true, new UIPCallBackDelegate(OnM19Return), fargs);
                OnFunctionLaunchRequest(this, launchArgs);
            }
        }

        /// <summary>
        /// Refills from materialCollection when the returned "invalidated" value converts to true,
        /// so an invalidated material is redrawn or dropped according to the source and the filter.
        /// </summary>
        private void OnM19Return(FunctionCompleteEventArgs returnValues)
        {
            if (Convert.ToBoolean(returnValues.ReturnValues["invalidated"]))
                setupMaterialView(null, materialCollection);
        }

        /// <summary>
        /// Collects the selected materials and each distinct intervention they belong to, and
        /// pushes both under id 1. "materials" and "selectedMaterials" refer to the same list
        /// object. An empty selection pushes empty lists.
        /// </summary>
        private void LV_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            System.Collections.ArrayList materials = new System.Collections.ArrayList();
            System.Collections.ArrayList intv = new System.Collections.ArrayList();
            foreach (ListViewItem lvi in ctrl.LV.SelectedItems)
            {
                MaterialItem mi = lvi.Tag as MaterialItem;
                materials.Add(mi);
                foreach (InterventionItem ii in mi.Interventions)
                {
                    if (!intv.Contains(ii))
                        intv.Add(ii);
                }
                
            }
            FunctionArguments a = new FunctionArguments();
            a["interventions"] = intv;
            a["materials"] = materials;
            a["selectedMaterials"] = materials;
            ObjectPushEventArgs args = new ObjectPushEventArgs(1, a);
            OnObjectPush(this, args);
        }

        /// <summary>
        /// Writes the given status code to every selected material, each inside its own Edit and
        /// Commit. The handlers below only choose which code to pass.
        /// </summary>
        private void SetStatus(string SKScode)
        {
            foreach (ListViewItem lvi in ctrl.LV.SelectedItems)
            {
                MaterialItem mi = lvi.Tag as MaterialItem;
                cbm.Edit();
                mi.Status.SKScode = SKScode;
                cbm.Commit();
            }
        }
        private void SetSuggestedStatus(object sender, EventArgs e)
        {
            SetStatus("TMTABB03");
        }
        private void SetPlannedStatus(object sender, EventArgs e)
        {
            SetStatus("TMTABB07");
        }
        private void SetInProgressStatus(object sender, EventArgs e)
        {
            SetStatus("TMTABB09");
        }
        private void SetTerminatedStatus(object sender, EventArgs e)
        {
            SetStatus("TMTABB08");
        }
        private void SetPauseStatus(object sender, EventArgs e)
        {
            SetStatus("TMTABB06");
        }
        private void SetCancelledStatus(object sender, EventArgs e)
        {
            SetStatus("TMTABB02");
        }
        private void SetCompletedStatus(object sender, EventArgs e)
        {
            SetStatus("TMTABB10");
        }
        /// <summary>
        /// The Alt flag follows Alt on every key, so Return with Alt held opens details and a
        /// Return after Alt was released does not. Nothing opens when any selected material is
        /// imported, and the flag is cleared before that check.
        /// </summary>
        private void LV_KeyDown(object sender, KeyEventArgs e)
        {
            if (ctrl.LV.SelectedItems.Count == 0)
                return;

            _altDown = e.Alt;
            if (e.KeyCode == Keys.Return && _altDown == true)
            {
                _altDown = false;
                foreach (ListViewItem lvi in ctrl.LV.SelectedItems)
                {
                    if (ImportedJournalItemsFilter.IsMaterialImported((MaterialItem)lvi.Tag) == true)
                        return;
                }
                mnuViewDetails_Click(sender, e);


            }
        }

        /// <summary>
        /// Redraws only the row of the material that changed and gives the list focus again.
        /// Senders that are not materials are ignored.
        /// </summary>
        private void MaterialItem_StatusChanged(object sender, System.EventArgs ee)
        {
            MaterialItem mi = sender as MaterialItem;
            if (mi != null)
            {
                ctrl.LV.Rebuild(mi);
                ctrl.LV.Focus();
            }
        }

        /// <summary>
        /// Filter changes are ignored while the control is hidden. The refill passes null lists, so
        /// it shows cbm.Materials and selects nothing.
        /// </summary>
        void _filterClass_Update(object sender, System.EventArgs e)
        {
            if (!ctrl.Visible)
                return;

            setupMaterialView(null, null);
            
        }

        /// <summary>
        /// Needs a selected row. It looks up the dentist recorded as documenting the first
        /// material's status and launches function M700 with that dentist's login id as
        /// "studentIdForSearch".
        /// </summary>
        private void mnuEvalution_Click(object sender, EventArgs e)
        {
            MaterialItem mi = (MaterialItem)ctrl.LV.SelectedItems[0].Tag;
            FunctionArguments fargs = new FunctionArguments();
            DentistObject dentist = (DentistObject)DataManagerFactory.DentistDataManager.GetObjectByID(mi.Status.Documented.UserId.ToString());
            fargs["studentIdForSearch"] = dentist.LoginId;
            LaunchFunctionEventAgrs launchArgs = new LaunchFunctionEventAgrs("M700", fargs);
            OnFunctionLaunchRequest(this, launchArgs);
        }

        #region Dispose
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        public override void Dispose(bool disposing)
        {
            // Removes the handlers held by the list, the manager, the filter and each listed
            // material, so none of them keep calling this view after disposal.
            if (disposing)
            {
                ctrl.LV.SelectedIndexChanged -= new EventHandler(LV_SelectedIndexChanged);
                cbm.Materials.ItemAdded -= Materials_ItemAdded;
                if(_filterClass != null)
                    _filterClass.Update -= _filterClass_Update;

                foreach (MaterialItem mi in ctrl.LV.Objects)
                {
                    mi.StatusChanged -= MaterialItem_StatusChanged;
                }
            }
            base.Dispose(disposing);
        }
        #endregion
    }

    /// <summary>
    /// Fills one row: for each column in display order it adds a shown text and a sort key, so both
    /// lists line up with the columns. The header text picks the value, and an unknown header gets
    /// "?" in both.
    /// </summary>
    public class MaterialListViewFormat : PrireRel.Controls.ListViewFormat
    {
        public override void Populate(PrireRel.Controls.CleverListViewItem CLVI)
        {
            // Rows whose Tag is not a MaterialItem are left unchanged.
            MaterialItem mi = CLVI.Tag as MaterialItem;
            if (mi == null)
                return;

            System.Collections.ArrayList list = new System.Collections.ArrayList();
            System.Collections.ArrayList sortByValues = new System.Collections.ArrayList();
            foreach (ColumnHeader col in ListView.Columns)
            {
                string header = col.Text;
                switch (header)
                {
                    case "Materiale": list.Add(mi.Term);
                        sortByValues.Add(mi.Term);
                        break;
                    case "Sted": list.Add(mi.Location.Text);
                        // The sort key is the focus code of the first location, not the shown
                        // location text, so rows sort by code; a material with no locations sorts
                        // by an empty key.
                        if (mi.Location.Locations.Length > 0)
                            sortByValues.Add(mi.Location.Locations[0].FocusSksCode);
                        else
                            sortByValues.Add(string.Empty);
                        break;
                    case "Status": list.Add(mi.Status.Term);
                        sortByValues.Add(mi.Status.Term);
                        break;
                    case "Årsag/Diagnose": 
                        // A material with no interventions, or an intervention with no diagnoses,
                        // shows an empty cell.
                        string diag = string.Empty;
                        if (mi.Interventions.Count > 0 && mi.Interventions[0] != null && mi.Interventions[0].Diagnoses.Count > 0)
                            diag = mi.Interventions[0].Diagnoses[0]?.Term ?? string.Empty;
                        list.Add(diag);
                        sortByValues.Add(diag);
                        break;
                    // Shown as a day-month-year date; a material with no expected start shows an
                    // empty cell.
                    case "Forventet start":
                        if (mi.Status.ExpectedStart != null)
                            list.Add(mi.Status.ExpectedStart.Value.Date.ToString("dd-MM-yyyy"));
                        else
                            list.Add("");
                        sortByValues.Add(mi.Status.Term);
                        break;
                    // The interventions are shown as comma-separated text. Any exception from the
                    // conversion leaves the cell empty instead of stopping the row.
                    case "Behandlinger":
                        string json = "";
                        try
                        {
                            json = JournalHelper.ConvertToCSV(mi.Interventions, false);
                        }
                        catch (Exception)
                        {
                        }
                        list.Add(json);
                        sortByValues.Add(json);
                        break;
                    // Shown as day-month-year text but sorted by the DateTime itself, so sorting
                    // follows time order rather than text order.
                    case "Rettet":
                        list.Add(mi.Status.Documented.Date.ToString("dd-MM-yyyy"));
                        sortByValues.Add(mi.Status.Documented.Date);
                        break;
                    // A missing duration shows an empty cell and sorts as zero.
                    case "Varighed":
                        if (mi.Status.ExpectedDuration != null)
                        {
                            list.Add(mi.Status.ExpectedDuration.Value.ToString());
                            sortByValues.Add(mi.Status.ExpectedDuration.Value);
                        }
                        else
                        {
                            list.Add("");
                            sortByValues.Add(0);
                        }
                        break;
                    // Both headers show the deciding user's initials, and only when the status is
                    // approved; otherwise the cell is empty.
                    case "Godk.":
                    case "Beh.":
                        string init = "";
                        if (mi.Status.isApproved == true)
                            init = mi.Status.Decided.Initials;
                        list.Add(init);
                        sortByValues.Add(init);
                        break;
                    case "Aktuel note":
                        string notes = JournalHelper.GenerateJournalListViewNote(mi);
                        list.Add(notes);
                        sortByValues.Add(notes);
                        break;
                    // An asterisk marks a material that has notes.
                    case "Nt.":
                        string hasnote = "";
                        if (mi.HasNotes == true)
                            hasnote = "*";
                        list.Add(hasnote);
                        sortByValues.Add(hasnote);
                        break;
                    // A missing dose shows an empty cell and sorts as zero.
                    case "Dosis":
                        if (mi.DrugMeasure != null)
                        {
                            list.Add(mi.DrugMeasure.Value.ToString());
                            sortByValues.Add(mi.DrugMeasure.Value);
                        }
                        else
                        {
                            list.Add("");
                            sortByValues.Add(0d);
                        }
                        break;
                    case "Enhed":
                        list.Add(mi.DrugUnitName);
                        sortByValues.Add(mi.DrugUnitName);
                        break;
                    case "Navn":
                        string name = mi.Status.Documented.Name;
                        list.Add(name);
                        sortByValues.Add(name);
                        break;
                    case "Stillingsbetegnelse":
                        string job = mi.Status.Documented.JobTitle;
                        list.Add(job);
                        sortByValues.Add(job);
                        break;
                    default:
                        list.Add("?");
                        sortByValues.Add("?");
                        break;
                }
            }
            // The shown texts and sort keys are handed to the row together, one pair per column.
            CLVI.Populate(list, sortByValues);
        }
    }
}
