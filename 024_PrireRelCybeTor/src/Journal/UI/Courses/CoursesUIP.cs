/*
 * Lists a patient's department journals and sends the user's actions on them to other framework
 * functions. The journals shown are the patient's diagnoses whose SKS code, upper-cased, starts
 * with "TMTJOUR". startFunction(args) needs an IPatient. It builds the ctrlCourses control, wires
 * its events, replaces OK/Apply/Cancel with a single "&Luk" command, gets the continuation
 * business manager and then fills the list. Each listed DiagnoseItem is stored as its row's Tag,
 * and the handlers read the first selected row's Tag back. Creating a journal (M566) and closing
 * one (M573) are launched with callbacks that reload the list or update the journal's status.
 */
using System;
using System.Windows.Forms;
using System.Collections;
using log4net;
using System.Reflection;

using PrireRel.CybeTor.Data;

using PrireRel.CybeTor.Framework;
using static PrireRel.CybeTor.Framework.Delegates;

using PrireRel.Interfaces;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.Controls;

namespace PrireRel.CybeTor.Journal.UI.Courses
{
    /// <summary>
    /// UIP for departmental journalisting.
    /// </summary>
    public class CoursesUIP : ToolContextUIPBase
    {
        /// <summary>
        /// Stays null until startFunction(args) runs; every handler below uses it without a check,
        /// so they only work after a successful start.
        /// </summary>
        private ctrlCourses _ctrl;
        private PrireRel.Interfaces.IPatient _patient;
        private BM.ContinuationBusinessManager _CBM;
        /// <summary>
        /// One delegate instance, created in the constructor and used for both the -= and the += in
        /// AddDiagnosisToListView.
        /// </summary>
        private readonly EventHandler _eDeptJournalStatusChange;

        /// <summary>
        /// Default constructor.
        /// </summary>
        public CoursesUIP()
        {
            // The same kind of ID string that this class passes to LaunchFunctionEventAgrs, such
            // as "M566", which CreateDepartmentJournalUIP sets as its own FunctionID.
            FunctionID = "M511";
            FunctionName = "Journaler";
            _ctrl = null;
            _eDeptJournalStatusChange = new EventHandler(OnDeptJournalStatusChange);
        }

        public override void OnUIPActivated()
        {
        }

        /// <summary>
        /// Always throws, because the list cannot be built without a patient; only the
        /// FunctionArguments overload starts this UIP.
        /// </summary>
        public override void startFunction()
        {
            throw new NotSupportedException("M511 cannot be invoked without initial arguments.");
        }

        /// <summary>
        /// Used by the framework to launch this UIP.
        /// </summary>
        /// <param name="args"></param>
        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);

            // Read with 'as', so a missing key and an object that is not an IPatient both give
            // null and lead to the exception below.
            _patient = args["patientObject"] as PrireRel.Interfaces.IPatient;
            if (_patient == null)
            {
                throw new NotSupportedException("Courses module cannot be invoked without a PatientObject");
            }

            _ctrl = new ctrlCourses();
            _ctrl._newJournal += new EventHandler(CreateNewJournal);
            _ctrl._lukJournal += new EventHandler(CloseJournal);
            _ctrl._seeDetails += new EventHandler(ShowJournalDetails);
            _ctrl._enterPressed += new EventHandler(EnterPressed);
            // Alt+Enter and the details request share one handler; plain Enter goes to
            // EnterPressed, which opens M51 instead.
            _ctrl._altEnterPressed += new EventHandler(ShowJournalDetails);
            _ctrl._printListView += new EventHandler(PrintJournals);
            // The control calls ComposeJournalItem when it needs a row rebuilt from a
            // DiagnoseItem.
            _ctrl._colChanged += new ctrlCourses.ColumnChangeEvent(ComposeJournalItem);

            base.MainControl = _ctrl;

            // With OK, Apply and Cancel removed, the Luk command added below is the only way out,
            // and it is also bound to the Escape key.
            MenuItemOK = null;
            MenuItemApply = null;
            MenuItemCancel = null;

            setWrappingContext(Framework.enumUIPContext.Tool);

            CommandBase cmdBase = new CommandBase("&Luk");
            cmdBase.Click += new EventHandler(LukClicked);
            cmdBase.Enabled = true;
            cmdBase.TabIndex = 52;

            AddDynamicMenuItem(cmdBase);
            MenuItemEscapeKey = cmdBase;

            // Must be set before FindDepartmentJournals reads its Diagnoses; CloseJournal and
            // EpicriseResponse use the same manager later.
            _CBM = BM.BusinessManagers.continuationBusinessManager(_patient);

            FindDepartmentJournals();
        }

        private void LukClicked(Object sender, EventArgs e)
        {
            // When the launcher waits for a result, the selected DiagnoseItem is returned under
            // "diagnoseItem" as Successful, or Canceled is returned if nothing is selected. The
            // UIP is then closed in every case, and EnterPressed also reuses this path.
            if (IsCallbackRequired == true)
            {
                if (_ctrl._deptJournalsLV.SelectedItems.Count > 0)
                {
                    DiagnoseItem diagnoseItem = (DiagnoseItem)_ctrl._deptJournalsLV.SelectedItems[0].Tag;
                    FunctionCompleteEventArgs returnValue = new FunctionCompleteEventArgs();
                    returnValue.CompletionStatus = PrireRel.CybeTor.Framework.enumFunctionCompletionStatus.Successful;
                    returnValue.ReturnValues["diagnoseItem"] = diagnoseItem;
                    OnFunctionCompletion(this, returnValue);
                }
                else
                {
                    FunctionCompleteEventArgs returnValue = new FunctionCompleteEventArgs();
                    returnValue.CompletionStatus = PrireRel.CybeTor.Framework.enumFunctionCompletionStatus.Canceled;
                    OnFunctionCompletion(this, returnValue);
                }
            }
            Close();
        }

        /// <summary>
        /// Method to find the number of items in the department journals listview
        /// </summary>
        /// <returns>Integer ListViewItemCount</returns>
        internal int GetListViewItemCount()
        {
            // Counts the rows currently shown, which are only the diagnoses that passed the prefix
            // filter in FindDepartmentJournals.
            return _ctrl._deptJournalsLV.Items.Count;
        }

        /// <summary>
        /// Retrives all department journals associated with the patient.
        /// </summary>
        private void FindDepartmentJournals()
        {
            // Clearing first lets the method run again, for example after M566 succeeds, without
            // duplicating rows.
            _ctrl.ClearDepartmentJournalView();

            // Repainting is suspended while rows are added one by one, and EndUpdate redraws once.
            this._ctrl._deptJournalsLV.BeginUpdate();

            foreach (DiagnoseItem d in _CBM.Diagnoses)
            {
                // The code is upper-cased before the prefix test, so "TmtJour12" becomes
                // "TMTJOUR12" and matches.
                if (d.SKSCode.ToUpper().StartsWith("TMTJOUR"))
                {
                    AddDiagnosisToListView(d);
                }
            }

            this._ctrl._deptJournalsLV.EndUpdate();
        }

        /// <summary>
        /// This method adds a diagnose item to the listview and also subscribes to the statuschanged event
        /// on the diagnose object.
        /// </summary>
        /// <param name="d">Diagnose item to be added.</param>
        private void AddDiagnosisToListView(DiagnoseItem d)
        {
            // Removing the handler before adding it leaves one subscription per DiagnoseItem even
            // when the same object is listed again on a reload, so a status change updates its row
            // once.
            d.StatusChanged -= _eDeptJournalStatusChange;
            d.StatusChanged += _eDeptJournalStatusChange;

            this._ctrl.AddItemToResults(PrepareListViewItem(d), d);
        }

        /// <summary>
        /// Builds the row text for one diagnosis. If reading the item's Term or its parent's Term
        /// throws, the exception message is shown in that column, so the row is still produced.
        /// </summary>
        private static JournalItem PrepareListViewItem(DiagnoseItem d)
        {
            JournalItem item = new JournalItem();
            try
            {
                item.DeptJournalName = d.Term;
            }
            catch (Exception ex)
            {
                item.DeptJournalName = ex.Message;
            }

            // The date comes from d.Status.Item.Status.Documented and is formatted with
            // ToShortDateString, which follows the current culture.
            item.LastChangeDate = d.Status.Item.Status.Documented.Date.ToShortDateString();
            item.ChangedBy = d.Status.Documented.Name;

            item.Status = d.Status.Term;

            // SubjectTo stays unset when the journal has no parent diagnosis.
            if (d.ParentDiagnose != null)
            {
                try
                {
                    item.SubjectTo = d.ParentDiagnose.Term;
                }
                catch (Exception ex)
                {
                    item.SubjectTo = ex.Message;
                }
            }

            return item;
        }

        private static object ComposeJournalItem(object sender, object d)
        {
            // d must be a DiagnoseItem, or the cast throws.
            return PrepareListViewItem((DiagnoseItem)d);
        }

        private void OnDeptJournalStatusChange(object sender, EventArgs e)
        {
            // The sender is the DiagnoseItem whose StatusChanged was hooked in
            // AddDiagnosisToListView; its row is rebuilt and replaced in place.
            DiagnoseItem diagnoseItem = (DiagnoseItem)sender;
            _ctrl.UpdateListViewItem(PrepareListViewItem(diagnoseItem), diagnoseItem);
        }

        /// <summary>
        /// launches the creation of a new department journal
        /// as requested by user
        /// </summary>
        private void CreateNewJournal(object sender, EventArgs e)
        {
            if (_patient != null)
            {

                FunctionArguments args = new FunctionArguments();
                args["patientObject"] = _patient;

                // Opens M566 (CreateDepartmentJournalUIP) for the same patient, with M566Response
                // as the callback.
                LaunchFunctionEventAgrs eventArgs = new LaunchFunctionEventAgrs("M566", true, new UIPCallBackDelegate(M566Response), args, enumUIPContext.Tool);
                OnFunctionLaunchRequest(this, eventArgs);
            }
        }

        /// <summary>
        /// Response based on M566 completion status.
        /// </summary>
        /// <param name="returnValues"></param>
        private void M566Response(FunctionCompleteEventArgs returnValues)
        {
            // Only a Successful result reloads the list. CreateDepartmentJournalUIP also reports
            // Successful when OK is pressed with no journal chosen, so the list reloads in that
            // case too.
            if (returnValues.CompletionStatus == PrireRel.CybeTor.Framework.enumFunctionCompletionStatus.Successful)
                FindDepartmentJournals();
        }

        private void CloseJournal(object sender, EventArgs e)
        {
            PrireRel.Controls.ListView listview = (PrireRel.Controls.ListView)sender;
            // The sender is the list view, and the journal is the Tag of its first selected row.
            DiagnoseItem diag = (DiagnoseItem)listview.SelectedItems[0].Tag;

            // A journal already at status "TMTABA04", the value EpicriseResponse writes after M573
            // succeeds, does not start M573 again.
            if (diag.Status.SKScode == "TMTABA04")
                return;

            FunctionArguments args = new FunctionArguments();
            args["patientObject"] = _patient;
            // The diagnoses that JournalHelper finds for this journal's department are copied into
            // an ArrayList for M573.
            args["diagnoses"] = new ArrayList(JournalHelper.GetDiagnosesFromDepartment(diag, _CBM));
            LaunchFunctionEventAgrs lfe = new LaunchFunctionEventAgrs("M573", true, new UIPCallBackDelegate(EpicriseResponse), args, enumUIPContext.Tool);

            OnFunctionLaunchRequest(this, lfe);
        }

        void EpicriseResponse(FunctionCompleteEventArgs completionStatus)
        {
            if (completionStatus.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                // Read with 'as', so a missing or non-DiagnoseItem "diagnoseItem" result changes
                // nothing.
                DiagnoseItem diag = completionStatus.ReturnValues["diagnoseItem"] as DiagnoseItem;
                if (diag != null)
                {
                    // The status change is wrapped in Edit and Commit on the business manager.
                    _CBM.Edit();
                    diag.Status.SKScode = "TMTABA04";
                    _CBM.Commit();
                }
            }
        }

        private void ShowJournalDetails(object sender, EventArgs e)
        {
            DiagnoseItem diag = (DiagnoseItem)((PrireRel.Controls.ListView)sender).SelectedItems[0].Tag;

            FunctionArguments arls = new FunctionArguments();
            arls["patientObject"] = _patient;
            arls["departmentJournal"] = diag;

            // Opens M511_A for the selected journal under "departmentJournal", with no callback.
            LaunchFunctionEventAgrs lfe = new LaunchFunctionEventAgrs("M511_A", false, null, arls, enumUIPContext.Tool);
            OnFunctionLaunchRequest(this, lfe);
        }

        private void EnterPressed(object sender, EventArgs e)
        {
            DiagnoseItem diag = (DiagnoseItem)((PrireRel.Controls.ListView)sender).SelectedItems[0].Tag;

            FunctionArguments arls = new FunctionArguments();
            arls["patientObject"] = _patient;
            arls["departmentJournal"] = diag;

            // On TASJA, if this UIP was launched by M51, the selection is pushed back to M51
            // through NotifyEnvironmentChange and this UIP closes. Otherwise a new M51 is opened
            // in patient context. Outside TASJA, M51 is opened and this UIP then closes.
            if (PrireRel.Framework.Product.IsTASJA)
            {
                if (((this.LaunchedBy != null) && (this.LaunchedBy.FunctionID == "M51")))
                {
                    this.LaunchedBy.NotifyEnvironmentChange(arls);
                    this.LukClicked(sender, e);
                }
                else
                {
                    LaunchFunctionEventAgrs eventArgs = new LaunchFunctionEventAgrs("M51", false, null, arls, enumUIPContext.Patient);
                    OnFunctionLaunchRequest(this, eventArgs);
                }
            }
            else
            {
                LaunchFunctionEventAgrs ev = new LaunchFunctionEventAgrs("M51", false, null, arls, enumUIPContext.Patient);
                OnFunctionLaunchRequest(this, ev);
                this.LukClicked(sender, e);
            }
        }

        private void PrintJournals(object sender, EventArgs e)
        {
            // The printout header carries the patient's formatted CPR together with the user name
            // and FunctionName.
            string info = "CPR: " + PrireRel.Framework.Formatter.MassageCPRString(_patient.PersonCpr);
            _ctrl._deptJournalsLV.Print(LoggedUserProfile.UserName, this.FunctionName, info, true,true);
        }

        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
