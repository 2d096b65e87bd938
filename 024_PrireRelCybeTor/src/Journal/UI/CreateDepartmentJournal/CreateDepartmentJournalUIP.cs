/*
 * Creates a new department journal diagnosis for a patient. startFunction(args) needs an IPatient
 * under "patientObject". InitializeUIP then builds the control, hooks OK and Cancel, gets the
 * continuation business manager and loads two lists: journal symbols whose ClassId starts with
 * "TMTJOUR", and the patient's diagnoses with that prefix and status "TMTABA01" as possible
 * parents. OK creates a DiagnoseItem for the chosen class ID between Edit and Commit, optionally
 * links it to a parent, and reports completion to the launcher, such as CoursesUIP's M566Response.
 */
using System;
using System.Windows.Forms;
using System.Collections;
using System.Xml.XPath;
using System.Reflection;
using log4net;

using PrireRel.CybeTor.Data;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.CybeTor.Journal.BM.Model;

using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Journal.UI.CreateDepartmentJournal
{
	public class CreateDepartmentJournalUIP : ToolContextUIPBase
	{
        private ctrlCreateDepartmentJournalUI _ctrlUI;

        private BM.ContinuationBusinessManager _objCBM;
        private PrireRel.Interfaces.IPatient _objPatient;

        internal ArrayList _arlDptJournals;
        internal ArrayList _arlCreatedJournals;

        /// <summary>
        /// Description of CreateDepartmentJournalUIP.
        /// </summary>
        public CreateDepartmentJournalUIP()
        {
            this.FunctionID = "M566";
            this.FunctionName = "Opret ny afdelingsjournal";
        }

        /// <summary>
        /// Not supported; this function requires a patient object.
        /// </summary>
        public override void startFunction()
        {
            throw new NotSupportedException("M566: CreateDepartmentJournal can not be invoked without parameters. This requires a patient object.");
        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);

            // A missing key and a value that is null or not an IPatient both end in the same
            // ArgumentException.
            if (args.Contains("patientObject"))
            {
                this._objPatient = args["patientObject"] as PrireRel.Interfaces.IPatient;
                if (this._objPatient == null)
                {
                    throw new ArgumentException("M566: Requires a pateint object", "patientObject");
                }
            }
            else
            {
                throw new ArgumentException("M566: Requires a pateint object", "patientObject");
            }

            InitializeUIP();
        }

        private void InitializeUIP()
        {
	
			

            // The control must exist before loadDepartmentJournals binds the lists to it.
            this.MainControl = _ctrlUI = new ctrlCreateDepartmentJournalUI();
			
            this.MenuItemApply = null;
            // Apply is removed; OK and Cancel are routed to the handlers below.
            this.MenuItemCancel.Click += new EventHandler(MenuItemCancel_Click);
            this.MenuItemOK.Click += new EventHandler(MenuItemOK_Click);

            // load the continuation manager
            this._objCBM = PrireRel.CybeTor.Journal.BM.BusinessManagers.continuationBusinessManager(this._objPatient);

            this.loadDepartmentJournals();

        }

        /// <summary>
        /// Each call builds both lists anew and rebinds them, replacing whatever the control showed
        /// before.
        /// </summary>
        internal void loadDepartmentJournals()
        {
            
                // load all department journals
            _arlDptJournals = this.getAllDefinedDepartmentJournals("TMTJOUR");

            _ctrlUI.DepartmentJournals = _arlDptJournals;

                // update the list with already created journals
            _arlCreatedJournals = this.getAllCreatedDepartmentJournals("TMTJOUR");
            _ctrlUI.CreatedJournals = _arlCreatedJournals;
        }

        private void CloseUIP(enumFunctionCompletionStatus status)
        {
            // The UIP closes only by reporting this status through OnFunctionCompletion.
            this.OnFunctionCompletion(this, new FunctionCompleteEventArgs(status));
        }

        private ArrayList getAllDefinedDepartmentJournals(string prefix)
        {
            // Symbols are fetched for the fixed key "TMTAA01" and then filtered by ClassId prefix;
            // a null result gives an empty list.
            PrireRel.Journal.JournalSymbolObject[] arlAllSymbols = DataManagerFactory.JournalEntryDataManager.GetSymbols("TMTAA01");
            ArrayList arlRetValue = new ArrayList();

            if (arlAllSymbols != null)
            {
                foreach(PrireRel.Journal.JournalSymbolObject jsObj in arlAllSymbols)
                {
                    // This prefix test is case-sensitive, unlike the upper-cased test in
                    // CoursesUIP.FindDepartmentJournals.
                    if (jsObj.ClassId.ToString().StartsWith(prefix))
                        arlRetValue.Add(jsObj);
                }
            }

            return arlRetValue;
        }

        private ArrayList getAllCreatedDepartmentJournals(string prefix)
        {
            ArrayList arlRetValue = new ArrayList();
            ComboBoxItem comboBoxItem = null;

            // add a empty entry as the first viusible item
            comboBoxItem = new ComboBoxItem("(ingen)", null);
            arlRetValue.Add(comboBoxItem);

            foreach (DiagnoseItem diagItem in this._objCBM.Diagnoses)
            {
                // Only diagnoses with the prefix (case-sensitive) and status "TMTABA01", the
                // status MenuItemOK_Click gives new journals, are offered as parents.
                if (diagItem.SKSCode.StartsWith(prefix) && diagItem.Status.SKScode == "TMTABA01")
                {
                    comboBoxItem = new ComboBoxItem(diagItem.Term, diagItem);
                    arlRetValue.Add(comboBoxItem);
                }
            }
            return arlRetValue;
        }

        private void MenuItemCancel_Click(object sender, EventArgs e)
        {
            this.CloseUIP(enumFunctionCompletionStatus.Canceled);
        }
        
        internal void MenuItemOK_Click(object sender, EventArgs e)
        {
            string _classId = _ctrlUI.SelectedDepartmentJournalClassId;

            // check for empty selection
            if (_classId == "" || _classId == null)
            {
                this.CloseUIP(enumFunctionCompletionStatus.Successful);
                return;
            }

            // If a journal with the same code and status "TMTABA01" exists, the user must confirm
            // with Yes; answering No returns and leaves the dialog open.
            if (IsOpenDepartmentJournalExist(_classId))
            {
                if (DisplayUserMessage(Properties.Resources.M566openDepartmentJournalExists, MessageBoxButtons.YesNo) == DialogResult.No)
                    return;
            }

            // On any exception after Edit, the failure is logged, the edit is cancelled if still
            // open, ExceptionOccured is reported and the exception is rethrown.
            this._objCBM.Edit();

            try
            {
                DiagnoseItem diagItem = _objCBM.createDiagnoseItem(_classId, new LocationReference(313));
                diagItem.Status.SKScode = "TMTABA01"; // active department journal
                // Null when "(ingen)" is selected, so the new journal then has no parent.
                if (this._ctrlUI.SelectedParentDiagnose != null)
                {
                    diagItem.ParentDiagnose = this._ctrlUI.SelectedParentDiagnose;
                }
                this._objCBM.Commit();
            }
            catch(Exception ex)
            {
                log.Fatal("DepartmentJournalCreation failed: " + ex.ToString());

                if (this._objCBM.InEditMode)
                    this._objCBM.Cancel();

                this.CloseUIP(enumFunctionCompletionStatus.ExceptionOccured);
                throw;
            }
            // Successful is reported only after Commit has returned.
            this.CloseUIP(enumFunctionCompletionStatus.Successful);
        }

        private bool IsOpenDepartmentJournalExist(string SKSCode)
        {
            foreach(DiagnoseItem _diag in this._objCBM.Diagnoses)
            {
                // Matches the code exactly (case-sensitive) and also requires status "TMTABA01".
                if (_diag.SKSCode == SKSCode && _diag.Status.SKScode == "TMTABA01")
                {
                    return true;
                }
            }
            return false;
        }

        private static readonly ILog log = LogManager.GetLogger( MethodBase.GetCurrentMethod().DeclaringType );
    }
}
