/*
 * Drives a patient-journal screen for one intervention's trauma schema: a header result with a
 * date and three free-text fields, plus a history of grid results, where each grid row is a
 * finding and each column a tooth. startFunction checks the arguments, finds the department
 * journal, wires menu and button handlers, launches child functions into panels and loads saved
 * results through loadTraumaSchema. Edits set IsDirty through the content watcher.
 * MenuItemSave_Click turns the header and any unsaved new grids into result items inside one
 * Edit/Commit of the continuation business manager. The loading methods detach the change handlers
 * while they fill controls, so reading data never marks the screen dirty.
 */
using log4net;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Framework;
using PrireRel.Interfaces;
using PrireRel.Journal;
using PrireRel.CybeTor.Framework;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.BM.Trauma;
using PrireRel.CybeTor.Printing;
using PrireRel.CybeTor.Properties;

namespace PrireRel.CybeTor.Journal.UI.TraumaSchema
{
    /// <summary>
    /// Per-instance state consists of the patient, intervention and current result passed in at
    /// start, plus the two lists of grid results loaded or saved here, which GetLatestToothStatus
    /// searches for defaults.
    /// </summary>
    public class LORVAFENTraumaSchemaUIP : PatientJournalContextUIPBase
    {
        /// <summary>
        /// Type string passed to createResultItem for the header schema item; the grid items use
        /// their own type strings in MenuItemSave_Click.
        /// </summary>
        private const string RESULT_TYPE = "TMTDIA";
        private ctrlLORVAFENTraumaSchema ctrl;
        /// <summary>
        /// Blank record that loadTraumaSubControls adds when the intervention has results but none
        /// of record or control type.
        /// </summary>
        private ctrlLORVAFENTraumaRecord ctrlNewRecord;
        private IPatient _iPatient;
        private InterventionItem InterventionI;
        private ResultItem ResultI;
        /// <summary>
        /// Department journal found in startFunction; it is passed to the parser children and used
        /// by the diagnosis filter, and it stays null when no diagnosis matches.
        /// </summary>
        private DiagnoseItem _departmentJournal;
        /// <summary>
        /// Business manager for the patient's continuation; every write in this class goes through
        /// its Edit and Commit, with Cancel when a step throws.
        /// </summary>
        private ContinuationBusinessManager ContinuationBM;
        /// <summary>
        /// Control and record results that were either loaded from the intervention or saved in
        /// this session; GetLatestToothStatus picks the newest of both lists to prefill a new
        /// control's tooth-status row.
        /// </summary>
        private List<LORVAFENTraumaSchemaControlDataObject> TraumaSchemaControlCollection;
        private List<LORVAFENTraumaSchemaRecordDataObject> TraumaSchemaRecordCollection;
        /// <summary>
        /// Id of the child launched by InitTraumaParserUIP; NotifyTraumaParserUIPChange looks the
        /// child up by this id to send it extracted diagnosis text, and it is Guid.Empty until that
        /// launch.
        /// </summary>
        private Guid traumaDiagnoseGUID = Guid.Empty;
        /// <summary>
        /// Non-empty once the document-store child exists; InitDocumentStoreUIP uses it to close an
        /// earlier instance before launching another.
        /// </summary>
        private Guid documentStoreGUID = Guid.Empty;
        private Guid diagnoseParserGUID = Guid.Empty;
        /// <summary>
        /// Argument key under which InitDiagnoseUIP hands its combined filter to the child
        /// function.
        /// </summary>
        private const string CONST_FILTER_CLASS_ARGS_KEY = "filterClass";

        private static readonly ILog log =
            LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Sets the function identity and the patient-journal context; both result lists start
        /// empty, and ctrl is only created in startFunction(args), so no handler touching ctrl can
        /// run before that.
        /// </summary>
        public LORVAFENTraumaSchemaUIP()
        {
            FunctionID = "M4011";
            FunctionName = "LORVAFEN Traume skema";
            this.setWrappingContext(PrireRel.CybeTor.Framework.enumUIPContext.PatientJournal);
            this.ctrl = null;
            this.InterventionI = null;
            this.ResultI = null;
            this.TraumaSchemaControlCollection = new List<LORVAFENTraumaSchemaControlDataObject>();
            this.TraumaSchemaRecordCollection = new List<LORVAFENTraumaSchemaRecordDataObject>();
        }



        /// <summary>
        /// The start without arguments is refused, because the screen needs at least a patient and
        /// an intervention from a FunctionArguments.
        /// </summary>
        public override void startFunction()
        {
            throw new PrireRel.CybeTor.Framework.UnableToStartUIPException("M4011 requires arguments");
        }

        /// <summary>
        /// Start sequence: check the patient and intervention, pick the department journal, build
        /// the control and wire handlers, launch the child functions, load saved data, then reset
        /// the dirty state and attach the content watcher last so that loading does not count as an
        /// edit. A missing patient or intervention throws; ResultI may be null, which means no
        /// schema has been saved yet.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);
            if (PatientObject == null)
            {
                throw new PrireRel.CybeTor.Framework.UnableToStartUIPException("M4010 requires a patientObject");
            }
            base.startFunction(args);
            _iPatient = (IPatient)args["patientObject"];
            if (_iPatient == null)
            {
                throw new System.NotSupportedException("Trama schema cannot be invoked without a PatientObject");
            }
            this.InterventionI = args[CONST_INTERVENTION_OBJECT_KEY] as InterventionItem;
            if (InterventionI == null)
            {
                throw new System.NotSupportedException("Trama module cannot be invoked without an Intervention");
            }
            // A missing or differently typed result item gives null here, and loadTraumaSchema
            // treats null as nothing to load.
            this.ResultI = args[CONST_RESULT_ITEM_KEY] as ResultItem;
            ContinuationBM = BusinessManagers.continuationBusinessManager(_iPatient);
            // Takes the first diagnosis whose SKS code equals the default department code; if none
            // matches, _departmentJournal stays null and is handed on as null to the children and
            // the filter.
            foreach (DiagnoseItem dj in ContinuationBM.Diagnoses)
            {
                if (dj.SKSCode == PrireRel.CybeTor.Framework.Statics.DefaultDepartmentSKSCode)
                {
                    _departmentJournal = dj;
                    break;
                }
            }
            // The control must exist before the Init calls below, because they launch children
            // into its panels.
            this.ctrl = new ctrlLORVAFENTraumaSchema();
            this.MainControl = this.ctrl;
            this.MenuItemSave.Click += new System.EventHandler(this.MenuItemSave_Click);
            this.MenuItemApprove.Click += new System.EventHandler(this.MenuItemApprove_Click);
            this.MenuItemClose.Click += new System.EventHandler(this.MenuItemClose_Click);
            this.ctrl.buttonAddTraumaControl.Click += new System.EventHandler(this.buttonAddTraumaControl_Click);
            this.ctrl.ButtonAddTraumaRecord.Click += new System.EventHandler(this.ButtonAddTraumaRecord_Click);
            this.ctrl.buttonExtractJournalInput.Click += new System.EventHandler(this.buttonExtractJournalInput_Click);
            this.ctrl.buttonCreateAnamnesisEntry.Click += new System.EventHandler(this.buttonCreateAnamnesisEntry_Click);
            this.ctrl.buttonCreateTreatmentPlanEntry.Click += new System.EventHandler(this.buttonCreateTreatmentPlanEntry_Click);
            this.ctrl.buttonCreateCorrespondanceNoteEntry.Click += new System.EventHandler(this.buttonCreateCorrespondanceNoteEntry_Click);

            // Disable MenuItemDelete
            MenuItemDelete.Enabled = false;
            // Disable MenuItemCreate (We don't need to start with a new instance)
            MenuItemCreate.Enabled = false;
            // Disable MenuItemPrint
           MenuItemPrint.Enabled = false;

            // Diagnosis
            this.InitTraumaParserUIP(ctrl.panelTraumaJournalInput);
            // Each child launch needs _departmentJournal and _iPatient set above; the new child's
            // GUID comes back from loadChildUIP.
            this.InitDiagnoseParserUIP(ctrl.panelJournalDiagnoseInput);
            this.InitDiagnoseUIP(ctrl.panelTraumaDiagnoses);
            this.InitDocumentStoreUIP(ctrl.panelCorrespondanceDocuments);

            // Process data bound to the function call
            this.loadTraumaSchema(this.ResultI, this.InterventionI);
            // Loading can enable Approve for a dentist through loadTraumaSubControls; these three
            // assignments force a clean start where neither Save nor Approve is enabled until the
            // first change.
            this.IsDirty = false;
            this.MenuItemSave.Enabled = false;
            this.MenuItemApprove.Enabled = false;
            // Tell the ctrl to call guiWatcherLORVAFENTraumaSchema_ContentChanged when contentChanged
            this.ctrl.guiWatcherLORVAFENTraumaSchema.ContentChanged += new System.EventHandler(this.guiWatcherLORVAFENTraumaSchema_ContentChanged);
            // ControlChanged is also attached only after loading; populateControl removes it and
            // adds it back around each grid it fills.
            this.ctrl.ControlChanged += new EventHandler(ctrl_ControlChanged);

            // A 'print' key starts a non-preview print right after loading; Print does nothing
            // while CurrentResultItem is null.
            if (args.Contains("print"))
                // Print automatically (default to non-preview)
                Print(false);

            MenuItemPrint.Click += new EventHandler(MenuItemPrint_Click);


            // viewOnly takes effect only when its value is a boxed bool that is true; any other
            // type, or false, leaves the screen editable.
            if (args.Contains("viewOnly") && args["viewOnly"] is bool && (bool)args["viewOnly"])
            {
                ctrl.SetAsViewOnly();
            }
        }

        private void MenuItemPrint_Click(object sender, EventArgs e)
        {
            Print(false);
        }

        /// <summary>
        /// Collects the printable parts into a ControlPrinter built for the current result and
        /// patient, then previews or prints. The two list views are found by name anywhere beneath
        /// their panels with Controls.Find(..., true), and the first match is used.
        /// </summary>
        private void Print(bool preview)
        {
            if (CurrentResultItem == null) return;

            ControlPrinter printer = PrintHelper.GetControlPrinterForNonDynamicSchema(FunctionName, this, CurrentResultItem, PatientObject);

            printer.AddControl(ctrl.PanelTraumaList);
            printer.AddControl(ctrl.GroupBoxTraumaAnamnesis);
            printer.AddControl(ctrl.panelTraumaDiagnoses.Controls.Find("listViewTasks", true)[0]); //Diagnoses and tasks
            printer.AddControl(ctrl.GroupBoxTreatmentPlan);
            printer.AddControl(ctrl.groupBoxCorrespondanceNotes);
            printer.AddControl(ctrl.panelCorrespondanceDocuments.Controls.Find("cleverListView1", true)[0]); //Infopool

            if (preview)
                printer.PrintPreview();
            else
                printer.Print();
        }

        /// <summary>
        /// The three Create*Entry handlers share one pattern: unlock the text box (populate
        /// disables it after loading), append a stamped header line, focus the box and put the
        /// caret at the end so typing continues after the stamp.
        /// </summary>
        private void buttonCreateCorrespondanceNoteEntry_Click(object sender, EventArgs e)
        {
            ctrl.textBoxCorrespondanceNotes.Enabled = true;
            ctrl.textBoxCorrespondanceNotes.Text += AppendStandardTextStub();
            ctrl.textBoxCorrespondanceNotes.Focus();
            ctrl.textBoxCorrespondanceNotes.Select(ctrl.textBoxCorrespondanceNotes.Text.Length, 0);
        }

        private void buttonCreateTreatmentPlanEntry_Click(object sender, EventArgs e)
        {
            ctrl.TextBoxTreatmentPlan.Enabled = true;
            ctrl.TextBoxTreatmentPlan.Text += AppendStandardTextStub();
            ctrl.TextBoxTreatmentPlan.Focus();
            ctrl.TextBoxTreatmentPlan.Select(ctrl.TextBoxTreatmentPlan.Text.Length, 0);
        }

        private void buttonCreateAnamnesisEntry_Click(object sender, EventArgs e)
        {
            ctrl.textBoxTraumaAnamnesis.Enabled = true;
            ctrl.textBoxTraumaAnamnesis.Text += AppendStandardTextStub();
            ctrl.textBoxTraumaAnamnesis.Focus();
            ctrl.textBoxTraumaAnamnesis.Select(ctrl.textBoxTraumaAnamnesis.Text.Length, 0);
        }

        /// <summary>
        /// Builds the header line of a new entry: Environment.NewLine, the current local date as
        /// dd-MM-yyyy, a space, the approver's user name, a slash, the logged user's name, a colon
        /// and a tab. For example, approver A and user U give NewLine + date + " A/U:" + tab.
        /// </summary>
        private static string AppendStandardTextStub()
        {
            return Environment.NewLine + DateTime.Now.ToString("dd-MM-yyyy") + " " +
                   PrireRel.Framework.Statics.TMCApprover.UserName + "/" + PrireRel.Framework.Statics.TMCUser.UserName + ":\t";
        }

        /// <summary>
        /// Saved data is loaded only when objRI is a LORVAFENTraumaSchemaDataObject or a subclass:
        /// first the header fields, then the intervention's grid results up to that schema's
        /// documented time. Afterwards a control can be added, and the description panel shows,
        /// only when TraumaSchemaRecordCollection holds at least one record. Extract is turned off
        /// here and is only switched on by adding a new grid.
        /// </summary>
        private void loadTraumaSchema(ResultItem objRI, InterventionItem objII)
        {
            // IsAssignableFrom accepts subclasses, unlike the exact type checks used when saving
            // and extracting.
            if (objRI != null && typeof(LORVAFENTraumaSchemaDataObject).IsAssignableFrom(objRI.GetType()))
            {
                LORVAFENTraumaSchemaDataObject tsd = (LORVAFENTraumaSchemaDataObject)objRI;
                this.populate(tsd);
                this.ResultI = tsd;
                // The cutoff is one minute after the schema's documented date value. For example,
                // if that value is 14:30, then grid results whose documented value is at or before
                // 14:31 are shown and later ones are skipped.
                this.loadTraumaSubControls(objII, objRI.Status.Documented.Date.AddMinutes(1.0));
            }
            ctrl.buttonExtractJournalInput.Enabled = false;
            if (TraumaSchemaRecordCollection.Count > 0)
            {
                ctrl.buttonAddTraumaControl.Enabled = true;
                ctrl.VisibleDescriptionPanel = true;
            }
            else
            {
                ctrl.buttonAddTraumaControl.Enabled = false;
                ctrl.VisibleDescriptionPanel = false;
            }
        }

        /// <summary>
        /// Rebuilds the grid list from objII.Results. Control and record results not later than the
        /// cutoff are shown as locked grids and appended to the two lists. If Results exists but
        /// holds neither type, one blank record is offered for input; if Results is null, no grid
        /// is added. The method ends with Save disabled and Approve enabled only for a dentist on
        /// an unapproved result.
        /// </summary>
        private void loadTraumaSubControls(InterventionItem objII, DateTime TraumaSchemaDocumentedDate)
        {
            this.ctrl.ClearControls();
            if (objII.Results != null)
            {
                bool bRecord = false;
                foreach (ResultItem ri in objII.Results)
                {

                    if(typeof(LORVAFENTraumaSchemaControlDataObject).IsAssignableFrom(ri.GetType()))
                    {
                        LORVAFENTraumaSchemaControlDataObject tscd = (LORVAFENTraumaSchemaControlDataObject)ri;
                        bRecord = true;
                        // CompareTo >= 0 means the cutoff equals or follows the item's documented
                        // value, so the item was documented no later than the cutoff.
                        if (TraumaSchemaDocumentedDate.CompareTo(tscd.Status.Documented.Date) >= 0)
                        {
                            this.populateControl(tscd);
                            this.TraumaSchemaControlCollection.Add(tscd);
                        }
                    }
                    else if(typeof(LORVAFENTraumaSchemaRecordDataObject).IsAssignableFrom(ri.GetType()))
                    {
                        LORVAFENTraumaSchemaRecordDataObject tsrd = (LORVAFENTraumaSchemaRecordDataObject)ri;
                        bRecord = true;
                        if (TraumaSchemaDocumentedDate.CompareTo(tsrd.Status.Documented.Date) >= 0)
                        {
                            this.populateControl(tsrd);
                            this.TraumaSchemaRecordCollection.Add(tsrd);
                        }
                    }
                }
                // bRecord becomes true for any control or record result, even one excluded by
                // date, so the blank record appears only when the intervention has no grid result
                // of either type.
                if (bRecord == false)
                {
                    this.ctrlNewRecord = this.ctrl.addNewRecord();
                }
            }
            if (this.ResultI != null)
            {
                // Approval rule used throughout: only the dentist role may approve, and only a
                // result that is not yet approved.
                if (this.LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
                {
                    this.MenuItemApprove.Enabled = !this.ResultI.Status.isApproved;
                }
                else
                {
                    this.MenuItemApprove.Enabled = false;
                }
            }
            else
            {
                this.MenuItemApprove.Enabled = false;
            }
            this.IsDirty = false;
            this.MenuItemSave.Enabled = false;
        }

        /// <summary>
        /// Runs when the host switches to another result item. The content watcher stays detached
        /// for the whole reload and is attached again at the end, so refilling the header and grids
        /// does not mark the screen dirty. A new item that is null or of another type still goes
        /// through loadTraumaSchema, which then leaves the grids as they are and only sets the add
        /// and extract buttons.
        /// </summary>
        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            this.ctrl.guiWatcherLORVAFENTraumaSchema.ContentChanged -= new EventHandler(this.guiWatcherLORVAFENTraumaSchema_ContentChanged);

            base.NotifyEnvironmentChange(args);
            this.ResultI = args["newResultItem"] as ResultItem;
            if (this.ResultI is LORVAFENTraumaSchemaDataObject)
                this.populate((LORVAFENTraumaSchemaDataObject)this.ResultI);
            this.CurrentResultItem = ResultI;
            if (this.ResultI != null)
            {
                if (this.LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
                {
                    this.MenuItemApprove.Enabled = !this.ResultI.Status.isApproved;
                }
                else
                {
                    this.MenuItemApprove.Enabled = false;
                }
            }
            else
            {
                this.MenuItemApprove.Enabled = false;
            }
            this.loadTraumaSchema(this.ResultI, this.InterventionI);

            this.ctrl.guiWatcherLORVAFENTraumaSchema.ContentChanged += new EventHandler(this.guiWatcherLORVAFENTraumaSchema_ContentChanged);
        }

        /// <summary>
        /// Turns the unsaved new record grids into diagnosis text for the trauma parser child
        /// without saving anything. It opens an edit only so that createResultItem can build
        /// temporary items, and it cancels that edit both on success and on failure. Controls that
        /// are not record grids are logged and skipped.
        /// </summary>
        private void buttonExtractJournalInput_Click(object sender, EventArgs e)
        {
            if (ctrl.NewControlsSinceLast.Count != 0)
            {
                string preFilledInputText = null;
                try
                {
                    this.ContinuationBM.Edit();

                    foreach (UserControl control in ctrl.NewControlsSinceLast)
                    {
                        if (control.GetType().Equals(typeof(ctrlLORVAFENTraumaRecord)))
                        {
                            ctrlLORVAFENTraumaRecord CTR = (ctrlLORVAFENTraumaRecord)control;
                            LORVAFENTraumaSchemaRecordDataObject tsrd = null;
                            // A temporary record item is filled from the grid by the same
                            // prepareControlForSave used for saving, so the extracted text matches
                            // what would be stored.
                            tsrd = (LORVAFENTraumaSchemaRecordDataObject)ContinuationBM.createResultItem("TMTDIC");
                            tsrd = prepareControlForSave(tsrd, CTR);
                            // Nine finding rows become text in a fixed order, each checked against
                            // the record's tooth-status row. String concatenation treats null as
                            // empty, so after the first record preFilledInputText is a string,
                            // possibly empty; it stays null only when no record grid was
                            // processed.
                            preFilledInputText += resolveDiagnoseLine(tsrd.Concussion, tsrd.ToothStatus);
                            preFilledInputText += resolveDiagnoseLine(tsrd.Subluxation, tsrd.ToothStatus);
                            preFilledInputText += resolveDiagnoseLine(tsrd.Extrusion, tsrd.ToothStatus);
                            preFilledInputText += resolveDiagnoseLine(tsrd.LateralExtrusion, tsrd.ToothStatus);
                            preFilledInputText += resolveDiagnoseLine(tsrd.Intrusion, tsrd.ToothStatus);
                            preFilledInputText += resolveDiagnoseLine(tsrd.Exarticulation, tsrd.ToothStatus);
                            preFilledInputText += resolveDiagnoseLine(tsrd.CrownFracture, tsrd.ToothStatus);
                            preFilledInputText += resolveDiagnoseLine(tsrd.CrownRootFracture, tsrd.ToothStatus);
                            preFilledInputText += resolveDiagnoseLine(tsrd.RootFracture, tsrd.ToothStatus);
                        }
                        else
                        {
                            log.Error("Control of type '" + control.GetType().ToString() + "' is not supported.");
                        }
                    }

                    // The text is sent before Cancel, so the parser receives it even though the
                    // temporary items are thrown away.
                    NotifyTraumaParserUIPChange(ctrl.panelTraumaJournalInput, preFilledInputText);

                    this.ContinuationBM.Cancel();
                }
                catch (Exception)
                {
                    this.ContinuationBM.Cancel();
                    throw;
                }
            }
        }

        /// <summary>
        /// Produces one line per non-empty cell of a finding row: an optional "? " marker, the
        /// symbol term looked up by the cell's SKS code, a space, the tooth name and a newline.
        /// Returns null when no cell gives a line. For example, filled cells on two teeth give two
        /// lines, and a cell whose value fails its row-range check starts with "? ".
        /// </summary>
        private static string resolveDiagnoseLine(List<LORVAFENTraumaGridCellInfo> diagnoses, List<LORVAFENTraumaGridCellInfo> toothStatus)
        {
            string diagnoseLine = null;
            string prefix = string.Empty;
            foreach (LORVAFENTraumaGridCellInfo gci in diagnoses)
            {
                if (gci.CellValue != null && gci.CellValue.Length > 0)
                {
                    int lookupAnatomyId = gci.AnatomyId;
                    // Detect if tooth has been previously extracted
                    foreach (LORVAFENTraumaGridCellInfo gciToothStatus in toothStatus)
                    {
                        // A tooth-status value of "0" on the same anatomy id replaces the id with
                        // the result of JournalHelper.MilkToothAnatomyIdEquivalent, and the first
                        // match ends the search.
                        if (gciToothStatus.CellValue == "0" && gci.AnatomyId == gciToothStatus.AnatomyId)
                        {
                            lookupAnatomyId = JournalHelper.MilkToothAnatomyIdEquivalent(gci.AnatomyId);
                            break;
                        }
                    }
                    // A lookup result of -1 drops the cell. Otherwise the range check uses the
                    // cell's own anatomy id, while the printed tooth name uses the looked-up id.
                    if (lookupAnatomyId != -1)
                    {
                        prefix = (gci.RowRange.IsValid(gci.CellValue, JournalHelper.CalcToothNameFromAnatomiId(gci.AnatomyId)) ? "" : "? ");
                        diagnoseLine += prefix + Data.DataManagerFactory.JournalEntryDataManager.GetSymbolTerm(gci.DiagnoseSKSCode) + " " + JournalHelper.CalcToothNameFromAnatomiId(lookupAnatomyId) + "\n";
                    }
                }
            }
            return diagnoseLine;
        }

        /// <summary>
        /// Adds one new empty record grid, but only when no new grid is pending. Both add buttons
        /// are then disabled, so at most one unsaved grid exists. The content handler is called
        /// directly so that Save becomes enabled before anything is typed.
        /// </summary>
        private void ButtonAddTraumaRecord_Click(object sender, EventArgs e)
        {
            if (ctrl.NewControlsSinceLast.Count == 0)
            {
                ctrlLORVAFENTraumaRecord newRecord = ctrl.addNewRecord();
                ctrl.NewControlsSinceLast.Add(newRecord);
                ctrl.ButtonAddTraumaRecord.Enabled = false;
                ctrl.buttonAddTraumaControl.Enabled = false;
                ctrl.buttonExtractJournalInput.Enabled = true;
                newRecord.Focus();
                guiWatcherLORVAFENTraumaSchema_ContentChanged(this, null);
            }
        }

        /// <summary>
        /// Same gating as ButtonAddTraumaRecord_Click, but the first row of the new control grid is
        /// prefilled with the tooth status of the newest loaded or saved grid result.
        /// </summary>
        private void buttonAddTraumaControl_Click(object sender, EventArgs e)
        {
            if (ctrl.NewControlsSinceLast.Count == 0)
            {
                ctrlLORVAFENTraumaControl newControl = ctrl.addNewControl();
                // Retrieve latest ToothStatus for defaults
                List<LORVAFENTraumaGridCellInfo> toothStatus = GetLatestToothStatus();
                PopulateToothStatus(newControl.Grid1, toothStatus);
                ctrl.NewControlsSinceLast.Add(newControl);
                ctrl.ButtonAddTraumaRecord.Enabled = false;
                ctrl.buttonAddTraumaControl.Enabled = false;
                ctrl.buttonExtractJournalInput.Enabled = true;
                newControl.Focus();
                guiWatcherLORVAFENTraumaSchema_ContentChanged(this, null);
            }
        }

        /// <summary>
        /// Writes each tooth-status entry into row 0 at the column found by its tooth name; an
        /// entry whose tooth has no column (index -1) is skipped.
        /// </summary>
        private static void PopulateToothStatus(Grid objGrid, List<LORVAFENTraumaGridCellInfo> toothStatus)
        {
            foreach (LORVAFENTraumaGridCellInfo tsi in toothStatus)
            {
                int colIndex = ctrlLORVAFENTraumaRecord.GetColumnIndex(JournalHelper.CalcToothNameFromAnatomiId(tsi.AnatomyId));
                if (colIndex != -1)
                {
                    objGrid.GetCell(colIndex, 0).Value = tsi.CellValue;
                }
            }
        }

        /// <summary>
        /// Returns the ToothStatus of the grid result with the latest documented value across both
        /// lists. It returns an empty list when both lists are empty or the newest item is neither
        /// exact type. The comparison is strictly greater, so on a tie the earlier item wins, and
        /// controls come before records in the merged list. For example, a control at 10:00 and a
        /// record at 11:00 yield the record's status.
        /// </summary>
        private List<LORVAFENTraumaGridCellInfo> GetLatestToothStatus()
        {
            ArrayList collection = new ArrayList();
            collection.AddRange(this.TraumaSchemaControlCollection);
            collection.AddRange(this.TraumaSchemaRecordCollection);
            ResultItem latest = null;
            foreach (ResultItem item in collection)
            {
                if (latest == null)
                    latest = item;
                if (item.Status.Documented.Date.CompareTo(latest.Status.Documented.Date) > 0)
                    latest = item;
            }
            if (latest == null)
                return new List<LORVAFENTraumaGridCellInfo>();
            if (latest.GetType().Equals(typeof(LORVAFENTraumaSchemaControlDataObject)))
                return ((LORVAFENTraumaSchemaControlDataObject) latest).ToothStatus;
            if (latest.GetType().Equals(typeof(LORVAFENTraumaSchemaRecordDataObject)))
                return ((LORVAFENTraumaSchemaRecordDataObject) latest).ToothStatus;
            return new List<LORVAFENTraumaGridCellInfo>();
        }

        public override Size MinimumSize
        {
            get { return PrireRel.CybeTor.Framework.Statics.DefaultMinimumSize; }
        }

        /// <summary>
        /// Sends new settings to the already-launched trauma parser child. These are the launch
        /// arguments plus the focus and append flags, and inputText when there is text.
        /// InitTraumaParserUIP must have run first so that traumaDiagnoseGUID names that child.
        /// </summary>
        private void NotifyTraumaParserUIPChange(ScrollableControl viewPort, string preFilledInputText)
        {
            FunctionArguments args = new FunctionArguments();
            args.Add("departmentJournal", _departmentJournal);
            args.Add("patientObject", _iPatient);
            args.Add("enabled", true);
            args.Add("maxLength", 7000);
            args.Add("focus", true);
            args.Add("appendInputText", true);
            if (preFilledInputText != null)
            {
                args.Add("inputText", preFilledInputText);
            }
            var traumaParserUIP = this.GetChildProcess(traumaDiagnoseGUID);
            traumaParserUIP.NotifyEnvironmentChange(args);
        }

        private void InitTraumaParserUIP(ScrollableControl viewPort)
        {
            FunctionArguments args = new FunctionArguments();
            args.Add("departmentJournal", _departmentJournal);
            args.Add("patientObject", _iPatient);
            args.Add("enabled", true);
            args.Add("maxLength", 7000);
            this.traumaDiagnoseGUID = this.loadChildUIP(viewPort, "M70", args);
        }

        private void InitDiagnoseParserUIP(ScrollableControl viewPort)
        {
            FunctionArguments args = new FunctionArguments();
            args.Add("departmentJournal", _departmentJournal);
            args.Add("patientObject", _iPatient);
            args.Add("enabled", true);
            args.Add("maxLength", 7000);
            this.diagnoseParserGUID = this.loadChildUIP(viewPort, "M70", args);
        }

        /// <summary>
        /// Launches the diagnosis list child with an AND filter, so an item is listed only when it
        /// passes both the department-journal filter and TraumaDiagnoseFilter.
        /// </summary>
        private void InitDiagnoseUIP(ScrollableControl viewPort)
        {
            FunctionArguments uiArgs = new FunctionArguments();
            uiArgs.Add("patientObject", _iPatient);
            JournalItemFilterAND andFilter = new JournalItemFilterAND();
            FilterJournalItemsByDeptJournal departmentFilter = new FilterJournalItemsByDeptJournal(this._departmentJournal);
            TraumaDiagnoseFilter diagnoseFilter = new TraumaDiagnoseFilter();
            andFilter.Add(departmentFilter);
            andFilter.Add(diagnoseFilter);
            uiArgs[CONST_FILTER_CLASS_ARGS_KEY] = andFilter;
            this.loadChildUIP(viewPort, "M51_A", uiArgs);
        }

        /// <summary>
        /// Closes any earlier document-store child before launching a new one, so repeated calls
        /// keep a single instance; the new GUID is stored and returned.
        /// </summary>
        private Guid InitDocumentStoreUIP(ScrollableControl viewPort)
        {
            if (this.documentStoreGUID != Guid.Empty)
                GetChildProcess(documentStoreGUID).Close();
            FunctionArguments uiArgs = new FunctionArguments();
            uiArgs.Add("patientObject", _iPatient);
            documentStoreGUID = this.loadChildUIP(viewPort, "M100", uiArgs);
            return documentStoreGUID;
        }

        /// <summary>
        /// Child launches go through the host: the request event is raised with the target panel as
        /// ViewPort, and the method returns whatever LaunchedGuid holds once the event call
        /// returns.
        /// </summary>
        private Guid loadChildUIP(ScrollableControl viewPort, string funcId, FunctionArguments args)
        {
            var e = new LaunchFunctionEventAgrs(funcId, false, null, args)
            {
                ViewPort = viewPort
            };
            this.OnFunctionLaunchRequest(this, e);
            return e.LaunchedGuid;
        }

        /// <summary>
        /// Saves in one business-manager transaction: a new header schema item when IsDirty, then
        /// one item per new grid, then Commit. Each save creates a fresh header item rather than
        /// changing the loaded one, and that item becomes ResultI and CurrentResultItem. If
        /// anything throws, an open edit is cancelled and the exception rethrown, and the dirty
        /// state and pending grids are kept.
        /// </summary>
        private void MenuItemSave_Click(object sender, EventArgs e)
        {
            // Wrapped in try-catch to ensure that we don't get into lock
            try
            {
                this.ContinuationBM.Edit();
                // IsDirty can be false when Save was enabled only by ctrl_ControlChanged; in that
                // case only the new grids are stored.
                if (this.IsDirty)
                {
                    // Traume skema
                    LORVAFENTraumaSchemaDataObject tsd = (LORVAFENTraumaSchemaDataObject)this.ContinuationBM.createResultItem(RESULT_TYPE);
                    this.InterventionI.Results.Add(prepareForSave(tsd));
                    tsd.Status.SKScode = "TMTAB01";
                    CurrentResultItem = tsd;
                    this.ResultI = tsd;
                    if (this.LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
                    {
                        this.MenuItemApprove.Enabled = !tsd.Status.isApproved;
                    }
                    else
                    {
                        this.MenuItemApprove.Enabled = false;
                    }
                }
                if (ctrl.NewControlsSinceLast.Count != 0)
                {

                    // Traume oversigtskontrol
                    foreach (UserControl control in ctrl.NewControlsSinceLast)
                    {
                        // Exact type checks: a subclass of either grid control falls into the
                        // logged branch and is not saved.
                        if (control.GetType().Equals(typeof(ctrlLORVAFENTraumaControl)))
                        {
                            ctrlLORVAFENTraumaControl CTC = (ctrlLORVAFENTraumaControl)control;
                            LORVAFENTraumaSchemaControlDataObject tscd = (LORVAFENTraumaSchemaControlDataObject)ContinuationBM.createResultItem("TMTDIE");
                            InterventionI.Results.Add(prepareControlForSave(tscd, CTC));
                            tscd.Status.SKScode = "TMTAB01";
                            // Saved grids join the in-memory lists, so GetLatestToothStatus sees
                            // them without a reload.
                            this.TraumaSchemaControlCollection.Add(tscd);
                        }
                        else if (control.GetType().Equals(typeof(ctrlLORVAFENTraumaRecord)))
                        {
                            ctrlLORVAFENTraumaRecord CTR = (ctrlLORVAFENTraumaRecord)control;
                            LORVAFENTraumaSchemaRecordDataObject tsrd = (LORVAFENTraumaSchemaRecordDataObject)ContinuationBM.createResultItem("TMTDIC");
                            this.InterventionI.Results.Add(prepareControlForSave(tsrd, CTR));
                            tsrd.Status.SKScode = "TMTAB01";
                            this.TraumaSchemaRecordCollection.Add(tsrd);
                        }
                        else
                        {
                            log.Error("Control of type '" + control.GetType().ToString() + "' is not supported.");
                        }
                    }
                }
                this.ContinuationBM.Commit();
                // The list is cleared only after a successful Commit, so the next Save does not
                // store the same grids again.
                this.ctrl.NewControlsSinceLast.Clear();
                this.IsDirty = false;
                this.MenuItemSave.Enabled = false;
            }
            catch
            {
                if (this.ContinuationBM.InEditMode)
                    this.ContinuationBM.Cancel();
                throw;
            }
        }

        /// <summary>
        /// For the dentist role, approves ResultI for the logged user and commits. It then raises
        /// the approval-changed notification and disables Approve. ResultI must be set, which holds
        /// whenever the role checks elsewhere enabled Approve.
        /// </summary>
        private void MenuItemApprove_Click(object sender, EventArgs e)
        {
            // Wrapped in try-catch to ensure that we don't get into lock
            try
            {
                if (this.LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
                {
                    this.ContinuationBM.Edit();
                    this.ResultI.Status.Approve(this.LoggedUserProfile.UserId);
                }
                this.ContinuationBM.Commit();
                this.OnApproveSatusChanged(sender, e);
                this.MenuItemApprove.Enabled = false;
            }
            catch
            {
                if (this.ContinuationBM.InEditMode)
                    this.ContinuationBM.Cancel();
                throw;
            }
        }

        private void MenuItemClose_Click(object sender, EventArgs e)
        {
            if (QueryClose())
            {
                this.Close();
            }
        }

        /// <summary>
        /// Only the first change after a clean state does anything: it sets IsDirty, enables Save
        /// and re-evaluates Approve. Later changes return at once until a save, a load or a No
        /// answer clears IsDirty.
        /// </summary>
        private void guiWatcherLORVAFENTraumaSchema_ContentChanged(object sender, EventArgs e)
        {
            if (!this.IsDirty)
            {
                this.IsDirty = true;
                this.MenuItemSave.Enabled = true;
                this.CurrentResultItem = CurrentResultItem;
                if (this.ResultI != null)
                {
                    if (this.LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
                    {
                        this.MenuItemApprove.Enabled = !this.ResultI.Status.isApproved;
                    }
                    else
                    {
                        this.MenuItemApprove.Enabled = false;
                    }
                }
            }
        }

        /// <summary>
        /// Asks only when there are unsaved changes. Yes saves first, and an exception from saving
        /// propagates. No discards the changes by clearing IsDirty. Cancel keeps the screen open by
        /// returning false, and any other answer lets it close.
        /// </summary>
        public override bool QueryClose()
        {
            if (this.IsDirty)
            {
                DialogResult result = DisplayUserMessage(Resources.patientDataUIPqueryClose, MessageBoxButtons.YesNoCancel);
                switch (result)
                {
                    case DialogResult.Yes:
                        MenuItemSave_Click(this, null);
                        break;

                    case DialogResult.No:
                        this.IsDirty = false;
                        break;

                    case DialogResult.Cancel:
                        return false;
                }
            }
            return true;
        }

        /// <summary>
        /// Enables Save without setting IsDirty, so a save started from here stores the new grids
        /// but no new header item.
        /// </summary>
        private void ctrl_ControlChanged(object sender, EventArgs e)
        {
            this.MenuItemSave.Enabled = true;
            if (this.ResultI != null)
            {
                if (this.LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
                {
                    this.MenuItemApprove.Enabled = !this.ResultI.Status.isApproved;
                }
                else
                {
                    this.MenuItemApprove.Enabled = false;
                }
            }
            else
            {
                this.MenuItemApprove.Enabled = false;
            }
        }

        /// <summary>
        /// Copies the control grid into tscd. For each of the 33 columns 0..32, the column name
        /// gives the anatomy id, and each non-empty cell of rows 0..5 becomes one entry carrying
        /// its value, the id and the row's range code. Empty cells add nothing, so the lists hold
        /// only filled teeth. The grid must have at least 33 column names, and
        /// addTraumaControlSKSCodes runs once after the scan.
        /// </summary>
        private static LORVAFENTraumaSchemaControlDataObject prepareControlForSave(LORVAFENTraumaSchemaControlDataObject tscd, ctrlLORVAFENTraumaControl CTC)
        {
            // Scan the controls
            //  First row is toothstatus
            for (int c = 0; c <= 32; c++)
            {
                // anatomyId from columnname
                int anId = JournalHelper.CalcAnatomiIdFromToothName(CTC.Grid1.ColumnNames[c]);
                if (CellHasValue(CTC.Grid1, c, 0))
                    tscd.ToothStatus.Add(new LORVAFENTraumaGridCellInfo(CTC.Grid1.GetCell(c, 0).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIE001")));
                //  Second row is PercussionSensibility
                if (CellHasValue(CTC.Grid1, c, 1))
                    tscd.PercussionSensitivity.Add(new LORVAFENTraumaGridCellInfo(CTC.Grid1.GetCell(c, 1).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIE002")));
                //  Third row is AnchylosisTone
                if (CellHasValue(CTC.Grid1, c, 2))
                    tscd.AnchylosisTone.Add(new LORVAFENTraumaGridCellInfo(CTC.Grid1.GetCell(c, 2).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIE003")));
                //  Fourth row is Resolution
                if (CellHasValue(CTC.Grid1, c, 3))
                    tscd.Resolution.Add(new LORVAFENTraumaGridCellInfo(CTC.Grid1.GetCell(c, 3).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIE004")));
                //  Fifth row is Colour
                if (CellHasValue(CTC.Grid1, c, 4))
                    tscd.Colour.Add(new LORVAFENTraumaGridCellInfo(CTC.Grid1.GetCell(c, 4).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIE005")));
                //  Sixt row is Sensibility
                if (CellHasValue(CTC.Grid1, c, 5))
                    tscd.Sensibility.Add(new LORVAFENTraumaGridCellInfo(CTC.Grid1.GetCell(c, 5).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIE006")));
            }
            tscd.addTraumaControlSKSCodes();
            return tscd;
        }

        /// <summary>
        /// A cell counts as empty when its value is null or equal to the empty string.
        /// </summary>
        private static bool CellHasValue(Grid grid, int column, int row)
        {
            return (grid.GetCell(column, row).Value != null && grid.GetCell(column, row).Value != "");
        }

        /// <summary>
        /// Record version of the control overload: the same 33-column scan over 16 rows 0..15, each
        /// with its own range code, followed by addTraumaRecordSKSCodes. For example, a value only
        /// in column 5 of row 1 adds one Concussion entry for that column's tooth and leaves every
        /// other list untouched.
        /// </summary>
        private static LORVAFENTraumaSchemaRecordDataObject prepareControlForSave(LORVAFENTraumaSchemaRecordDataObject tsrd, ctrlLORVAFENTraumaRecord CTR)
        {
            // Scan the controls
            for (int c = 0; c <= 32; c++)
            {
                // anatomyId from columnname
                int anId = JournalHelper.CalcAnatomiIdFromToothName(CTR.Grid1.ColumnNames[c]);
                //  First row is Toothstatus
                if (CellHasValue(CTR.Grid1, c, 0))
                    tsrd.ToothStatus.Add(new LORVAFENTraumaGridCellInfo(CTR.Grid1.GetCell(c, 0).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIC001")));
                //  Second row is Concussion
                if (CellHasValue(CTR.Grid1, c, 1))
                    tsrd.Concussion.Add(new LORVAFENTraumaGridCellInfo(CTR.Grid1.GetCell(c, 1).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIC002")));
                //  Third row is Subluxation
                if (CellHasValue(CTR.Grid1, c, 2))
                    tsrd.Subluxation.Add(new LORVAFENTraumaGridCellInfo(CTR.Grid1.GetCell(c, 2).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIC003")));
                //  Fourth row is Extrusion
                if (CellHasValue(CTR.Grid1, c, 3))
                    tsrd.Extrusion.Add(new LORVAFENTraumaGridCellInfo(CTR.Grid1.GetCell(c, 3).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIC004")));
                //  Fifth row is LateralExtrusion
                if (CellHasValue(CTR.Grid1, c, 4))
                    tsrd.LateralExtrusion.Add(new LORVAFENTraumaGridCellInfo(CTR.Grid1.GetCell(c, 4).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIC005")));
                //  Sixth row is Intrusion
                if (CellHasValue(CTR.Grid1, c, 5))
                    tsrd.Intrusion.Add(new LORVAFENTraumaGridCellInfo(CTR.Grid1.GetCell(c, 5).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIC006")));
                //  Seventh row is Exarticulation
                if (CellHasValue(CTR.Grid1, c, 6))
                    tsrd.Exarticulation.Add(new LORVAFENTraumaGridCellInfo(CTR.Grid1.GetCell(c, 6).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIC007")));
                //  Eigth row is CrownFracture
                if (CellHasValue(CTR.Grid1, c, 7))
                    tsrd.CrownFracture.Add(new LORVAFENTraumaGridCellInfo(CTR.Grid1.GetCell(c, 7).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIC008")));
                //  Nineth row is CrownRootFracture
                if (CellHasValue(CTR.Grid1, c, 8))
                    tsrd.CrownRootFracture.Add(new LORVAFENTraumaGridCellInfo(CTR.Grid1.GetCell(c, 8).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIC009")));
                //  Tenth row is RootFracture
                if (CellHasValue(CTR.Grid1, c, 9))
                    tsrd.RootFracture.Add(new LORVAFENTraumaGridCellInfo(CTR.Grid1.GetCell(c, 9).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIC010")));
                //  Eleventh row is RootFormation
                if (CellHasValue(CTR.Grid1, c, 10))
                    tsrd.RootFormation.Add(new LORVAFENTraumaGridCellInfo(CTR.Grid1.GetCell(c, 10).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIC011")));
                //  Twelveth row is PercussionSensibility
                if (CellHasValue(CTR.Grid1, c, 11))
                    tsrd.PercussionSensibility.Add(new LORVAFENTraumaGridCellInfo(CTR.Grid1.GetCell(c, 11).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIC012")));
                //  Thirteenth row is AnchylosisTone
                if (CellHasValue(CTR.Grid1, c, 12))
                    tsrd.AnchylosisTone.Add(new LORVAFENTraumaGridCellInfo(CTR.Grid1.GetCell(c, 12).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIC013")));
                //  Fourteennth row is Resolution
                if (CellHasValue(CTR.Grid1, c, 13))
                    tsrd.Resolution.Add(new LORVAFENTraumaGridCellInfo(CTR.Grid1.GetCell(c, 13).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIC014")));
                //  Fifteenth row is Colour
                if (CellHasValue(CTR.Grid1, c, 14))
                    tsrd.Colour.Add(new LORVAFENTraumaGridCellInfo(CTR.Grid1.GetCell(c, 14).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIC015")));
                //  Sixteeenth row is Sensibility
                if (CellHasValue(CTR.Grid1, c, 15))
                    tsrd.Sensibility.Add(new LORVAFENTraumaGridCellInfo(CTR.Grid1.GetCell(c, 15).Value, anId, new LORVAFENTraumaGridRowRange("TMTDIC016")));

            }
            tsrd.addTraumaRecordSKSCodes();
            return tsrd;
        }

        /// <summary>
        /// Shows one saved control result as a locked grid. ControlChanged is detached while the
        /// grid is built and filled, so loading does not enable Save; the -= with a new delegate
        /// works because delegates to the same method and target compare equal. setFromResult runs
        /// before the lists are read, so they reflect the stored result.
        /// </summary>
        private void populateControl(LORVAFENTraumaSchemaControlDataObject tscd)
        {
            this.ctrl.ControlChanged -= new EventHandler(ctrl_ControlChanged);
            tscd.setFromResult();
            ctrlLORVAFENTraumaControl CTC = this.ctrl.addControl(tscd);

            LockGrid(CTC.Grid1);

            foreach (LORVAFENTraumaGridCellInfo gci in tscd.ToothStatus)
                UpdateGridValue(CTC.Grid1, 0, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tscd.PercussionSensitivity)
                UpdateGridValue(CTC.Grid1, 1, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tscd.AnchylosisTone)
                UpdateGridValue(CTC.Grid1, 2, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tscd.Resolution)
                UpdateGridValue(CTC.Grid1, 3, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tscd.Colour)
                UpdateGridValue(CTC.Grid1, 4, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tscd.Sensibility)
                UpdateGridValue(CTC.Grid1, 5, gci.AnatomyId, gci.CellValue);
            this.ctrl.ControlChanged += new EventHandler(ctrl_ControlChanged);
        }

        /// <summary>
        /// Locks every row from 0 to RowCount-1, so loaded history cannot be edited in place.
        /// </summary>
        private static void LockGrid(Grid grid)
        {
            for (int i = 0; i <= (grid.RowCount - 1); i++)
            {
                grid.LockRow(i);
            }
        }

        /// <summary>
        /// Same as the control overload, with the record's 16 lists written to rows 0..15 in the
        /// order prepareControlForSave reads them, so a save-and-reload round trip puts each value
        /// back in its own row.
        /// </summary>
        private void populateControl(LORVAFENTraumaSchemaRecordDataObject tsrd)
        {
            this.ctrl.ControlChanged -= new EventHandler(ctrl_ControlChanged);
            tsrd.setFromResult();
            ctrlLORVAFENTraumaRecord CTR = this.ctrl.addRecord(tsrd);

            LockGrid(CTR.Grid1);

            foreach (LORVAFENTraumaGridCellInfo gci in tsrd.ToothStatus)
                UpdateGridValue(CTR.Grid1, 0, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tsrd.Concussion)
                UpdateGridValue(CTR.Grid1, 1, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tsrd.Subluxation)
                UpdateGridValue(CTR.Grid1, 2, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tsrd.Extrusion)
                UpdateGridValue(CTR.Grid1, 3, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tsrd.LateralExtrusion)
                UpdateGridValue(CTR.Grid1, 4, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tsrd.Intrusion)
                UpdateGridValue(CTR.Grid1, 5, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tsrd.Exarticulation)
                UpdateGridValue(CTR.Grid1, 6, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tsrd.CrownFracture)
                UpdateGridValue(CTR.Grid1, 7, gci.AnatomyId, gci.CellValue);


            foreach (LORVAFENTraumaGridCellInfo gci in tsrd.CrownRootFracture)
                UpdateGridValue(CTR.Grid1, 8, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tsrd.RootFracture)
                UpdateGridValue(CTR.Grid1, 9, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tsrd.RootFormation)
                UpdateGridValue(CTR.Grid1, 10, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tsrd.PercussionSensibility)
                UpdateGridValue(CTR.Grid1, 11, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tsrd.AnchylosisTone)
                UpdateGridValue(CTR.Grid1, 12, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tsrd.Resolution)
                UpdateGridValue(CTR.Grid1, 13, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tsrd.Colour)
                UpdateGridValue(CTR.Grid1, 14, gci.AnatomyId, gci.CellValue);

            foreach (LORVAFENTraumaGridCellInfo gci in tsrd.Sensibility)
                UpdateGridValue(CTR.Grid1, 15, gci.AnatomyId, gci.CellValue);
            this.ctrl.ControlChanged += new EventHandler(ctrl_ControlChanged);
        }

        /// <summary>
        /// Finds the column whose name is the tooth name for anatomyId; an id of -1 goes to the
        /// last column instead. If the row or the column is -1, a warning is logged and nothing is
        /// written. For example, anatomyId -1 on a 34-column grid writes to column 33.
        /// </summary>
        private static void UpdateGridValue(Grid grid, int row, int anatomyId, string newValue)
        {
            var columns = new List<string>(grid.ColumnNames);
            int col;
            if (anatomyId == -1)
                col = grid.ColumnCount - 1;
            else
                col = columns.IndexOf(JournalHelper.CalcToothNameFromAnatomiId(anatomyId));
            if (row != -1 && col != -1)
                grid.GetCell(col, row).Value = newValue;
            else
                log.Warn("Grid '" + grid.Name + "' could not set value '" + newValue + "' at (row, col): ('" + row + "', '" + col + "').");
        }

        /// <summary>
        /// Copies the date picker and the three text boxes into the new header item, then lets that
        /// item add its SKS codes, and returns the same object.
        /// </summary>
        private LORVAFENTraumaSchemaDataObject prepareForSave(LORVAFENTraumaSchemaDataObject tsd)
        {
            tsd.TraumaDate = this.ctrl.DateTimePickerTraumaDate.Value;
            tsd.TraumaAnamnesis = this.ctrl.textBoxTraumaAnamnesis.Text;
            tsd.TraumaTreatmentPlan = this.ctrl.TextBoxTreatmentPlan.Text;
            tsd.TraumaCorrespondanceNotes = this.ctrl.textBoxCorrespondanceNotes.Text;
            tsd.addTraumaSKSCodes();
            return tsd;
        }

        // The setting has to be removed before the data is populated to prevent the event
        // ContentChange from firing.
        // If it does, then the gui will show unsaved changes right after reading the data.
        private void populate(LORVAFENTraumaSchemaDataObject tsd)
        {
            this.ctrl.guiWatcherLORVAFENTraumaSchema.ContentChanged -= new EventHandler(this.guiWatcherLORVAFENTraumaSchema_ContentChanged);
            tsd.setFromResult();
            this.ctrl.DateTimePickerTraumaDate.Value = tsd.TraumaDate;
            this.ctrl.textBoxTraumaAnamnesis.Text = tsd.TraumaAnamnesis;
            this.ctrl.textBoxTraumaAnamnesis.Enabled = false;
            this.ctrl.TextBoxTreatmentPlan.Text = tsd.TraumaTreatmentPlan;
            this.ctrl.TextBoxTreatmentPlan.Enabled = false;
            this.ctrl.textBoxCorrespondanceNotes.Text = tsd.TraumaCorrespondanceNotes;
            this.ctrl.textBoxCorrespondanceNotes.Enabled = false;
            this.ctrl.guiWatcherLORVAFENTraumaSchema.ContentChanged += new EventHandler(this.guiWatcherLORVAFENTraumaSchema_ContentChanged);
        }

        /// <summary>
        /// Keeps only journal items whose exact type is DiagnoseItem and whose SKS code begins with
        /// "DT148"; the exact type test excludes any subclass of DiagnoseItem.
        /// </summary>
        private class TraumaDiagnoseFilter : BaseJournalItemFilter
        {
            public override bool IsIncluded(JournalBaseItem jbm)
            {
                if (jbm.GetType().Equals(typeof(DiagnoseItem)) &&
                   ((DiagnoseItem)jbm).SKSCode.StartsWith("DT148"))
                    return true;
                return false;
            }
        }
    }
}
