/*
 * Adds a patient to the user-level UIP. startFunction reads the patient from the "patientObject"
 * argument, wires the five patient menu commands to launch their functions with that patient, and
 * builds up to three quick schema buttons from the "knapTilSkema" keyword. With a patient present,
 * it loads a continuation business manager (CBM) whose diagnoses drive two command states. Open
 * cave diagnoses turn the Cave command Critical, and schemas whose latest result is too old turn
 * their quick button to Alert. Diagnose events and the schema launch callback keep these states
 * current after start. Without a patient, every patient command is disabled.
 */
using System;
using System.Collections;
using System.Windows.Forms;

using log4net;
using PrireRel.General;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.Framework
{
    public abstract class PatientContextUIPBase : UserContextUIPBase, IPatientContextUIP
    {
        private static readonly ILog log = LogManager.GetLogger(
            System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        protected enum enumFixedMenu
        {
            Save, Cancel, Create, Delete, Print
        }

        #region MemberVars
        /// <summary>
        /// Holds the cave diagnoses currently open, meaning code "TMTAR07" with status "TMTABA01".
        /// The Cave command is Critical while the list is non-empty and returns to Normal once it
        /// empties.
        /// </summary>
        private ArrayList _arlOpenCaveDiags;
        #endregion

        #region Constructors
        /// <summary>
        /// Only the five fixed patient commands are created here. The three quick schema commands
        /// are created later in AddQuickSkemaButtons, so they are null until startFunction runs.
        /// </summary>
        public PatientContextUIPBase()
        {
            //And the Info
            this.MenuItemAdminStamkort = new CommandBase("Admin stamkort");
            this.MenuItemKliniskStamkort = new CommandBase("Klinisk stamkort");
            this.MenuItemSpecialJournal = new CommandBase("Special journal");
            this.MenuItemCave = new CommandBase("&Cave");
            this.MenuItemBesked = new CommandBase("&Besked");

            setWrappingContext(enumUIPContext.Patient);
        }
        #endregion

        #region Overrides
        /// <summary>
        /// Left empty and does not call the base, so a start without arguments neither attaches
        /// handlers nor loads patient data; all of that happens in the argument overload.
        /// </summary>
        public override void startFunction()
        {
        }

        /// <summary>
        /// The base call runs first. The patient must then be read from args before the commands
        /// are wired and CBM is loaded, since both depend on it.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            //When getting here, the call-stack is like this:
            // BlankContextUIPBase.startFunction()
            // BlankContextUIPBase.startFunction(args)
            //This calls our versions of the functions:
            // PatientContextUIPBase.startFunction()
            // PatientContextUIPBase.startFunction(args)
            //Which in turn call the base classes with the same names.

            base.startFunction(args);

            if (args != null && args.Contains("patientObject"))
            {
                // A value of another type under this key makes the cast throw
                // InvalidCastException.
                this.PatientObject = (PrireRel.Interfaces.IPatient)args["patientObject"];
            }

            // Replaced with an empty list on each start, so entries from an earlier start do not
            // carry over into the count.
            _arlOpenCaveDiags = new ArrayList();

            //And hook up the functions
            this.MenuItemAdminStamkort.Click -= new EventHandler(AdminStamkort_Click);
            // Each handler is removed before it is added, so a repeated start leaves one
            // subscription instead of two. Removing a handler that is not attached does nothing.
            this.MenuItemAdminStamkort.Click += new EventHandler(AdminStamkort_Click);
            this.MenuItemKliniskStamkort.Click -= new EventHandler(KliniskStamkort_Click);
            this.MenuItemKliniskStamkort.Click += new EventHandler(KliniskStamkort_Click);
            this.MenuItemSpecialJournal.Click -= new EventHandler(SpecialJournal_Click);
            this.MenuItemSpecialJournal.Click += new EventHandler(SpecialJournal_Click);
            this.MenuItemCave.Click -= new EventHandler(Cave_Click);
            this.MenuItemCave.Click += new EventHandler(Cave_Click);
            this.MenuItemBesked.Click -= new EventHandler(Besked_Click);
            this.MenuItemBesked.Click += new EventHandler(Besked_Click);

            // This runs before CBM is assigned, so on a first start the states it sets are
            // computed with no diagnoses and any positive limit reads as old. The CheckSkemaStatus
            // call below recomputes them once CBM is loaded.
            AddQuickSkemaButtons();

            // The null checks matter for the three quick commands, which stay null when the
            // keyword is missing or has too few items.
            if (this.PatientObject == null)
            {
                if (this.MenuItemAdminStamkort != null) this.MenuItemAdminStamkort.Enabled = false;
                if (this.MenuItemKliniskStamkort != null) this.MenuItemKliniskStamkort.Enabled = false;
                if (this.MenuItemSpecialJournal != null) this.MenuItemSpecialJournal.Enabled = false;
                if (this.MenuItemCave != null) this.MenuItemCave.Enabled = false;
                if (this.MenuItemBesked != null) this.MenuItemBesked.Enabled = false;
                if (this.MenuItemGenerelAnamnese != null) this.MenuItemGenerelAnamnese.Enabled = false;
                if (this.MenuItemVisitation != null) this.MenuItemVisitation.Enabled = false;
                if (this.MenuItemHelbredsskema != null) this.MenuItemHelbredsskema.Enabled = false;
            }
            else
            {
                // Creates the business manager for this patient; its Diagnoses collection is what
                // both the cave check and the schema checks read.
                if (PatientObject != null)
                    this.CBM = Journal.BM.BusinessManagers.continuationBusinessManager(PatientObject);

                //There can only be a valid CBM if the patientObject is not empty!
                if (PatientObject != null)
                {
                    // Existing open cave diagnoses are scanned first. Only after that is ItemAdded
                    // subscribed, so later additions arrive through Diagnoses_ItemAdded instead.
                    LoadAllOpenCaveDiagnoses();
                    this.CBM.Diagnoses.ItemAdded += new Journal.BM.Model.DiagnoseAdded(Diagnoses_ItemAdded);
                }
                // Recomputes the quick button states now that CBM holds the patient's diagnoses.
                CheckSkemaStatus();
            }
        }

        protected void LoadAllOpenCaveDiagnoses()
        {
            // Adds each diagnose whose own code and status code both match the open cave pair.
            // Each one added is also subscribed for status changes.
            foreach (PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem d in CBM.Diagnoses)
            {
                if (d.SKSCode == "TMTAR07" && d.Status.SKScode == "TMTABA01")
                {
                    AddCaveDiagnoseToList(d);
                }
            }
        }

        private void AddCaveDiagnoseToList(PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem d)
        {
            // Subscribing here lets d_StatusChanged take the diagnose out of the list once its
            // status moves away from the open code.
            d.StatusChanged += new EventHandler(d_StatusChanged);
            _arlOpenCaveDiags.Add(d);

            //Set the status
            if (_arlOpenCaveDiags.Count > 0)
            {
                // The count is at least one after the Add, so any addition makes the Cave command
                // Critical.
                this.MenuItemCave.CommandState = enumCommandState.Critical;
            }
        }
        private void RemoveCaveDiagnoseFromList(PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem d)
        {
            d.StatusChanged -= new EventHandler(d_StatusChanged);
            // ArrayList.Remove drops the first equal entry and does nothing if the diagnose is
            // absent. Example: with two open cave diagnoses, closing one leaves a count of 1 and
            // the command stays Critical; closing the second brings the count to 0 and the command
            // back to Normal.
            _arlOpenCaveDiags.Remove(d);

            //Set the status
            if (_arlOpenCaveDiags.Count == 0)
            {
                this.MenuItemCave.CommandState = enumCommandState.Normal;
            }
        }

        private void d_StatusChanged(object sender, EventArgs e)
        {
            // The cast assumes a DiagnoseItem raised the event. Only cave-coded diagnoses are
            // handled, and their status code decides whether they join or leave the list.
            PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem d = (PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem)sender;
            if (d.SKSCode == "TMTAR07")
            {
                if (d.Status.SKScode == "TMTABA01")
                {
                    AddCaveDiagnoseToList(d);
                }
                else if (d.Status.SKScode != "TMTABA01")
                {
                    RemoveCaveDiagnoseFromList(d);
                }
            }
        }
        #endregion

        #region Properties
        /// <summary>
        /// Set from the "patientObject" argument in startFunction, or directly by a caller
        /// beforehand. The launch helpers pass it on under the same key.
        /// </summary>
        public PrireRel.Interfaces.IPatient PatientObject
        {
            get;
            set;
        }

        /// <summary>
        /// Assigned only in startFunction when a patient is present. GetLatestSkemaDate checks it
        /// for null, so schema checks still run without one.
        /// </summary>
        protected PrireRel.CybeTor.Journal.BM.ContinuationBusinessManager CBM
        {
            get;
            private set;
        }
        #endregion

        #region IPatientContextUIP Members
        public ICommand MenuItemAdminStamkort
        {
            get;
            private set;
        }

        public ICommand MenuItemKliniskStamkort
        {
            get;
            private set;
        }

        public ICommand MenuItemSpecialJournal
        {
            get;
            private set;
        }

        public ICommand MenuItemCave
        {
            get;
            private set;
        }

        public ICommand MenuItemBesked
        {
            get;
            private set;
        }

        /// <summary>
        /// This and the next two quick commands are built from the first, second and third
        /// "knapTilSkema" keyword items, and stay null when those items do not exist.
        /// </summary>
        public ICommand MenuItemGenerelAnamnese
        {
            get;
            private set;
        }

        public ICommand MenuItemVisitation
        {
            get;
            private set;
        }

        public ICommand MenuItemHelbredsskema
        {
            get;
            private set;
        }
        #endregion

        #region Behaviour
        /// <summary>
        /// Launches funcId with the current patient under "patientObject", the same key
        /// startFunction reads when a function starts.
        /// </summary>
        private void LaunchCommonLHSMenuFunction(string funcId)
        {
            FunctionArguments args = new FunctionArguments();
            args.Add("patientObject", this.PatientObject);

            LaunchFunctionEventAgrs e = new LaunchFunctionEventAgrs(funcId, args);
            base.OnFunctionLaunchRequest(this, e);
        }

        /// <summary>
        /// Looks up schema definitions whose "sKSKode" starts with SKSCode. Only an exact single
        /// match launches funcId with that definition and a return callback; zero or several
        /// matches show a message instead.
        /// </summary>
        private void LaunchSkemaList(string funcId, string SKSCode)
        {
            FunctionArguments args = new FunctionArguments();
            args.Add("patientObject", this.PatientObject);

            PrireRel.Data.DataList schemaDef = DataManagerFactory.SchemaDefinitionDataManager.GetDataList(
                new PrireRel.Data.Filters.SingleFieldStartsWithFilter("sKSKode", SKSCode ));
            if (schemaDef.Count == 1)
            {
                args.Add("schemaDefinitionObject", schemaDef.First);
                LaunchFunctionEventAgrs e = new LaunchFunctionEventAgrs(funcId, true, new Delegates.UIPCallBackDelegate(OnM7636Return), args);
                base.OnFunctionLaunchRequest(this, e);
            }
            else
                MessageBox.Show(WrapperWindow, "Skemadefinition er ikke fundet eller der er fundet flere definitioner for det samme skema", "Skemadefinition");
        }

        /// <summary>
        /// Runs when the launched schema function returns. A schema may now have a newer result, so
        /// the quick button states are recomputed.
        /// </summary>
        private void OnM7636Return(FunctionCompleteEventArgs returnValues)
        {
            CheckSkemaStatus();
        }
        #endregion

        #region Events
        /// <summary>
        /// Each patient menu command launches its own fixed function ID for the current patient.
        /// </summary>
        private void AdminStamkort_Click(object sender, EventArgs e)
        {
            LaunchCommonLHSMenuFunction("M50");
        }

        private void KliniskStamkort_Click(object sender, EventArgs e)
        {
            LaunchCommonLHSMenuFunction("M51");
        }

        private void SpecialJournal_Click(object sender, EventArgs e)
        {
            LaunchCommonLHSMenuFunction("M140");
        }

        private void Cave_Click(object sender, EventArgs e)
        {
            LaunchCommonLHSMenuFunction("M568");
        }

        private void Besked_Click(object sender, EventArgs e)
        {
            LaunchCommonLHSMenuFunction("M400");
        }

        /// <summary>
        /// Passes the current patient under "patientObject", whereas the user-level version
        /// launches the same function with empty arguments.
        /// </summary>
        protected override void OnCreateAppointment()
        {
            FunctionArguments args = new FunctionArguments();
            args.Add("patientObject", this.PatientObject);
            LaunchFunctionEventAgrs l = new LaunchFunctionEventAgrs("M212", args);
            base.OnFunctionLaunchRequest(this, l);
        }

        /// <summary>
        /// Called for diagnoses added to CBM after start, and applies the same open cave test as
        /// LoadAllOpenCaveDiagnoses.
        /// </summary>
        private void Diagnoses_ItemAdded(Journal.BM.Model.InterventionItem sender, Journal.BM.Model.DiagnoseItem diagnose)
        {
            if (diagnose.SKSCode == "TMTAR07" && diagnose.Status.SKScode == "TMTABA01")
            {
                AddCaveDiagnoseToList(diagnose);
            }
        }
        #endregion

        #region Skema functions
        /// <summary>
        /// Gets the date of diagnoses which includes the result with the SKSCode
        /// </summary>
        private DateTime GetLatestSkemaDate(string sks)
        {
            // Collects the dates of results whose code equals sks. The results are found under any
            // diagnose whose parent has the code of a diagnose starting with "TMTJOUR".
            ArrayList arlDates = new ArrayList();
            if (CBM != null)
            {
                foreach (PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem dgnsItm in CBM.Diagnoses)
                {
                    // find skemaer, behandlingsskemaer/beskeder og anamneser
                    if (dgnsItm.SKSCode.StartsWith("TMTJOUR"))
                    {
                        // This inner scan finds the children of the current TMTJOUR diagnose by
                        // comparing the parent's code rather than the object. A date collected
                        // twice through equal codes does not change the maximum.
                        foreach (PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem x in CBM.Diagnoses)
                        {
                            if (x.ParentDiagnose != null)
                            {
                                if (x.ParentDiagnose.SKSCode == dgnsItm.SKSCode)
                                {
                                    foreach (PrireRel.CybeTor.Journal.BM.Model.InterventionItem intrItem in x.Interventions)
                                    {
                                        foreach (PrireRel.CybeTor.Journal.BM.Model.ResultItem rsltItm in intrItem.Results)
                                        {
                                            if (rsltItm.SKSCode == sks)
                                            {
                                               // Only the date part is kept, so the age check
                                               // counts whole days.
                                               arlDates.Add(rsltItm.Status.Documented.Date);
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
            // Sorted ascending, so the last entry is the latest date. With no matching result, or
            // no CBM, DateTime.MinValue is returned instead.
            arlDates.Sort();
            if(arlDates.Count>0)
                return Convert.ToDateTime(arlDates[arlDates.Count-1]);
            else
                return DateTime.MinValue;
        }

        private bool IsSchemaOld(int daysBeforeAlert, string skemaSKS)
        {
            bool boolIsSchemaOld = false;
            DateTime dtLatestSkemaDate = DateTime.MinValue;
            // Zero days disables the alert for that schema.
            if (daysBeforeAlert == 0)
                return false;
            dtLatestSkemaDate = GetLatestSkemaDate(skemaSKS);
            // Example: with daysBeforeAlert 30 and a latest result 45 days ago, 45 >= 30 and the
            // schema is old; a result 10 days ago is not. With no result at all, MinValue makes
            // the gap huge, so any positive limit counts as old.
            if (DateTime.Today.Subtract(dtLatestSkemaDate).Days >= daysBeforeAlert)
                boolIsSchemaOld = true;
            return boolIsSchemaOld;
        }

        private void AddQuickSkemaButtons()
        {
            // Each keyword item's Value is a comma list. Field 0 is the schema SKS code, kept in
            // the command's Tag and used on click; field 4 is the number of days before alert.
            // Example: "X,a,b,c,14" gives Tag "X" and an alert after 14 days.
            Keyword keywordQuickButtons = DataManagerFactory.KeywordDataManager.GetKeyword("knapTilSkema");
            if (keywordQuickButtons != null)
            {
                // Counts items from 1. Only items 1 to 3 create commands; later items are read but
                // ignored.
                int intTopMenux = 1;
                foreach (KeywordItem keywordItem in keywordQuickButtons.Items)
                {
                    string[] arrValue = keywordItem.Value.Split(',');
                    if (intTopMenux == 1)
                    {
                        MenuItemGenerelAnamnese = new CommandBase(keywordItem.Text);
                        try
                        {
                            MenuItemGenerelAnamnese.Tag = arrValue[0];
                        }
                        catch
                        {
                            //Do nothing...
                        }
                        // If field 4 is missing or not an integer, the exception is swallowed and
                        // the state stays at CommandBase's Normal default.
                        try
                        {
                            MenuItemGenerelAnamnese.CommandState = CheckSkemaStatus(int.Parse(arrValue[4]), arrValue[0]);
                        }
                        catch
                        {
                            //Do nothing...
                        }

                        // All three quick commands share QuickSkemaClick, which reads the schema
                        // code back from the sender's Tag.
                        MenuItemGenerelAnamnese.Click += new EventHandler(QuickSkemaClick);
                    }
                    if (intTopMenux == 2)
                    {
                        MenuItemVisitation = new CommandBase(keywordItem.Text);
                        try
                        {
                            MenuItemVisitation.Tag = arrValue[0];
                        }
                        catch
                        {
                            //Do nothing...
                        }
                        try
                        {
                            MenuItemVisitation.CommandState = CheckSkemaStatus(int.Parse(arrValue[4]), arrValue[0]);
                        }
                        catch
                        {
                            //Do nothing...
                        }
                        MenuItemVisitation.Click += new EventHandler(QuickSkemaClick);
                    }
                    if (intTopMenux == 3)
                    {
                        MenuItemHelbredsskema = new CommandBase(keywordItem.Text);
                        try
                        {
                            MenuItemHelbredsskema.Tag = arrValue[0];
                        }
                        catch
                        {
                            //Do nothing...
                        }
                        try
                        {
                            MenuItemHelbredsskema.CommandState = CheckSkemaStatus(int.Parse(arrValue[4]), arrValue[0]);
                        }
                        catch
                        {
                            //Do nothing...
                        }
                        MenuItemHelbredsskema.Click += new EventHandler(QuickSkemaClick);
                    }
                    intTopMenux++;
                }
            }
        }

        private void CheckSkemaStatus()
        {
            // Matches each keyword item to a quick command by comparing field 0 with the command's
            // Tag, then recomputes that command's state. An exception for one item is swallowed
            // and the loop moves on to the next.
            Keyword keywordQuickButtons = DataManagerFactory.KeywordDataManager.GetKeyword("knapTilSkema");
            if (keywordQuickButtons == null)
                return;
            foreach (KeywordItem keywordItem in keywordQuickButtons.Items)
            {
                try
                {
                    if (MenuItemGenerelAnamnese.Tag == keywordItem.Value.Split(',')[0])
                    {
                        MenuItemGenerelAnamnese.CommandState = CheckSkemaStatus(int.Parse(keywordItem.Value.Split(',')[4]), keywordItem.Value.Split(',')[0]);
                    }
                    else if (MenuItemVisitation.Tag == keywordItem.Value.Split(',')[0])
                    {
                        MenuItemVisitation.CommandState = CheckSkemaStatus(int.Parse(keywordItem.Value.Split(',')[4]), keywordItem.Value.Split(',')[0]);
                    }
                    else if (MenuItemHelbredsskema.Tag == keywordItem.Value.Split(',')[0])
                    {
                        MenuItemHelbredsskema.CommandState = CheckSkemaStatus(int.Parse(keywordItem.Value.Split(',')[4]), keywordItem.Value.Split(',')[0]);
                    }
                }
                catch
                {
                    //Do nothing...
                }
            }
        }

        /// <summary>
        /// Maps the age check to a state: Alert when IsSchemaOld is true, Normal otherwise.
        /// </summary>
        private enumCommandState CheckSkemaStatus(int daysBeforeAlert, string skemaSKS)
        {
            if (IsSchemaOld(daysBeforeAlert, skemaSKS))
                return enumCommandState.Alert;
            else
                return enumCommandState.Normal;
        }

        private void QuickSkemaClick(object sender, EventArgs e)
        {
            // The cast to ICommand relies on this handler being attached only to the quick
            // commands, whose Tag holds the schema code used as the prefix filter.
            LaunchSkemaList("M7636", ((ICommand)sender).Tag);
        }
        #endregion
    }
}
