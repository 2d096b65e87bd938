/*
 * Lists the materials of one intervention and lets the user approve them, change their status,
 * shift their expected start date, open details, print the list or add a patient note.
 * startFunction stores the intervention and patient, then Init builds the control, launches the
 * child function M70 inside the control's input viewport and wires the menu handlers. PrepareData
 * then fetches the continuation business manager for the patient and fills the list. Each row's
 * Tag holds its MaterialItem, and every context-menu action reads the selection back from it.
 * Edits to selected rows are bracketed by cbm.Edit and cbm.Commit, after which the list is
 * rebuilt.
 */
using System;
using System.Windows.Forms;
using System.Collections.Generic;

using PrireRel.Data;
using PrireRel.Data.Filters;

using PrireRel.Framework;

using PrireRel.Controls.Interfaces;

using PrireRel.General;
using PrireRel.Interfaces;

using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using static PrireRel.CybeTor.Framework.Delegates;

using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;

using PrireRel.CybeTor.Journal.UI.NotesView;

using log4net;

namespace PrireRel.CybeTor.Journal.UI.AddDeleteMaterial
{
    /// <summary>
    /// Tool function for adding and removing materials on an intervention.
    /// </summary>
    public class AddDeleteMaterialUIP : ToolContextUIPBase
    {
        /// <summary>
        /// The control hosting the material list and the child function's viewport; it is created
        /// in Init and disposed in Dispose.
        /// </summary>
        private ctrlAddDeleteMaterial ctrl;
        private IPatient patient;
        private InterventionItem intervention;
        /// <summary>
        /// Holds the Guid that the launch request returned for the child function M70.
        /// </summary>
        private Guid m70;
        /// <summary>
        /// Continuation business manager for the patient, set in PrepareData; every approve, status
        /// and date change runs between its Edit and Commit.
        /// </summary>
        ContinuationBusinessManager cbm;
        private CommandBase _cmdClose;
        /// <summary>
        /// The child function's UIP, looked up by Guid after launch; it stays unset in the test
        /// environment, which is why QueryClose checks IsInTestEnv before reading it.
        /// </summary>
        private IUIProcess uipM70;
        private bool _altDown; //for M59, to know if alt key is down
        
        private const string MSG_INVALID_ENTRY = "AddDeleteMaterialUIP.InvalidEntry";

        /// <summary>
        /// Sets the function ID and display name; no control exists until startFunction runs Init.
        /// </summary>
        public AddDeleteMaterialUIP()
            : base()
        {
            this.FunctionID = "M12";
            this.FunctionName = "Tilføj slet materiale";
            this._altDown = false;
        }

        #region implementation of abstract UIP interfaces methods
        public override void startFunction()
        {
            // The function needs an intervention and a patient, so the argument-less entry point
            // is refused.
            throw new System.NotSupportedException("M12 cannot be invoked without initial arguments.");
        }

        /// <summary>
        /// Base startup runs first, then both objects are read from args, and only then Init and
        /// PrepareData, which both depend on them.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            base.startFunction();

            // A key that is present with a null value throws; a key that is absent is skipped and
            // leaves the field unchanged.
            if (args.Contains("interventionItem"))
            {
                intervention = (InterventionItem)args["interventionItem"];

                if (intervention == null)
                {
                    throw new ArgumentNullException("InterventionItem", "M12 expects an intervention object to be passed in. But it was either null or not supplied.");
                }
            }
            if (args.Contains("patientObject"))
            {
                patient = (IPatient)args["patientObject"];

                if ((object)patient == null)
                {
                    throw new ArgumentNullException("patientObject", "M12 expects an patient object to be passed in. But it was either null or not supplied.");
                }
            }

            // Init must come before PrepareData, because PrepareData fills the list view that Init
            // creates.
            Init();
            PrepareData();

        }

        public override bool QueryClose()
        {
            // Closing is asked about only when the embedded child function reports unsaved
            // changes; the user's Yes or No is returned directly and skips the base check.
            if (!IsInTestEnv)
            {
                if (uipM70.IsDirty)
                {
                    if (DisplayUserMessage(PrireRel.CybeTor.Properties.Resources.InputParserQueryClose,
                        System.Windows.Forms.MessageBoxButtons.YesNo) == System.Windows.Forms.DialogResult.Yes)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
            }

            // With no dirty child, or in the test environment, the base class decides.
            return base.QueryClose();
        }

        public override void Dispose()
        {
            // The control is disposed before the base class is disposed.
            ctrl.Dispose();
            base.Dispose();
        }
        #endregion

        private void Init()
        {
            // The control must exist before launchChildModules runs, because the child is given
            // ctrl.InputFieldViewPort as its viewport.
            ctrl = new ctrlAddDeleteMaterial();

            this.MainControl = ctrl;
            setWrappingContext(enumUIPContext.Tool);
            this.IsDirty = false;

            // The standard OK, Cancel and Apply items are removed; a single close command replaces
            // them and also answers the Escape key.
            MenuItemOK = null;
            MenuItemCancel = null;
            MenuItemApply = null;
            // The launch passes patient and intervention, so startFunction must have set them
            // before Init runs.
            LaunchFunctionEventAgrs launchRes = launchChildModules();
            m70 = launchRes.LaunchedGuid;

            _cmdClose = new CommandBase("&Luk");
            // Closing by menu goes through QueryClose, so a dirty child can still prompt the user.
            _cmdClose.Click += new EventHandler(this.OkButtonEventHandler);
            this.AddDynamicMenuItem(_cmdClose);
            MenuItemEscapeKey = _cmdClose;


            // The popup handler sets which context-menu items are enabled each time the menu
            // opens, based on the current selection.
            ctrl.contextMenuMaterialList.Popup += new EventHandler(contextMenuMaterialList_Popup);
            ctrl.menuItemApprove.Click += new EventHandler(menuItemApprove_Click);

            ctrl.mnuOffsetBy1Week.Click += new EventHandler(mnuOffsetBy1Week_Click);
            ctrl.mnuOffsetBy1Month.Click += new EventHandler(mnuOffsetBy1Month_Click);
            ctrl.mnuOffsetBy3Months.Click += new EventHandler(mnuOffsetBy3Months_Click);
            ctrl.mnuOffsetBy6Months.Click += new EventHandler(mnuOffsetBy6Months_Click);
            ctrl.mnuOffsetBy9Months.Click += new EventHandler(mnuOffsetBy9Months_Click);
            ctrl.mnuOffsetBy12Months.Click += new EventHandler(mnuOffsetBy12Months_Click);

            ctrl.suggestedStatusMenu.Click += new System.EventHandler(SetSuggestedStatus);
            ctrl.plannedStatusMenu.Click += new System.EventHandler(SetPlannedStatus);
            ctrl.progressStatusMenu.Click += new System.EventHandler(SetInProgressStatus);
            ctrl.terminatedStatusMenu.Click += new System.EventHandler(SetTerminatedStatus);
            ctrl.pauseStatusMenu.Click += new System.EventHandler(SetPauseStatus);
            ctrl.cancelledStatusMenu.Click += new System.EventHandler(SetCancelledStatus);
            ctrl.completedStatusMenu.Click += new System.EventHandler(SetCompletedStatus);
            ctrl.mnuViewDetails.Click += new System.EventHandler(this.mnuViewDetails_Click);

            ctrl.listViewMaterialer.KeyDown += new System.Windows.Forms.KeyEventHandler(this.LV_KeyDown);

            ctrl.mnuPrint.Click += new System.EventHandler(this.menuItemPrint_Click);
            ctrl.menuAddGeneralNote.Click += new System.EventHandler(this.MenuAddGeneralNote_Click);
        }
        /// <summary>
        /// Opens a modal note dialog for this patient alone and disposes it once the dialog closes.
        /// </summary>
        private void MenuAddGeneralNote_Click(object sender, EventArgs e)
        {
            NewPatientNote patientNote = new NewPatientNote(new List<Int32> { patient.EntityId });
            patientNote.ShowDialog();
            patientNote.Dispose();
        }
        #region event handlers

        /// <summary>
        /// Close runs only when QueryClose allows it.
        /// </summary>
        private void OkButtonEventHandler(object sender, EventArgs e)
        {
            if (QueryClose())
                Close();
        }

        #endregion event handlers

        private void PrepareData()
        {
            cbm = BusinessManagers.continuationBusinessManager(patient);
            // Any material added to the intervention rebuilds the whole list through
            // Refresh_Materials_List.
            intervention.Materials.ItemAdded += new PrireRel.CybeTor.Journal.BM.Model.MaterialAdded(this.Refresh_Materials_List);
            showMaterial();
            ctrl.lblPhaseData.Text = intervention.Term;
        }
        /// <summary>
        /// Clears the list and builds one row per material, in the column order of the string array
        /// below, from the given intervention.
        /// </summary>
        private void InsertMaterialToListView(InterventionItem intervention)
        {
            ctrl.listViewMaterialer.Items.Clear();
            string _statusterm = string.Empty;
            string _materialterm = string.Empty;
            string _placering = string.Empty;
            string _handling = string.Empty;

            string _varighed = string.Empty;
            string _dosering = string.Empty;
            string _enhed = string.Empty;
            string _forventetStart = string.Empty;
            string _behandler = string.Empty;
            string _bemaerkninger = string.Empty;

            // The cell variables are declared outside the loop, so each one is reassigned on every
            // pass to keep values from leaking into the next row.
            foreach (MaterialItem materialeitem in intervention.Materials)
            {
                // If reading any field of a material throws, that material gets no row and the
                // loop goes on with the next one.
                try
                {
                        _materialterm = materialeitem.Term;
                        _statusterm = materialeitem.Status.Term;
                        _placering = materialeitem.Location != null ? materialeitem.Location.Text : string.Empty;
                        // A duration with no value is shown as an empty string.
                        if (materialeitem.Status.ExpectedDuration.HasValue)
                            _varighed = materialeitem.Status.ExpectedDuration.Value.ToString();
                        else
                            _varighed = string.Empty;
                     
                    // Convert.ToString uses the current culture, so a DrugMeasure of 5.2 shows as
                    // "5,2" under a culture with a comma decimal separator.
                    if (materialeitem.DrugMeasure.HasValue)
                        _dosering = Convert.ToString(materialeitem.DrugMeasure.Value);
                    else
                        _dosering = string.Empty;
                    _enhed = materialeitem.DrugUnitName;
                    // The expected start is shown as the full date and time in the current
                    // culture's format, or as an empty cell if there is none.
                    if (materialeitem.Status.ExpectedStart.HasValue)
                        _forventetStart = Convert.ToString(materialeitem.Status.ExpectedStart.Value);
                    else
                        _forventetStart = string.Empty;

                    if (materialeitem.Status.Decided != null)
                    {
                        // The approver's initials come from the dentist lookup keyed by the
                        // decided user id; an unknown approver or one without initials leaves the
                        // cell empty.
                        DentistObject approver = (DentistObject)(object)DataManagerFactory.DentistDataManager.GetObjectByID(materialeitem.Status.Decided.UserId.ToString());
                        _behandler = approver != null && approver.Initials != null ? approver.Initials.ToUpper() : string.Empty;
                    }
                    else
                    {
                        _behandler = string.Empty;
                    }
                    _bemaerkninger = materialeitem.Status.Note;

                    // The order of the cells here must match the list view's column order.
                    ListViewItem materialeitemstolistview = new ListViewItem(new string[]
                           {
                                _materialterm,
                                _statusterm, 
                                _placering, 
                                _varighed,
                                _handling,
                                _dosering,
                                _enhed,
                                _forventetStart,
                                _behandler,
                                _bemaerkninger
                           });
                    // The Tag is how the context-menu handlers get the MaterialItem back from a
                    // selected row.
                    materialeitemstolistview.Tag = materialeitem;

                    ctrl.listViewMaterialer.Items.Add(materialeitemstolistview);
                }
                catch { }
            }
        }

        /// <summary>
        /// Launches M70 with patient, intervention and hidebuttons set to true, hosts it in this
        /// control's viewport and returns the launch event, whose LaunchedGuid Init stores.
        /// </summary>
        internal LaunchFunctionEventAgrs launchChildModules()
        {
            FunctionArguments parameters = new FunctionArguments();
            parameters.Add("patientObject", patient);
            parameters.Add("intervention", intervention);
            parameters.Add("hidebuttons", true);

            LaunchFunctionEventAgrs e = new LaunchFunctionEventAgrs("M70", false, null, parameters);

            // Setting the viewport makes the child appear inside this control rather than as a
            // separate window.
            e.ViewPort = ctrl.InputFieldViewPort;

            base.OnFunctionLaunchRequest(this, e);

            // In the test environment no UIP is fetched, so no child menu items are merged in.
            if (!IsInTestEnv)
            {
                // get the UIP reference
                uipM70 = UIController.GetUIP(e.LaunchedGuid);


                foreach (ICommand command in ((IPatientContextUIP)uipM70).DynamicMenu)
                {

                    // The child's dynamic menu commands are copied into this function's menu,
                    // except those whose text is "&Fraser" or "&Begreber".
                    if (command.Text != "&Fraser" && command.Text != "&Begreber")
                        AddDynamicMenuItem(command);
                }

                // The child's save item is added last, so the user can save the child's input from
                // this function's menu.
                AddDynamicMenuItem(((IPatientContextUIP)uipM70).MenuItemSave);

            }

            return e;

        }
        

        internal void showMaterial()
        {
            ctrl.listViewMaterialer.Items.Clear();
            this.InsertMaterialToListView(intervention);
        }

        /// <summary>
        /// Reports completion with a Successful status.
        /// </summary>
        private void ctrl_Cancel(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
            args.CompletionStatus = enumFunctionCompletionStatus.Successful;
            base.OnFunctionCompletion(this, args);
        }
        private void intervention_StatusChanged(object sender, System.EventArgs e)
        {
            showMaterial();
        }

        #region listView contextmenu functionality
        /// <summary>
        /// this method handles the contextmenu on the listview
        /// </summary>
        private void contextMenuMaterialList_Popup(object sender, EventArgs e)
        {
            // Every item is disabled first, so a menu opened with no selected row offers nothing
            // from these four.
            ctrl.mnuViewDetails.Enabled = false;
            ctrl.mnuSetStatus.Enabled = false;
            ctrl.menuItemChangeExpectedStart.Enabled = false;
            ctrl.menuItemApprove.Enabled = false;

            // With a selection, details, status and date shifting are enabled, and Approve is
            // enabled too when the logged-in user has the Dentist role.
            if (ctrl.listViewMaterialer.SelectedItems.Count > 0)
            {
                ctrl.mnuViewDetails.Enabled = true;
                ctrl.mnuSetStatus.Enabled = true;
                ctrl.menuItemChangeExpectedStart.Enabled = true;
                if (isLoginDentist())
                {
                    ctrl.menuItemApprove.Enabled = true;
                }
            }
        }
        /// <summary>
        /// One Edit and Commit pair covers all selected rows, so they are committed together;
        /// Approve skips rows that are already approved.
        /// </summary>
        private void menuItemApprove_Click(object sender, EventArgs e)
        {
            if (ctrl.listViewMaterialer.SelectedItems.Count > 0)
            {
                cbm.Edit();

                foreach (ListViewItem selItem in ctrl.listViewMaterialer.SelectedItems)
                {
                    MaterialItem materialItem = (MaterialItem)selItem.Tag;

                    Approve(materialItem);
                }
                cbm.Commit();
            }
        }
        /// <summary>
        /// Each offset handler passes months and days to OffsetExpectedStart; for example, the
        /// one-week item passes 0 months and 7 days.
        /// </summary>
        private void mnuOffsetBy1Month_Click(object sender, EventArgs e)
        {
            OffsetExpectedStart(1, 0);
        }
        private void mnuOffsetBy1Week_Click(object sender, EventArgs e)
        {
            OffsetExpectedStart(0, 7);
        }
        private void mnuOffsetBy3Months_Click(object sender, EventArgs e)
        {
            OffsetExpectedStart(3, 0);
        }
        private void mnuOffsetBy6Months_Click(object sender, EventArgs e)
        {
            OffsetExpectedStart(6, 0);
        }
        private void mnuOffsetBy9Months_Click(object sender, EventArgs e)
        {
            OffsetExpectedStart(9, 0);
        }
        private void mnuOffsetBy12Months_Click(object sender, EventArgs e)
        {
            OffsetExpectedStart(12, 0);
        }
        /// <summary>
        /// Each status handler passes one fixed status code to SetStatus, which applies it to every
        /// selected row.
        /// </summary>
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
        private void mnuViewDetails_Click(object sender, EventArgs e)
        {
            ShowMaterialDetails();
        }

        #endregion listView contextmenu functionality
        private void LV_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
        {
            // With no selected row the key is ignored and the Alt flag is not recorded. The flag
            // follows Alt on every key, so an Alt released before Enter is not taken for Alt+Enter.
            if (ctrl.listViewMaterialer.SelectedItems.Count == 0)
                return;
            _altDown = e.Alt;

            // Alt+Enter on a selected row opens the details, the same as the context-menu item.
            if (e.KeyCode == Keys.Return)
            {
                if (_altDown)
                {
                    _altDown = false;
                    mnuViewDetails_Click(sender, e);
                }
            }
        }
        private void menuItemPrint_Click(object sender, System.EventArgs e)
        {
            
            // The print header carries the patient's CPR in the form returned by MassageCPRString,
            // and the printout also shows the user name and function name.
            string patientData = "CPR: " + PrireRel.Framework.Formatter.MassageCPRString(patient.PersonCpr);
            ctrl.listViewMaterialer.Print(base.LoggedUserProfile.UserName, FunctionName, patientData, true, true);
        }
        /// <summary>
        /// Called through Materials.ItemAdded; it rebuilds the list from the intervention that
        /// raised the event.
        /// </summary>
        private void Refresh_Materials_List(PrireRel.CybeTor.Journal.BM.Model.InterventionItem intItm, PrireRel.CybeTor.Journal.BM.Model.MaterialItem mat)
        {
            this.InsertMaterialToListView(intItm);
        }

        #region extra functions for unittest
        /// <summary>
        /// Test setup: runs base startup and Init, then creates the test patient data before
        /// PrepareData.
        /// </summary>
        private void PrepareTempData()
        {
            base.startFunction();
            Init();

            getpatient();
            PrepareData();
        }
        private void getpatient()
        {
            // Looks up a patient by a fixed CPR filter; a null list skips all setup, and an empty
            // list leaves the patient field unchanged.
            DataList patientList = DataManagerFactory.PatientDataManager.GetDataList(new SingleFieldFilter("cpr", "0000000000"));
            if (patientList != null)
            {
                if (patientList.Count > 0)
                    patient = (IPatient)patientList.First;
                cbm = BusinessManagers.continuationBusinessManager(patient);
                string diagnosecode = "DK025";//caries
                string interventioncode = "BEOA00";//undersøgelse
                DiagnoseItem diagnose = null;

                // Builds a diagnosis, an intervention under it and a material under that, all
                // inside one edit session.
                cbm.Edit();
                // The location is the anatomy id that JournalHelper computes for tooth "2+", plus
                // one.
                diagnose = cbm.createDiagnoseItem(diagnosecode, new LocationReference((PrireRel.Journal.JournalHelper.CalcAnatomiIdFromToothName("2+") + 1)));
                diagnose.Status.SKScode = "TMTABA01";

                intervention = cbm.createInterventionItem();
                intervention.Location = diagnose.Location;
                intervention.SKSCode = interventioncode;
                diagnose.Interventions.Add(intervention);

                // The diagnosis status is set a second time, after the intervention has been
                // attached.
                diagnose.Status.SKScode = "TMTABA05";
                intervention.Status.SKScode = "TMTABB10";

                MaterialItem material = cbm.createMaterialItem();
                material.SKSCode = "TMTCB05";
                material.Location = intervention.Location;
                material.DrugUnit = "TMTAQ02";
                material.DrugMeasure = 5.2;
                material.Status.SKScode = "TMTABB03";
                material.Status.ExpectedDuration = 2;
                // The date string is parsed with the current culture's date format.
                material.Status.ExpectedStart = Convert.ToDateTime("01/01/01");
                material.Status.Note = "This is note";
                intervention.Materials.Add(material);

                // If the commit fails while still in edit mode, the edit is cancelled before the
                // exception is passed on.
                try
                {
                    cbm.Commit();

                }
                catch (Exception)
                {
                    if (cbm.InEditMode)
                        cbm.Cancel();
                    throw;
                }
            }
        }
        /// <summary>
        /// Reports completion with a Canceled status.
        /// </summary>
        private void MenuItemCancel_Click(object sender, EventArgs e)
        {
            OnFunctionCompletion(this, new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Canceled));

        }

        #endregion extra functions for unittest

        /// <summary>
        /// Role check used both to enable the Approve menu item and inside Approve itself.
        /// </summary>
        private bool isLoginDentist()
        {
            return LoggedUserProfile.IsInRole(enumUserRoles.Dentist);
        }
        /// <summary>
        /// An approval is recorded only for a material that is not yet approved and only by a user
        /// in the Dentist role; other calls change nothing.
        /// </summary>
        internal void Approve(PrireRel.CybeTor.Journal.BM.Model.MaterialItem matitem)
        {
            //only rember the decision
            if ((!matitem.Status.isApproved) && (isLoginDentist()))
            {
                // After Approve, the decision's date and user id are set explicitly; that user id
                // is what the list uses to look up the approver's initials.
                matitem.Status.Approve(LoggedUserProfile.UserId);
                matitem.Status.Decided.Date = DateTime.Now;
                matitem.Status.Decided.UserId = this.LoggedUserProfile.UserId;
            }
        }
        /// <summary>
        /// A selected material without an expected start begins from today, so an offset of 0
        /// months and 7 days gives today plus one week.
        /// </summary>
        private void OffsetExpectedStart(int months, int days)
        {
            foreach (ListViewItem selItem in ctrl.listViewMaterialer.SelectedItems)
            {
                MaterialItem materialItem = selItem.Tag as MaterialItem;
                // The default date is set before cbm.Edit is called.
                if (!materialItem.Status.ExpectedStart.HasValue)
                    materialItem.Status.ExpectedStart = DateTime.Today;

                // Each selected material is committed on its own, so an earlier row stays
                // committed even if a later one fails.
                cbm.Edit();
                // Months are added before days; AddMonths clamps to the end of the month, so 31
                // January plus 1 month gives the last day of February.
                materialItem.Status.ExpectedStart = materialItem.Status.ExpectedStart.Value.AddMonths(months);
                materialItem.Status.ExpectedStart = materialItem.Status.ExpectedStart.Value.AddDays(days);
                // The list is rebuilt once after the loop, as in SetStatus.
                cbm.Commit();
            }
            showMaterial();
        }
        /// <summary>
        /// Each selected row gets its own Edit and Commit; the list is rebuilt once, after the
        /// loop.
        /// </summary>
        private void SetStatus(string SKScode)
        {
            foreach (ListViewItem selItem in ctrl.listViewMaterialer.SelectedItems)
            {
                MaterialItem materialItem = selItem.Tag as MaterialItem;

                cbm.Edit();
                materialItem.Status.SKScode = SKScode;
                cbm.Commit();
            }
            showMaterial();
        }
      /// <summary>
      /// Opens details for the first selected row only, passing the material and the patient to
      /// M19, with OnM19Return as the callback.
      /// </summary>
      private void ShowMaterialDetails()
      {
         if (ctrl.listViewMaterialer.SelectedItems.Count > 0)
         {
            ListViewItem itm = ctrl.listViewMaterialer.SelectedItems[0];
            MaterialItem material = (MaterialItem)itm.Tag;

            FunctionArguments args = new FunctionArguments();
            args["materialItem"] = material;
            args["patientObject"] = patient;

            LaunchFunctionEventAgrs e = new LaunchFunctionEventAgrs("M19", true, new UIPCallBackDelegate(OnM19Return), args);
            base.OnFunctionLaunchRequest(this, e);
         }
        }
        #region  CallBackDelegate for the function calls that are started in this module
        /// <summary>
        /// The list is rebuilt only when M19 returns a true "invalidated" value; a null value
        /// converts to false and leaves the list as it is.
        /// </summary>
        private void OnM19Return(FunctionCompleteEventArgs returnValues)
        {
            if (Convert.ToBoolean(returnValues.ReturnValues["invalidated"]))
                showMaterial();

        }
        #endregion
    }
}
