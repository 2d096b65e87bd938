/*
 * Builds a patient overview screen and keeps it current. startFunction checks the arguments,
 * stores the patient, takes the two filter chains from the arguments or creates empty AND chains,
 * subscribes to new results, creates the control and then calls Init. Init finds the current
 * department journal, launches embedded functions into the control's panels with filter chains
 * built from the nested filter classes, and fills in status, treatment goal, photo and age. Init
 * also subscribes to status changes on diagnoses and interventions so the filters it built can be
 * invalidated. Close removes the same subscriptions, so it must follow a successful startFunction.
 */
using log4net;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.Framework;
using PrireRel.Interfaces;
using PrireRel.CybeTor.Data;
using PrireRel.Journal;
using System.Resources;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.CybeTor.DocumentStore.UI;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.UI.Orto.OrtoOverview
{
    public class OrtoOverviewUIP : PatientContextUIPBase 
    {
        // ---------------------------- nested classes ---------------------------

        // *** jour. filter to always return false
        class NotFoundFilter : BaseJournalItemFilter
        {
            /// <summary>
            /// Rejects every item. When no department journal is found, it takes the place of the
            /// department filter inside an AND chain, so the embedded list shows nothing.
            /// </summary>
            public override bool IsIncluded(JournalBaseItem jbm)
            {
                return false;
            }
        }

        // *** jour. filter for diagnoses
        class PriorityFilter : BaseJournalItemFilter
        {
            /// <summary>
            /// Only diagnoses pass, and only those whose status priority is 1, 3, 5 or 7. A
            /// diagnosis with priority 2 and any non-diagnosis item are both excluded.
            /// </summary>
            public override bool IsIncluded(JournalBaseItem jbm)
            {
                if (jbm is DiagnoseItem)
                {
                    DiagnoseItem di = jbm as DiagnoseItem;
                    if (di.Status.Priority == 1 || di.Status.Priority == 3 || di.Status.Priority == 5 || di.Status.Priority == 7)
                    {
                        return true;
                    }
                }
                return false;
            }
        }

        class InterventionStatusFilter : BaseJournalItemFilter
        {
            /// <summary>
            /// Only interventions pass, and only those JournalHelper does not report as stopped.
            /// </summary>
            public override bool IsIncluded(JournalBaseItem jbm)
            {
                return jbm is InterventionItem && !JournalHelper.IsInterventionStopped(jbm as InterventionItem);
            }
        }

        class CaveObsFilter : BaseJournalItemFilter
        {
            /// <summary>
            /// A diagnosis passes only if its status code equals the fixed code below and its own
            /// SKSCode is one of the two listed codes. Status.SKScode and SKSCode are separate
            /// properties, and both must match.
            /// </summary>
            public override bool IsIncluded(JournalBaseItem jbm)
            {
                if (jbm is DiagnoseItem)
                {
                    DiagnoseItem di = jbm as DiagnoseItem;
                    if (di.Status.SKScode != "TMTABA01")
                    {
                        return false;
                    }
                    string[] codes =
                    {
                        "TMTAR07",
                        "TMTAE01"
                    };
                    if (Array.IndexOf(codes, di.SKSCode) >= 0)
                    {
                        return true;
                    }
                }
                return false;
            }
        }

        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Set in startFunction and read by Init, Close and the event handlers, so none of them may
        /// run before startFunction.
        /// </summary>
        private PrireRel.CybeTor.Journal.BM.ContinuationBusinessManager cbm;

        /// <summary>
        /// Key used to read the treatment goal value from the newest matching result in
        /// populateOrtoPurpose.
        /// </summary>
        private const string ORTO_SCHEMA_PURPOSE = "TMTDCAB022";

        private ctrlOrtoOverview ctrl;
        private IPatient P;
        
        /// <summary>
        /// Null when Init finds no department journal; the populate methods then use NotFoundFilter
        /// in its place.
        /// </summary>
        private FilterJournalItemsByDeptJournal _jifDeptJournalFilter;

        public PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem DepartmentJournal { get; set; }

        private DocumentStoreManager dsdm = DataManagerFactory.DocumentStoreDataManager;

        public const string CONST_ARG_UI_FILTERS = "uifilters";
        /// <summary>
        /// Key under which each populate method passes its filter to the launched function.
        /// </summary>
        private const string CONST_FILTER_CLASS_ARGS_KEY = "filterClass";
        private const string CONST_FILTER_CLASS_ARGS_KEY_FASER = "filterClassFaser";
        private const string CONST_FILTER_CLASS_ARGS_KEY_DIAGNOSE = "filterClassDiagnose";

        /// <summary>
        /// Either supplied by the caller in the start arguments or created empty in startFunction;
        /// populateFaser and populateMainDiagnoses add their filters to whichever object is held
        /// here.
        /// </summary>
        private IJournalItemFilter _jifAndFilterFaser;
        private IJournalItemFilter _jifAndFilterDiagnose;

        /// <summary>
        /// References kept so the status-changed handlers can invalidate exactly the filters that
        /// were handed to the embedded lists.
        /// </summary>
        private InterventionStatusFilter _objInterventionStatusFilter;
        private PriorityFilter _objPriorityFilter;
        private CaveObsFilter _objCaveObsFilter;

        /// <summary>
        /// Results whose SKSCode equals this value are the ones populateOrtoPurpose considers.
        /// </summary>
        private string ORTO_SCHEMA_SKSCODE = "TMTDC";

        public OrtoOverviewUIP()
        {
            this.FunctionID = "M10300";
            this.FunctionName = "Orto oversigt";
            // ctrl stays null until startFunction(args) creates it.
            this.setWrappingContext(enumUIPContext.Patient);

            ctrl = null;
        }

        public override void startFunction()
        {
            // Starting without arguments always fails, because the patient and the filters come
            // from the arguments.
            throw new UnableToStartUIPException("M10300 requires arguments");
        }

        public override void startFunction(FunctionArguments args)
        {
            // The PatientObject check below relies on the state left by the base call, so the base
            // call must come first.
            base.startFunction(args);

            if (this.PatientObject == null)
            {
                throw new UnableToStartUIPException("M10300 requires a patientObject");
            }

            IPatient pobj = (IPatient)args["patientObject"];

            if (pobj == null)
            {
                throw new NotSupportedException("ORTO schema cannot be invoked without a PatientObject");
            }
            P = pobj;

            if (args.Contains(CONST_FILTER_CLASS_ARGS_KEY_FASER))
            {
                // `as` yields null when the value is not a filter, so a wrong type falls through
                // to a new empty AND chain below.
                _jifAndFilterFaser = args[CONST_FILTER_CLASS_ARGS_KEY_FASER] as IJournalItemFilter;
            }
            if (args.Contains(CONST_FILTER_CLASS_ARGS_KEY_DIAGNOSE))
            {
                _jifAndFilterDiagnose = args[CONST_FILTER_CLASS_ARGS_KEY_DIAGNOSE] as IJournalItemFilter;
            }

            if (_jifAndFilterFaser == null)
            {
                _jifAndFilterFaser = new JournalItemFilterAND();
            }
            if (_jifAndFilterDiagnose == null)
            {
                _jifAndFilterDiagnose = new JournalItemFilterAND();
            }

            cbm = BusinessManagers.continuationBusinessManager(P);
            // Subscribed before the control exists; Results_ItemAdded touches ctrl, so results
            // added before Init completes could reach it early.
            cbm.Results.ItemAdded += new ResultAdded(Results_ItemAdded);

            ctrl = new ctrlOrtoOverview();

            this.MainControl = ctrl;

            MenuItemSave.Click += new EventHandler(MenuItemSave_Click);
            MenuItemSave.Enabled = false;

            // Init runs last because it needs P, cbm, ctrl and both filter chains to be set.
            Init();
        }

        private void Init()
        {
            // Must run before populateFaser and populateMainDiagnoses, because they choose between
            // the department filter and NotFoundFilter.
            DepartmentJournal = JournalHelper.ResolveCurrentOrtoJournal(cbm);

            if (DepartmentJournal != null)
            {
                _jifDeptJournalFilter = new FilterJournalItemsByDeptJournal(DepartmentJournal);
            }

            populateAppointments();

            populateFaser();

            populateMainDiagnoses();

            populateCaveObs(Product.Name);

            populateOrtoVisitation();

            populateOrtoPurpose();

            DocumentStoreHelper dsh = new DocumentStoreHelper(P);
            dsh.addPatientFoto(this.ctrl.pictureBoxPatient);

            ctrl.pictureBoxPatient.MouseUp += new MouseEventHandler(pictureBoxPatient_MouseUp);
            ctrl.uploadPicture += new EventHandler(ctrl_uploadPicture);

            // event handlers for diagnoses
            foreach (DiagnoseItem elm in cbm.Diagnoses)
            {
                elm.StatusChanged += new EventHandler(diagnosis_StatusChanged);
            }
            cbm.Diagnoses.ItemAdded += new DiagnoseAdded(Diagnoses_ItemAddedNew);

            // event handlers for interventions
            foreach (InterventionItem elm in cbm.Interventions)
            {
                elm.StatusChanged += new EventHandler(intervention_StatusChanged);
            }
            cbm.Interventions.ItemAdded += new InterventionAdded(Intervention_ItemAddedNew);

            CalcAge();
        }

        private void populateOrtoVisitation()
        {
            // When the status is blank, the label keeps its earlier text. If GetSymbol returns
            // null, `?.` yields null and the label reads only "Ortostatus: ".
            if(!String.IsNullOrWhiteSpace(P.OrtoStatus))
            {
                ctrl.labelOrtoStatus.Text = "Ortostatus: " + DataManagerFactory.JournalEntryDataManager.GetSymbol(P.OrtoStatus)?.Term;
            }

            if (P.OrtoStatusDate != null)
            {
                // Formatted as two-digit day, two-digit month and four-digit year, separated by
                // dashes; a missing date clears the label.
                ctrl.labelOrtoStatusDateTime.Text = "d. " + P.OrtoStatusDate.Value.ToString("dd-MM-yyyy");
            }
            else
                ctrl.labelOrtoStatusDateTime.Text = "";
        }

        private void populateOrtoPurpose()
        {
            // Keyed by the day part of the documented time, so only the first matching result seen
            // for each day is kept and the rest are skipped.
            SortedList<DateTime, ResultItem> srlist = new SortedList<DateTime, ResultItem>();

            foreach (ResultItem elm in CBM.Results)
            {
                if (elm.SKSCode == ORTO_SCHEMA_SKSCODE)
                {
                    if (!srlist.ContainsKey(elm.Status.Documented.Date))
                    {
                        srlist.Add(elm.Status.Documented.Date, elm);
                    }
                }
            }

            // The last key is the latest day. For example, with matches on day 1 and day 3, the
            // day 3 result supplies the text. With no matches, the text box is left as it is.
            if (srlist.Count > 0)
            {
                ResultItem elmenus = srlist.Values[srlist.Count - 1];
                ctrl.textBoxTreatmentGoal.Text = elmenus.getStringValue(ORTO_SCHEMA_PURPOSE);
            }
        }

        private void CalcAge()
        {
            string age;

            try
            {
                // Only the months left over after whole years are kept; for example, 40 months
                // gives 40 % 12 = 4.
                int monthsPart = AgeCalculator.MonthsBetween(AgeCalculator.CprToDate(P.PersonCpr), DateTime.Now) % 12;

                age = AgeCalculator.CalcAge(P.PersonCpr) + " år, " + monthsPart + ".";
                // Zero or one month gets the short suffix " md" and larger counts get " mdr",
                // giving for example "3 år, 4. mdr".
                if (monthsPart <= 1)
                {
                    age += " md";
                }
                else
                {
                    age += " mdr";
                }
            }
            catch (Exception ex)
            {
                // Any failure in the age calculation, for example an unparsable CPR, leaves the
                // label empty instead of stopping the screen.
                age = "";
            }

            ctrl.labelAge.Text = age;
        }

        private void populateAppointments()
        {
            FunctionArguments fa = new FunctionArguments();
            fa.Add("patientObject", P);

            // The overview shows its appointment part by launching another function inside
            // panelAppointments instead of drawing it itself.
            LaunchFunctionEventAgrs evtArgs = new LaunchFunctionEventAgrs("M211", fa);
            evtArgs.ViewPort = ctrl.panelAppointments;

            // Needed to make functions look good in the overview: 
            evtArgs.ViewPort.DockPadding.Left = -4;
            evtArgs.ViewPort.DockPadding.Right = -4;
            evtArgs.ViewPort.DockPadding.Top = -19;
            evtArgs.ViewPort.DockPadding.Bottom = -2;

            OnFunctionLaunchRequest(this, evtArgs);
        }

        private void populateFaser()
        {
            FunctionArguments fa = new FunctionArguments();
            fa.Add("patientObject", P);
            fa.Add("LV.ConfigName", "OrtoOverviewFaser");

            _objInterventionStatusFilter = new InterventionStatusFilter();

            // The AND chain combines "not stopped" with "belongs to the department journal".
            // Without a department journal, NotFoundFilter makes the chain match nothing.
            IJournalItemFilter nullFilter = _jifDeptJournalFilter != null ? (IJournalItemFilter)_jifDeptJournalFilter :
                new NotFoundFilter(); // we want to see nothing

            _jifAndFilterFaser.Add(_objInterventionStatusFilter);
            _jifAndFilterFaser.Add(nullFilter);

            // stash the filter that was constructed, or is in use in the function arguments
            fa[CONST_FILTER_CLASS_ARGS_KEY] = _jifAndFilterFaser;
            // Sent as a request through OnFunctionLaunchRequest, with panelFaser set as the view
            // port.
            LaunchFunctionEventAgrs evtArgs = new LaunchFunctionEventAgrs("M51_B1", fa);
            evtArgs.ViewPort = ctrl.panelFaser;
            OnFunctionLaunchRequest(this, evtArgs);
        }

        private void populateMainDiagnoses()
        {
            FunctionArguments fa = new FunctionArguments();
            fa.Add("patientObject", P);
            fa.Add("LV.ConfigName", "OrtoOverviewMainDiagnoses");

            // Same pattern as populateFaser: priority filter AND department filter, or an empty
            // result when there is no department journal.
            IJournalItemFilter nullFilter = _jifDeptJournalFilter != null ? (IJournalItemFilter)_jifDeptJournalFilter :
                new NotFoundFilter(); // we want to see nothing

            _objPriorityFilter = new PriorityFilter();

            _jifAndFilterDiagnose.Add(_objPriorityFilter);
            _jifAndFilterDiagnose.Add(nullFilter);

            // stash the filter that was constructed, or is in use in the function arguments
            fa[CONST_FILTER_CLASS_ARGS_KEY] = _jifAndFilterDiagnose;
            LaunchFunctionEventAgrs evtArgs = new LaunchFunctionEventAgrs("M51_A1", fa);
            evtArgs.ViewPort = ctrl.panelMainDiagnoses;
            OnFunctionLaunchRequest(this, evtArgs);
        }

        private void populateCaveObs(Product.Names productType)
        {
            FunctionArguments fa   = null;
            LaunchFunctionEventAgrs evtArgs = null;

            // For this product value the panel shows a history list of the patient's ortoStatus
            // property instead of the filtered diagnosis list, and the CaveObs filter is never
            // created.
            if (productType == Product.Names.PrireRelM3)
            {
                fa = new FunctionArguments();
                fa.Add("patientObject", P);
                fa.Add("LV.ConfigName", "HISTORY_LIST_ONE_PATIENT");
                fa.Add("filterHistoryPropertyId", "ortoStatus");

                evtArgs = new LaunchFunctionEventAgrs("M650", fa);
                evtArgs.ViewPort = ctrl.panelCaveObs;
                OnFunctionLaunchRequest(this, evtArgs);
                return;
            }

            fa = new FunctionArguments();
            fa.Add("patientObject", P);
            fa.Add("LV.ConfigName", "OrtoOverviewCaveObs");

            // Passed alone, not inside an AND chain, so the department journal does not restrict
            // this list.
            _objCaveObsFilter = new CaveObsFilter();
            fa[CONST_FILTER_CLASS_ARGS_KEY] = _objCaveObsFilter;
            evtArgs = new LaunchFunctionEventAgrs("M51_A1", fa);
            evtArgs.ViewPort = ctrl.panelCaveObs;
            OnFunctionLaunchRequest(this, evtArgs);
        }

        private void pictureBoxPatient_MouseUp(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                // The menu opens at the click point, given in the picture box's own coordinates.
                ctrl.contextMenuPicture.Show(ctrl.pictureBoxPatient, new Point(e.X, e.Y));
            }
        }

        private void ctrl_uploadPicture(object sender, EventArgs e)
        {
            DocumentStoreHelper dsh = new DocumentStoreHelper(P);
            dsh.uploadPicture();
            dsh.addPatientFoto(this.ctrl.pictureBoxPatient);
            // If no photo could be loaded after the upload, the control's built-in background
            // image from its resources is shown, scaled to the picture box size.
            if (this.ctrl.pictureBoxPatient.Image == null)
            {
                ResourceManager resources = new ResourceManager(typeof(ctrlOrtoOverview));
                System.Drawing.Image img = ((System.Drawing.Image)(resources.GetObject("pictureBoxPatient.BackgroundImage")));
                img = dsh.ConvertImage(img, this.ctrl.pictureBoxPatient.Width, this.ctrl.pictureBoxPatient.Height);
                this.ctrl.pictureBoxPatient.BackgroundImage = img;
            }
        }

        void MenuItemSave_Click(object sender, EventArgs e)
        {
        }

        public override void Close()
        {
            // Removing with a new delegate works because delegates with the same target and method
            // compare equal.
            cbm.Results.ItemAdded -= new ResultAdded(Results_ItemAdded);

            // event handlers for diagnoses
            foreach (DiagnoseItem elm in cbm.Diagnoses)
            {
                elm.StatusChanged -= new EventHandler(diagnosis_StatusChanged);
            }
            cbm.Diagnoses.ItemAdded -= new DiagnoseAdded(Diagnoses_ItemAddedNew);

            // event handlers for interventions
            foreach (InterventionItem elm in cbm.Interventions)
            {
                elm.StatusChanged -= new EventHandler(intervention_StatusChanged);
            }
            cbm.Interventions.ItemAdded -= new InterventionAdded(Intervention_ItemAddedNew);

            base.Close();
        }

        private void Results_ItemAdded(InterventionItem sender, ResultItem result)
        {
            // A result with this code refreshes the status labels, but only once it has a positive
            // GepjId and a status; until then a one-shot handler waits for the missing part.
            if (result.SKSCode == "TMTDF")
            {
                if (result.GepjId > 0)
                {
                    if (result.Status == null)
                        result.StatusChanged += new EventHandler(result_StatusChanged);
                    else
                        populateOrtoVisitation();
                    // Returning here skips the treatment goal refresh for this kind of result.
                    return;
                }
                else
                {
                    // This path falls through to populateOrtoPurpose, so the goal is refreshed now
                    // and the status labels are refreshed later, when the id arrives.
                    result.GepjIdChanged += new EventHandler(result_GepjIdChanged);
                }
            }

            populateOrtoPurpose();
        }

        private void result_GepjIdChanged(object sender, EventArgs e)
        {
            ((ResultItem)sender).GepjIdChanged -= new EventHandler(result_GepjIdChanged);
            populateOrtoVisitation();
        }

        private void result_StatusChanged(object sender, EventArgs e)
        {
            ((ResultItem)sender).StatusChanged -= new EventHandler(result_StatusChanged);
            populateOrtoVisitation();
        }

        void diagnosis_StatusChanged(object sender, EventArgs e)
        {
            // A diagnosis status change can change its priority, so the filter feeding the main
            // diagnoses list is marked for re-evaluation.
            _objPriorityFilter.Invalidate();
        }

        private void Diagnoses_ItemAddedNew(InterventionItem sender, DiagnoseItem diagnose)
        {
            // New diagnoses get the same status handler as those subscribed in Init, so the
            // priority filter also follows them.
            diagnose.StatusChanged += new EventHandler(diagnosis_StatusChanged);
        }

        void intervention_StatusChanged(object sender, EventArgs e)
        {
            // Stopping an intervention changes whether it passes InterventionStatusFilter, so the
            // filter is marked for re-evaluation.
            _objInterventionStatusFilter.Invalidate();
        }

        private void Intervention_ItemAddedNew(JournalBaseItem sender, InterventionItem intervention)
        {
            intervention.StatusChanged += new EventHandler(intervention_StatusChanged);
        }
    }
}
