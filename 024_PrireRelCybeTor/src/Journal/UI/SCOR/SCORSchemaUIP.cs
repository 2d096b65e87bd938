/*
 * Drives a patient-journal form for SCOR tooth observations. startFunction takes the patient, the
 * intervention and an optional saved result from its arguments, builds a SCORSchemaControl and
 * wires menu items and control events to the methods below. A stored result is unpacked into the
 * grids by PopulateObjectFromDatabase and FillGui, and edits raise SCORSchemaChanged, which marks
 * the form dirty and switches which buttons are enabled. Saving goes through Collect, which turns
 * the upper and lower grids, gingival grid, check boxes and optional boxes into a new result item;
 * that item is committed through the continuation business manager and then either transferred to
 * the continuation or used to update tooth status there. Registration builds one segment text from
 * header, TAF, TOB, POB and QTY parts and hands it to the journal entry data manager. IsDirty,
 * _scorData and CurrentResultItem are the state that the save, reload and registration paths read
 * and reset.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using log4net;
using PrireRel.Controls;
using PrireRel.Framework;
using PrireRel.Interfaces;
using PrireRel.Journal;
using PrireRel.CybeTor.NemSMS.BM;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.BM.SCOR;
using PrireRel.CybeTor.Printing;

namespace PrireRel.CybeTor.Journal.UI.SCOR
{

    /// <summary>
    /// UIP that implements the SCOR schema for documenting Sundhedsstyrelsens SCORS observations.
    /// </summary>
    /// <seealso cref="PrireRel.CybeTor.Framework.PatientJournalContextUIPBase" />
    public class SCORSchemaUIP : PatientJournalContextUIPBase
    {

        /// <summary>
        /// Logger shared by the static and instance methods; the grid parser writes a debug line
        /// for every one of the 96 cells in each grid, so debug output here is large.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        internal const string MSG_QUERYCLOSEOPENDIAGNOSES = "ScorSchemaUIP.QueryCloseOpenDiagnoses";
        /// <summary>
        /// Face codes read by CreateTobRegistration: index 0 serves both a whole-tooth id and the
        /// first face offset, and indexes 1 to 4 serve face offsets 2 to 5, so face offset n maps
        /// to entry n-1.
        /// </summary>
        public static string[] ToothSideId = new string[] { "OKK", "MES", "FAC", "DIS", "ORA" };
        /// <summary>
        /// FDI tooth numbers, twelve entries, for which CreateParodontalObsString writes the X
        /// markers taken from codes 6 and 7; other teeth carrying those codes get no POB entry.
        /// </summary>
        public static int[] ParodontalToothId = new int[] { 16, 12, 11, 21, 22, 26, 46, 42, 41, 31, 32, 36 };


        /// <summary>
        /// Keyword and item read in CreateRegHeader to get the municipality code that is compared
        /// with the first three digits of the patient's school code.
        /// </summary>
        private const string CONST_GLOBAL_SETTINGS_KEYWORD = "GlobalSettings";
        private const string CONST_GLOBAL_SETTINGS_TEXT_MUNICIPALITY = "Kommunekode";

        /// <summary>
        /// Keyword that holds the four SCOR mapping switches below; each switch is read through
        /// MappingValueForKeyword.
        /// </summary>
        private const string CONST_SCOR_CONFIG_KEYWORD = "systemConfig";
        public const string CONST_SCOR_CONFIG_TEXT_USE_CLINIC = "useClinicIdForSCOR";

        public const string CONST_SCOR_CONFIG_TEXT_USE_SCHOOL_DISTRICT = "useSchoolDistrictForSCOR";

        public const string CONST_SCOR_CONFIG_TEXT_USE_SCHOOL_CODE = "useSchoolCodeForSCOR";
        public const string CONST_SCOR_CONFIG_TEXT_USE_SCHOOL_CODE_IF_MUNICIPALITY_MATCH = "useSchoolCodeIfMunicipalityMatchForSCOR";

        /// <summary>
        /// Chooses which patient number supplies the NAD+SKO value in CreateRegHeader; the value is
        /// picked by ResolveScorSchoolCodeMapping.
        /// </summary>
        private enum EScorSchoolCodeMapping : int
        {
            SchoolCode = 0,
            SchoolDistrict = 1,
            ClinicId = 2,
            SchoolDistrictOrSchoolCodeDependingOnMunicipal = 3
        }

        #region Constants
        /// <summary>
        /// SKS code that marks a result item as a SCOR schema; used both when a new result is
        /// created in SaveSCORSchema and when ResolveLastSCORSchema searches the intervention's
        /// results.
        /// </summary>
        private const string RESULT_TYPE = "TMTDE";
        #endregion

        #region Fields
        /// <summary>
        /// Created in startFunction; almost every method dereferences it, so they assume
        /// startFunction has run (UNITTEST_ctrl creates one otherwise).
        /// </summary>
        private SCORSchemaControl _ctrl;
        private IPatient _iPatient;
        private InterventionItem _intervention;
        /// <summary>
        /// Result passed in at start or set by NotifyEnvironmentChange; null means the form shows a
        /// new schema that has never been saved.
        /// </summary>
        private ResultItem _resultItem;
        /// <summary>
        /// Continuation business manager for the patient; Edit, Commit and Cancel on it bracket the
        /// saves and approvals in this class.
        /// </summary>
        private ContinuationBusinessManager _cbm;
        /// <summary>
        /// Schema that was last loaded or saved; registration and approval act on this object, not
        /// on unsaved grid contents.
        /// </summary>
        private SCORSchemaDataObject _scorData;

        #endregion

        #region Constructors
        /// <summary>
        /// Initializes a new instance of the <see cref="SCORSchemaUIP"/> class.
        /// </summary>
        public SCORSchemaUIP()
        {
            FunctionID = "M4009";
            FunctionName = "SCOR Skema";

            setWrappingContext(enumUIPContext.PatientJournal);

            // These fields stay null until startFunction(FunctionArguments) fills them.
            _ctrl = null;
            _iPatient = null;
            _intervention = null;
            _resultItem = null;
        }

        #endregion Constructors

        public override Size MinimumSize
        {
            get { return PrireRel.CybeTor.Framework.Statics.DefaultMinimumSize; }
        }

        public override void startFunction()
        {
            // The form cannot work without a patient and an intervention, so the parameterless
            // start always throws.
            throw new UnableToStartUIPException("M4009 requires arguments");
        }

        /// <summary>
        /// Expected arguments: "patientObject" and the intervention key are required, the result
        /// item key is optional (absent means a new schema), and "print" and "viewOnly" are
        /// optional switches. Handler wiring, population and the final resets must stay in this
        /// order.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            // The base call runs before the checks below; PatientObject is tested only after it.
            base.startFunction(args);

            if (PatientObject == null)
            {
                throw new UnableToStartUIPException("M4009 requires a patientObject");
            }

            // A hard cast: a value of another type throws InvalidCastException instead of reaching
            // the null check.
            var tmpPatient = (IPatient)args["patientObject"];
            if (tmpPatient == null)
            {
                throw new NotSupportedException("SCOR skema kan ikke kaldes uden et 'PatientObject'");
            }

            _iPatient = tmpPatient;

            // The as-cast turns a missing or mistyped intervention into null, which is then
            // rejected.
            _intervention = args[CONST_INTERVENTION_OBJECT_KEY] as InterventionItem;
            if (_intervention == null)
            {
                throw new NotSupportedException("SCOR skema kan ikke kaldes uden et 'InterventionObject'");
            }

            // No result item means a new schema; approval, transfer and the create-entry button
            // are then disabled further down.
            _resultItem = args[CONST_RESULT_ITEM_KEY] as ResultItem;

            _cbm = BusinessManagers.continuationBusinessManager(_iPatient);
            _ctrl = new SCORSchemaControl();

            MainControl = _ctrl;

            _ctrl.KeyDown += _ctrl_KeyDown;
            _ctrl.PreviewKeyDown += _ctrl_PreviewKeyDown;
            _ctrl.KeyUp += _ctrl_KeyUp;
            _ctrl.GotFocus += _ctrl_GotFocus;

            _ctrl.Patient = _iPatient;

            MenuItemSave.Click += MenuItemSave_Click;
            MenuItemApprove.Click += ApproveSCORSchema;
            MenuItemClose.Click += CloseSCORSchema;

            // The continuation button is shown and its event wired only when this keyword setting
            // is on; with it off the retrieve handler is never attached.
            if (DataManagerFactory.KeywordDataManager.EnableSCORContinuationSynchronization)
            {
                _ctrl.ButtonSCORFromContinuation.Visible = true;
                _ctrl.RetrieveSCORFromContinuation += RetrieveSCORSchemaFromContinuation;
            }
            else
            {
                _ctrl.ButtonSCORFromContinuation.Visible = false;
            }

            // Both the control's own change event and the watcher's ContentChanged lead to
            // SCORSchemaChanged, which acts only on the first change after a save or load.
            _ctrl.CreateSCOREntry += CreateSCORSchema;

            _ctrl.ControlChanged += SCORSchemaChanged;

            _ctrl.guiWatcher1.ContentChanged += SCORSchemaChanged;

            // Population runs after the change handlers are attached, so filling the grids may
            // raise them; the IsDirty reset and DisableSave below undo any state that filling
            // caused.
            if (_resultItem != null)
            {
                PopulateObjectFromDatabase(_resultItem as SCORSchemaDataObject);

                // Approval is offered only to dentists and only for a result whose status is not
                // yet approved.
                if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
                {
                    MenuItemApprove.Enabled = !_resultItem.Status.isApproved;
                }
                else
                {
                    MenuItemApprove.Enabled = false;
                }
            }
            else
            {
                MenuItemApprove.Enabled = false;
            }

            IsDirty = false;

            // DisableSave also turns the transfer button on, which is why the block below turns it
            // off again when there is no saved result to transfer.
            DisableSave();

            if (_resultItem == null)
            {
                _ctrl.buttonTransfer.Enabled = false;
                _ctrl.ButtonCreateSCOREntry.Enabled = false;
            }

            // With a "print" argument the form prints straight away, before the print menu item is
            // wired.
            if (args.Contains("print"))
            {
                Print(false);
            }

            MenuItemPrint.Click += MenuItemPrint_Click;
            _ctrl.buttonRegister.Click += buttonRegister_Click;
            _ctrl.buttonTransfer.Click += buttonTransfer_Click;

            // The collate checkbox starts from the user's configuration; its value is read each
            // time Transfer runs.
            _ctrl.checkBoxJournalCollateScorRegistrations.Checked = LoggedUserProfile.UserConfig.JournalCollateScorRegistrations;

            // The pattern match needs the value to be a boolean true; a missing key, another type
            // or false leaves the form editable.
            if (args.Contains("viewOnly") && args["viewOnly"] is bool viewOnly && viewOnly)
            {
                _ctrl.SetAsViewOnly();
            }
        }

        /// <summary>
        /// Runs on each focus and re-enables the continuation button whether or not that button is
        /// visible.
        /// </summary>
        private void _ctrl_GotFocus(object sender, EventArgs e)
        {
            bool focus = _ctrl.Focused;

            _ctrl.ButtonSCORFromContinuation.Enabled = true;
        }
        private void _ctrl_KeyUp(object sender, KeyEventArgs e)
        {
            // It can happen that focus is outside the schema control, and this would cause the shortcut to be inactive
            // Focus the control so the shortcut will work.
            if (e.Control && e.Shift && e.KeyCode == Keys.W)
            {
                _ctrl.Focus();
            }
        }

        private void _ctrl_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
        {
            // It can happen that focus is outside the schema control, and this would cause the shortcut to be inactive
            // Focus the control so the shortcut will work.
            if (e.Control && e.Shift && e.KeyCode == Keys.W)
            {
                _ctrl.Focus();
            }
        }

        private void _ctrl_KeyDown(object sender, KeyEventArgs e)
        {
            // It can happen that focus is outside the schema control, and this would cause the shortcut to be inactive
            // Focus the control so the shortcut will work.
            if (e.Control && e.Shift && e.KeyCode == Keys.W)
            {
                _ctrl.Focus();
            }
        }

        private void MenuItemSave_Click(object sender, EventArgs e)
        {
            SaveChanges();
        }

        private void buttonTransfer_Click(object sender, EventArgs e)
        {
            Transfer();
        }

        /// <summary>
        /// Sends the latest saved schema of this intervention, or the empty placeholder from
        /// ResolveobjSCORPrevious when none exists, together with the collate checkbox and the
        /// parent of the intervention's first diagnosis; the intervention must have at least one
        /// diagnosis. EnableSave turns the transfer button off while edits are pending, so the
        /// button only sends stored data.
        /// </summary>
        private void Transfer()
        {
            SCORLogic.TransferSCORSchemaToContinuation(ResolveobjSCORPrevious(), _cbm, this._ctrl.checkBoxJournalCollateScorRegistrations.Checked, _intervention.Diagnoses[0].ParentDiagnose);
        }

        private void buttonRegister_Click(object sender, EventArgs e)
        {
            Register();
        }

        private void MenuItemPrint_Click(object sender, EventArgs e)
        {
            Print(false);
        }

        /// <summary>
        /// Does nothing without a current result. It first pushes the current result through
        /// NotifyEnvironmentChange, which clears and refills the grids from the stored item and
        /// resets IsDirty, so the printout shows the saved schema and unsaved grid edits are
        /// replaced. The five group boxes are added in this order; preview opens a preview instead
        /// of printing.
        /// </summary>
        private void Print(bool preview)
        {
            if (CurrentResultItem == null) { return; }

            var selectResult = new FunctionArguments();
            selectResult["newResultItem"] = CurrentResultItem;
            NotifyEnvironmentChange(selectResult);

            var printer = PrintHelper.GetControlPrinterForNonDynamicSchema(FunctionName, this, CurrentResultItem, PatientObject);

            printer.AddControl(_ctrl.GroupBoxSchemaUpper);
            printer.AddControl(_ctrl.GroupBoxSchemaLower);
            printer.AddControl(_ctrl.GroupBoxGingiv);
            printer.AddControl(_ctrl.GroupBoxToothPlaceErrors);
            printer.AddControl(_ctrl.GroupBoxStat);

            if (preview)
            {
                printer.PrintPreview();
            }
            else
            {
                printer.Print();
            }
        }

        /// <summary>
        /// Parses one 16-by-6 grid into dataObj. Column c maps to tooth index toothIdxOffset minus
        /// c, so the upper grid (offset 31) covers indexes 31 down to 16 and the lower grid (offset
        /// 15) covers 15 down to 0. Row 0 holds tooth status and rows 1 to 5 hold face codes. It
        /// returns false at the first invalid cell and leaves dataObj partly filled; SaveSCORSchema
        /// then cancels the edit. It only appends, so both grids can feed the same object.
        /// </summary>
        private static bool GenerateLinesFromGrid(Grid g, int toothIdxOffset, SCORSchemaDataObject dataObj)
        {
            int toothIdx;
            int anatomyId;

            log.Debug("############ PARSING LINES BEGIN ##################");

            // Columns are walked outer and rows inner, so row 0 of a column is always validated
            // before that column's face rows are read.
            for (int colGrid = 0; colGrid <= 15; colGrid++)
            {
                for (int rowGrid = 0; rowGrid <= 5; rowGrid++)
                {

                    log.Debug("A cell had changes!");

                    toothIdx = toothIdxOffset - colGrid;

                    log.Debug("toothIdx = " + toothIdx);

                    // Row 0 accepts only "0", "1" or empty; the value picks which anatomy id
                    // variant the tooth and its faces use (second argument true for "1"). Empty
                    // means the tooth is not recorded, and any other value aborts the parse.
                    if (rowGrid == 0)
                    {
                        string sCode = Convert.ToString(g.GetCell(colGrid, rowGrid).Value) ?? "";

                        // hardfix that clarifies what is allowed wrt milk teeth
                        if (sCode == "0" & JournalHelper.CalcAnatomiIdFromIndex(toothIdx, false) == -1)
                        {
                            log.Debug("GenerateLinesFromGrid:Invalid milk tooth caught in row0 parser");
                            return false;
                        }

                        // A valid status adds the tooth's anatomy id to ToothPresent, which later
                        // becomes the TAF segment.
                        if (sCode == "1" || sCode == "0")
                        {
                            anatomyId = JournalHelper.CalcAnatomiIdFromIndex(toothIdx, sCode == "1");
                            dataObj.ToothPresent.Add(anatomyId);

                        }
                        else if (!string.IsNullOrEmpty(sCode))
                        {
                            log.Error("Invalid toothstatus value of '" + sCode + "' was found - aborting SCOR save.");
                            return false;
                        }
                        // Row 0 never carries a face code, so the loop moves on to row 1.
                        continue;          // continue with next row
                    }
                    else
                    {
                        string sCode = Convert.ToString(g.GetCell(colGrid, rowGrid).Value) ?? "";

                        // Only this emptiness test trims; the comparisons below use the raw text,
                        // so a padded value such as " 1" matches no code and fails the parse.
                        if (sCode.Trim() != "")
                        {

                            // A face code in a column whose row 0 is empty fails the whole parse.
                            if (string.IsNullOrEmpty(g.GetCell(colGrid, 0).Value))
                            {
                                log.Debug("GenerateLinesFromGrid:Cant add something on a tooth not visible");
                                return false;
                            }
                            // hardfix that clarifies what is allowed wrt milk teeth
                            if (g.GetCell(colGrid, 0).Value == "0" && JournalHelper.CalcAnatomiIdFromIndex(toothIdx, false) == -1)
                            {
                                log.Debug("GenerateLinesFromGrid:Invalid milk tooth caught in face parser (rows below 0)");
                                return false;
                            }

                            // Row 0 has already passed validation for this column, so the else
                            // branch covers "0". The face id is the tooth's base id B plus the
                            // row, e.g. row 3 gives B+3.
                            if (g.GetCell(colGrid, 0).Value == "1") // tooth was set visible
                            {
                                anatomyId = JournalHelper.CalcAnatomiIdFromIndex(toothIdx, true) + rowGrid; // rowGrid = tooth face
                            }
                            else
                            {
                                anatomyId = JournalHelper.CalcAnatomiIdFromIndex(toothIdx, false) + rowGrid; // rowGrid = tooth face
                            }

                            // Each code value has its own list; "D" is accepted in either case and
                            // anything else returns false.
                            if (sCode == "0")
                            {
                                dataObj.ScorCode0.Add(anatomyId);
                            }
                            else if (sCode == "1")
                            {
                                dataObj.ScorCode1.Add(anatomyId);
                            }
                            else if (sCode == "2")
                            {
                                dataObj.ScorCode2.Add(anatomyId);
                            }
                            else if (sCode == "3")
                            {
                                dataObj.ScorCode3.Add(anatomyId);
                            }
                            else if (sCode == "4")
                            {
                                dataObj.ScorCode4.Add(anatomyId);
                            }
                            else if (sCode == "5")
                            {
                                dataObj.ScorCode5.Add(anatomyId);
                            }
                            else if (sCode == "6")
                            {
                                // Codes 6 and 7 are stored on the base id B with the face row
                                // removed, which the reset loop after the grid walk relies on.
                                dataObj.ScorCode6.Add(anatomyId - rowGrid); // rowGrid = tooth face. Since its optional this code did not transfer before v3.11.18 of the schema 
                            }
                            else if (sCode == "7")
                            {
                                dataObj.ScorCode7.Add(anatomyId - rowGrid); // rowGrid = tooth face. Since its optional this code did not transfer before v3.11.18 of the schema 
                            }
                            else if (sCode == "8")
                            {
                                dataObj.ScorCode8.Add(anatomyId);
                            }
                            else if (sCode == "9")
                            {
                                dataObj.ScorCode9.Add(anatomyId);
                            }
                            else if (sCode.ToUpper() == "D")
                            {
                                dataObj.ScorCodeD.Add(anatomyId);
                            }
                            else
                            {
                                return false; // not valid code - unable to convert to int
                            }
                        }
                    }
                }

            }

            // Intervent face values of codes 6 & 7.

            ArrayList codes = new ArrayList();
            // Each base id carrying code 6 or 7 removes the face ids B+1 to B+5 of that tooth from
            // every other code list, so such a tooth is registered without its face codes. The
            // code 6 and code 7 lists are not reset against each other.
            codes.AddRange(dataObj.ScorCode6);
            codes.AddRange(dataObj.ScorCode7);

            foreach (int codeAnatomyId in codes)
            {
                dataObj.ScorCode0 = ResetInsignificantCodes(dataObj.ScorCode0, codeAnatomyId);

                dataObj.ScorCode1 = ResetInsignificantCodes(dataObj.ScorCode1, codeAnatomyId);

                dataObj.ScorCode2 = ResetInsignificantCodes(dataObj.ScorCode2, codeAnatomyId);

                dataObj.ScorCode3 = ResetInsignificantCodes(dataObj.ScorCode3, codeAnatomyId);

                dataObj.ScorCode4 = ResetInsignificantCodes(dataObj.ScorCode4, codeAnatomyId);

                dataObj.ScorCode5 = ResetInsignificantCodes(dataObj.ScorCode5, codeAnatomyId);

                dataObj.ScorCode8 = ResetInsignificantCodes(dataObj.ScorCode8, codeAnatomyId);

                dataObj.ScorCode9 = ResetInsignificantCodes(dataObj.ScorCode9, codeAnatomyId);

                dataObj.ScorCodeD = ResetInsignificantCodes(dataObj.ScorCodeD, codeAnatomyId);
            }

            return true;

        }

        /// <summary>
        /// Removes the five face ids that follow anatomyId in place and returns the same list; ids
        /// that are absent are ignored. Example: anatomyId 200 removes 201 to 205 and keeps 200 and
        /// 206.
        /// </summary>
        private static ArrayList ResetInsignificantCodes(ArrayList scorCodes, int anatomyId)
        {
            scorCodes.Remove(anatomyId + 1);

            scorCodes.Remove(anatomyId + 2);

            scorCodes.Remove(anatomyId + 3);

            scorCodes.Remove(anatomyId + 4);

            scorCodes.Remove(anatomyId + 5);

            return scorCodes;
        }

        /// <summary>
        /// Returns the schema last loaded or saved, not the current grid contents; null before any
        /// load or save.
        /// </summary>
        public SCORSchemaDataObject GetData()
        {
            return _scorData;
        }

        /// <summary>
        /// Reloads the form for the item in args["newResultItem"] and drops unsaved grid edits:
        /// grids are cleared and refilled, save is disabled and IsDirty reset.
        /// </summary>
        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            base.NotifyEnvironmentChange(args);

            _resultItem = args["newResultItem"] as ResultItem;
            _ctrl.ClearGrids();

            PopulateObjectFromDatabase(_resultItem as SCORSchemaDataObject);

            CurrentResultItem = _resultItem;

            DisableSave();

            SCORSchemaDataObject lastSchema = ResolveLastSCORSchema();
            // DisableSave has just turned transfer on; it is turned off again when the
            // intervention has no SCOR result or the shown item is not the very object found as
            // the latest one.
            if (lastSchema == null || !ReferenceEquals(lastSchema, CurrentResultItem))
            {
                _ctrl.buttonTransfer.Enabled = false;
            }

            IsDirty = false;

            // For a dentist with no result item the approve menu item keeps its previous state;
            // for other users it is always disabled.
            if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
            {
                if (_resultItem != null)
                {
                    MenuItemApprove.Enabled = !_resultItem.Status.isApproved;
                    return;
                }
            }
            else
            {
                MenuItemApprove.Enabled = false;
            }
        }

        /// <summary>
        /// Makes dataObj the current schema, lets it rebuild its lists from the stored result
        /// through setFromResult and then paints it into the control. Called at start when a result
        /// was passed and on every environment change.
        /// </summary>
        public void PopulateObjectFromDatabase(SCORSchemaDataObject dataObj)
        {
            _scorData = dataObj;

            _ctrl.checkLastReg();

            _scorData.setFromResult();

            FillGui(_scorData);
        }

        /// <summary>
        /// Returns whether the form may close. Without pending edits it closes at once. Yes saves
        /// and keeps the form open if the save left it dirty, for example when Collect rejected the
        /// input; No drops the edits; Cancel keeps the form open.
        /// </summary>
        public override bool QueryClose()
        {
            if (IsDirty)
            {
                switch (DisplayUserMessage(Properties.Resources.patientDataUIPqueryClose, MessageBoxButtons.YesNoCancel))
                {
                    case DialogResult.Yes: // Save the changes, then close
                        SaveChanges();
                        if (IsDirty) { return false; }
                        break;
                    case DialogResult.No:
                        IsDirty = false;
                        break;
                    case DialogResult.Cancel:
                        return false;
                }
            }

            return true;
        }

        /// <summary>
        /// Paints grids, check marks and optional boxes; the dirty flag is reset afterwards so
        /// loaded data does not count as an edit.
        /// </summary>
        private void FillGui(SCORSchemaDataObject objSSDO)
        {
            _ctrl.FillGrid(objSSDO);

            _ctrl.SetCheckMarks(objSSDO);

            _ctrl.setOptionalBoxes(objSSDO);

            IsDirty = false;
        }

        /// <summary>
        /// Fills the grids from continuation values, with the last saved schema passed alongside;
        /// the caller sets the dirty state afterwards.
        /// </summary>
        private void FillGuiFromKontinuation(SCORSchemaDataObject scorValuesFromContinuation, SCORSchemaDataObject lastScorSchema)
        {
            _ctrl.FillGridFromKontinuation(scorValuesFromContinuation, lastScorSchema);

            IsDirty = false;
        }

        /// <summary>
        /// Saves only when edits are pending; afterwards tooth status is updated in the
        /// continuation instead of transferring the whole schema.
        /// </summary>
        public override void SaveChanges()
        {
            if (IsDirty)
            {
                base.SaveChanges();
                SaveSCORSchema(false);
            }
        }

        /// <summary>
        /// Same as SaveChanges but transfers the saved schema to the continuation; Register uses
        /// it.
        /// </summary>
        public void SaveChangesForceTransfer()
        {
            if (IsDirty)
            {
                base.SaveChanges();
                SaveSCORSchema(true);
            }
        }

        /// <summary>
        /// Among the intervention's results carrying the SCOR SKS code, picks the one whose last
        /// status-history entry has the latest Documented date. Only the date part counts and the
        /// test is strictly greater, so of two schemas documented on the same day the one earlier
        /// in Results is kept. Returns null when none exists; each match is cast to
        /// SCORSchemaDataObject and must have at least one status entry.
        /// </summary>
        private SCORSchemaDataObject ResolveLastSCORSchema()
        {
            SCORSchemaDataObject retObj = null;

            foreach (ResultItem res in _intervention.Results)
            {
                if (res.SKSCode == RESULT_TYPE)
                {
                    if (retObj == null || (res.statusHistory[res.statusHistory.Count - 1].Documented.Date > retObj.statusHistory[retObj.statusHistory.Count - 1].Documented.Date))
                    {
                        retObj = (SCORSchemaDataObject)res;
                    }
                }
            }

            return retObj;
        }

        /// <summary>
        /// Returns the latest saved schema or, when there is none, a new object whose ToothPresent
        /// and ScorCode0 to ScorCode2 are empty lists; Transfer and the continuation retrieval use
        /// it as the previous state.
        /// </summary>
        private SCORSchemaDataObject ResolveobjSCORPrevious()
        {
            SCORSchemaDataObject objSCORPrevious = ResolveLastSCORSchema();

            if (objSCORPrevious == null)
            {
                objSCORPrevious = new SCORSchemaDataObject();

                objSCORPrevious.ToothPresent = new ArrayList();
                objSCORPrevious.ScorCode0 = new ArrayList();
                objSCORPrevious.ScorCode1 = new ArrayList();
                objSCORPrevious.ScorCode2 = new ArrayList();
            }

            return objSCORPrevious;
        }

        /// <summary>
        /// Saves without transfer; CreateSCORSchema uses it and checks IsDirty afterwards to see
        /// whether the save worked.
        /// </summary>
        private void SaveSCORSchema()
        {
            SaveSCORSchema(false);
        }
        /// <summary>
        /// Each save creates a new result item instead of changing the loaded one. On success it is
        /// appended to the intervention, given status code TMTAB01, committed, and becomes both
        /// CurrentResultItem and _scorData. If Collect fails the edit is cancelled and IsDirty
        /// stays true, which callers use to detect failure. Any exception cancels an open edit and
        /// is rethrown wrapped in ApplicationException; the cursor is reset in finally.
        /// </summary>
        private void SaveSCORSchema(bool transfer)
        {
            log.DebugFormat("Save function begin. Transfer option : {0}", transfer);

            // Edit is called before the try, so an exception thrown by Edit itself is neither
            // cancelled nor wrapped.
            _cbm.Edit();

            try
            {
                Cursor.Current = Cursors.WaitCursor;

                var scorSchemaDataObject = (SCORSchemaDataObject)CBM.createResultItem(RESULT_TYPE);

                if (Collect(scorSchemaDataObject))
                {
                    _intervention.Results.Add(scorSchemaDataObject);
                    scorSchemaDataObject.Status.SKScode = "TMTAB01";
                    _cbm.Commit();

                    IsDirty = false;

                    CurrentResultItem = scorSchemaDataObject;
                    _scorData = scorSchemaDataObject;

                    // Transfer runs after the commit, so the new item is already among the
                    // intervention's results when the latest schema is looked up; transfer and
                    // tooth-status update never both run.
                    if (transfer)
                    {
                        Transfer();
                    }
                    else
                    {
                        UpdateToothStatus(scorSchemaDataObject);
                    }

                    if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
                    {
                        MenuItemApprove.Enabled = !scorSchemaDataObject.Status.isApproved;
                    }
                    else
                    {
                        MenuItemApprove.Enabled = false;
                    }
                    DisableSave();
                }
                else
                {
                    _cbm.Cancel();
                }
            }
            catch (Exception ex)
            {
                if (_cbm.InEditMode)
                {
                    _cbm.Cancel();
                }
                throw new ApplicationException("Kan ikke gemme SCOR skemaet.", ex);
            }
            finally
            {
                Cursor.Current = Cursors.Arrow;
            }

            log.Debug("Save function end.");
        }


        /// <summary>
        /// Passes the saved schema and the parent of the intervention's first diagnosis to
        /// SCORLogic; like Transfer it needs at least one diagnosis.
        /// </summary>
        private void UpdateToothStatus(SCORSchemaDataObject objSCOR)
        {
            SCORLogic.UpdateToothStatusInContinuation(objSCOR, _cbm, _intervention.Diagnoses[0].ParentDiagnose);
        }

        /// <summary>
        /// Fills scorDataObj from the upper grid, the lower grid, the gingival grid and the check
        /// boxes, stopping at the first step that fails; the optional boxes are read in every case.
        /// On failure the user gets a message and false is returned without prepareForSave; on
        /// success prepareForSave runs before true is returned.
        /// </summary>
        public bool Collect(SCORSchemaDataObject scorDataObj)
        {
            bool scorGridsStatus = GenerateLinesFromGrid(_ctrl.GridUpper, 31, scorDataObj);
            if (scorGridsStatus)
            {
                scorGridsStatus = GenerateLinesFromGrid(_ctrl.GridLower, 15, scorDataObj);
            }

            if (scorGridsStatus)
            {
                scorGridsStatus = _ctrl.GenerateLinesFromGridGingivMarg(scorDataObj);
            }

            if (scorGridsStatus)
            {
                scorGridsStatus = 
                    _ctrl.GenerateLinesFromCheckBoxes(scorDataObj);
            }

            _ctrl.GenerateLinesFromOptionalBoxes(scorDataObj);

            if (!scorGridsStatus)
            {
                MessageBox.Show(@"Indtastningerne kan ikke bruges.");
                return false;
            }

            scorDataObj.prepareForSave();

            return true;
        }

        /// <summary>
        /// Closes only when QueryClose allows it; Register calls it with null sender and arguments.
        /// </summary>
        private void CloseSCORSchema(object sender, EventArgs e)
        {
            if (QueryClose())
            {
                Close();
            }
        }

        /// <summary>
        /// For a dentist, approves _scorData under the user's id inside an edit that is cancelled
        /// and rethrown on failure, then disables the menu item and raises OnApproveSatusChanged.
        /// Other users only get the menu item disabled. It relies on _scorData being set, which
        /// holds whenever the menu item was enabled by loading or saving a result.
        /// </summary>
        private void ApproveSCORSchema(Object sender, EventArgs e)
        {
            if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
            {
                _cbm.Edit();
                try
                {
                    _scorData.Status.Approve(LoggedUserProfile.UserId);
                    _cbm.Commit();
                }
                catch
                {
                    if (_cbm.InEditMode) { _cbm.Cancel(); }
                    throw;
                }
                MenuItemApprove.Enabled = false;
                OnApproveSatusChanged(sender, e);
            }
            else if (MenuItemApprove.Enabled)
            {
                MenuItemApprove.Enabled = false;
            }
        }

        private void RetrieveSCORSchemaFromContinuation(object sender, EventArgs e)
        {
            //retrieve fresh values from continuation
            var objSCORSchema = new SCORSchemaDataObject();
            objSCORSchema = SCORLogic.FillSCORSchemaDataObjectFromContinuation(objSCORSchema, _cbm);

            //get prev values
            SCORSchemaDataObject objSCORPrevious = ResolveobjSCORPrevious();

            //push to gui
            FillGuiFromKontinuation(objSCORSchema, objSCORPrevious);

            // FillGuiFromKontinuation has just cleared IsDirty, so this call always reaches the
            // branch that marks the form dirty and enables saving; the retrieved values count as
            // unsaved edits until saved.
            SCORSchemaChanged(this, null);
        }

        /// <summary>
        /// Acts only on the change from not dirty to dirty, so repeated events do nothing.
        /// EnableSave turns transfer off so it cannot run on unsaved edits, the create-entry button
        /// is enabled, and dentists lose approval until the next save re-enables it for the new
        /// unapproved item.
        /// </summary>
        private void SCORSchemaChanged(object sender, EventArgs e)
        {
            if (!IsDirty)
            {
                IsDirty = true;

                EnableSave();

                _ctrl.ButtonCreateSCOREntry.Enabled = true;

                CurrentResultItem = CurrentResultItem;

                if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
                {
                    MenuItemApprove.Enabled = false;
                }
            }
        }

        /// <summary>
        /// Asks for confirmation, then makes sure a saved schema exists before registering it. With
        /// no saved schema the user must agree to save, and a save that leaves IsDirty true aborts.
        /// With a saved schema and pending edits the user may save first; declining registers the
        /// previously saved _scorData, not the grid contents. An unknown patient returns without
        /// any message.
        /// </summary>
        private void CreateSCORSchema(object sender, EventArgs e)
        {
            // har brugeren bekræftet
            bool schemaWasSaved = false;
            string question = "Ønsker du at indberette den viste SCOR-status?";

            //hvis der er en sidste indberetter, siges denne til brugeren
            if (_ctrl.LabelSCOR.Text != "")
            {
                question = question + Environment.NewLine + Environment.NewLine +
                           "Indberetning skete sidst : " + _ctrl.LabelSCOR.Text + ".";
            }

            {
                var result = MessageBox.Show(question, @"Indberetning", MessageBoxButtons.YesNo);

                if (result == DialogResult.Yes)
                {
                    if (_iPatient == null) //patient ukendt
                    {
                        return;
                    }

                    if (_scorData == null)
                    {
                        if (MessageBox.Show(@"SCOR skemaet skal gemmes inden det kan blive indberettet",@"Gem SCOR-skema", MessageBoxButtons.OKCancel) == DialogResult.OK)
                        {
                            SaveSCORSchema();
                            if (IsDirty)
                            {
                                log.Debug("Save failed, aborting.");
                                return;
                            }
                            schemaWasSaved = true;
                        }
                        else
                        {
                            MessageBox.Show(@"SCOR indberetning annulleret.");
                            return;
                        }
                    }
                    else if (IsDirty && MessageBox.Show("Ønsker du at gemme SCOR-skemaet, som det ser ud på indberetningstidspunktet?",@"Gem SCOR-skema", MessageBoxButtons.YesNo) == DialogResult.Yes)
                    {
                        SaveSCORSchema();
                        if (IsDirty)
                        {
                            log.Debug("Save failed, aborting.");
                            return;
                        }
                        schemaWasSaved = true;
                    }

                    CreateSCORRegistration(_scorData);

                    if (schemaWasSaved)
                    {
                        MessageBox.Show(@"SCOR er nu indberettet og gemt.");
                    }
                    else
                    {
                        MessageBox.Show(@"SCOR er nu indberettet.");
                    }
                }
            }
        }

        /// <summary>
        /// Builds one text of segments, each ending in an apostrophe: the header from
        /// CreateRegHeader, a TAF segment of present teeth, TOB segments for coded faces, POB
        /// parodontal entries and QTY entries from the control. The text is stored with the patient
        /// id and the intervention's deciding and documenting users. A null dataObj does nothing.
        /// </summary>
        private void CreateSCORRegistration(SCORSchemaDataObject dataObj)
        {
            log.Debug("----------------CreateSCORRegistrationEntry:new scortexts------------------");

            if (dataObj == null) { return; }

            // TAF section
            var taf = new StringBuilder();

            var specialCase = new ArrayList();

            // TAF lists the FDI numbers of ToothPresent joined by colons, e.g. teeth 11 and 12
            // give "TAF+11:12'"; an empty list gives "TAF+'".
            taf.Append("TAF+");

            bool first = true;
            foreach (int val in dataObj.ToothPresent)
            {
                int tffVal = (int)JournalHelper.AnatomyIdToFDI(val);

                if (first)
                {
                    taf.Append(tffVal.ToString());
                    first = false;
                }
                else
                {
                    taf.Append(":" + tffVal);
                }
            }

            taf.Append("'");

            // TOB section
            // TOB+5:FAC:0
            // TOB+5:FAC:1
            // TOB+5:FAC:2
            // TOB+5:FAC:3
            // TOB+5:FAC:4
            // TOB+5:FAC:5
            // TOB+5:FAC:6
            // TOB+5:FAC:7
            // TOB+5:FAC:8
            // TOB+5:FAC:9

            CreateTobRegistration(dataObj.ScorCode0, specialCase, "0");

            CreateTobRegistration(dataObj.ScorCode1, specialCase, "1");

            CreateTobRegistration(dataObj.ScorCode2, specialCase, "2");

            // Code D entries are written with marker "2", right after the code 2 entries; the TOB
            // segment order follows the order of these calls.
            CreateTobRegistration(dataObj.ScorCodeD, specialCase, "2");

            CreateTobRegistration(dataObj.ScorCode3, specialCase, "3");

            CreateTobRegistration(dataObj.ScorCode4, specialCase, "4");

            CreateTobRegistration(dataObj.ScorCode5, specialCase, "5");

            CreateTobRegistration(dataObj.ScorCode6, specialCase, "6");

            CreateTobRegistration(dataObj.ScorCode7, specialCase, "7");

            CreateTobRegistration(dataObj.ScorCode8, specialCase, "8");

            CreateTobRegistration(dataObj.ScorCode9, specialCase, "9");

            // The list only gathers the TOB strings in call order before they are joined.
            var tob = new StringBuilder();

            foreach (string val in specialCase)
            {
                tob.Append(val);
            }

            // Keys and values come from the control; CreateOrtoObsString turns them into QTY
            // segments.
            Hashtable qty = _ctrl.GetOrtoAndStatMap();

            string header = CreateRegHeader(_iPatient);

            string tafString = taf.ToString();
            string tobString = tob.ToString();

            string parodontalObsString = CreateParodontalObsString(dataObj);
            string orto = CreateOrtoObsString(qty);

            string fullScorObs = header + tafString + tobString + parodontalObsString + orto;

            log.Debug(fullScorObs);

            var collationObj = new JournalSCORRegistrationObject();
            collationObj.Patientid = _iPatient.EntityId;
            collationObj.Text = fullScorObs;
            // When the intervention has no Decided status, DecidedBy is 0; Documented is read
            // without such a check.
            collationObj.DecidedBy = (_intervention.Status.Decided != null ? _intervention.Status.Decided.UserId : 0);
            collationObj.DocumentedBy = _intervention.Status.Documented.UserId;

            log.Debug("SCOR registration prepared : " + collationObj.Text);

            DataManagerFactory.JournalEntryDataManager.CreateSCORRegistration(collationObj);

            // Called again after the registration is stored, as in PopulateObjectFromDatabase.
            _ctrl.checkLastReg();
        }

        /// <summary>
        /// Adds one TOB string per anatomy id: FDI number, face code and marker, e.g.
        /// "TOB+11:MES:5'". The face index is 0 when the id equals LastWholeTooth(id), otherwise
        /// the id minus LastWholeTooth(id) minus 1; an id two above the whole-tooth id gives index
        /// 1, "MES". For markers 5, 6 and 7 an OKK face on FDI 11 to 13, 21 to 23, 31 to 33 or 41
        /// to 43, the incisors and canines in FDI numbering, is written as MES instead.
        /// </summary>
        private static void CreateTobRegistration(ArrayList values, ArrayList tob, string marker)
        {
            foreach (int ap in values)
            {
                var tools = (int)JournalHelper.AnatomyIdToFDI(ap);

                int side = JournalHelper.LastWholeTooth(ap);
                int sideindex;
                if (side == ap) sideindex = 0;
                else sideindex = ap - side - 1;

                string sideId = SCORSchemaUIP.ToothSideId[sideindex];

                if (marker.Equals("5") || marker.Equals("6") || marker.Equals("7"))
                {
                    if (sideId.Equals(SCORSchemaUIP.ToothSideId[0]))
                    {
                        if ((tools >= 11 && tools <= 13) || (tools >= 21 && tools <= 23))
                        {
                            sideId = SCORSchemaUIP.ToothSideId[1];
                        }

                        if ((tools >= 41 && tools <= 43) || (tools >= 31 && tools <= 33))
                        {
                            sideId = SCORSchemaUIP.ToothSideId[1];
                        }
                    }
                }

                tob.Add("TOB+" + tools + ":" + sideId + ":" + marker + "'");
            }
        }

        /// <summary>
        /// The first switch set wins, checked in a fixed order: school code, school district,
        /// clinic, then school code if the municipality matches. When several are set the later
        /// ones are ignored without a warning; when none is set a warning is logged and SchoolCode
        /// is used.
        /// </summary>
        private static EScorSchoolCodeMapping ResolveScorSchoolCodeMapping()
        {
            if (MappingValueForKeyword(CONST_SCOR_CONFIG_TEXT_USE_SCHOOL_CODE))
            {
                return EScorSchoolCodeMapping.SchoolCode;
            }

            if (MappingValueForKeyword(CONST_SCOR_CONFIG_TEXT_USE_SCHOOL_DISTRICT))
            {
                return EScorSchoolCodeMapping.SchoolDistrict;
            }

            if (MappingValueForKeyword(CONST_SCOR_CONFIG_TEXT_USE_CLINIC))
            {
                return EScorSchoolCodeMapping.ClinicId;
            }

            if (MappingValueForKeyword(CONST_SCOR_CONFIG_TEXT_USE_SCHOOL_CODE_IF_MUNICIPALITY_MATCH))
            {
                return EScorSchoolCodeMapping.SchoolDistrictOrSchoolCodeDependingOnMunicipal;
            }

            log.WarnFormat("Netop ét '{0}' keyword skal være aktivt. Verificér '{0}' under menupunktet 'Indstillinger'. '{1}' er valgt.", CONST_SCOR_CONFIG_KEYWORD, CONST_SCOR_CONFIG_TEXT_USE_SCHOOL_CODE);
            return EScorSchoolCodeMapping.SchoolCode;
        }

        /// <summary>
        /// Checks if a keyword value is set (supporting 1/ja/true as true values)
        /// </summary>
        /// <param name="keywordText">keyword text to check on.</param>
        private static bool MappingValueForKeyword(string keywordText)
        {
            // The value must match "1", "ja" or "true" exactly and with the same case; anything
            // else, such as "True" or "yes", counts as false.
            string keyValue = DataManagerFactory.KeywordDataManager.GetKeyword(CONST_SCOR_CONFIG_KEYWORD).GetItemValue(keywordText);
            if (keyValue == "1" || keyValue == "ja" || keyValue == "true")
            {
                return true;
            }

            return false;
        }

        /// <summary>
        /// Builds NAD+CPR with the patient's CPR, a DTM segment holding today's date with
        /// qualifiers 091 and 101, then NAD+SKO, NAD+KLA, an empty NAD+YNR and NAD+KOM.
        /// </summary>
        private static string CreateRegHeader(IPatient patient)
        {
            var sb = new StringBuilder();
            sb.Append("NAD+CPR+" + patient.PersonCpr + "'");

            // Month and day are padded to two digits (month 3 becomes "03", day 9 becomes "09"),
            // and Substring(2) of the four-digit year keeps its last two digits, giving a
            // six-digit year-month-day value.
            string month = DateTime.Now.Month.ToString();
            if (month.Length == 1)
            {
                month = "0" + month;
            }

            string day = DateTime.Now.Day.ToString();
            if (day.Length == 1)
            {
                day = "0" + day;
            }

            string oDate = DateTime.Now.Year.ToString().Substring(2) + month + day;
            sb.Append("DTM+091:" + oDate + ":101'");

            string schoolCode = null;

            log.Debug("Resolving schoolcode.");

            // Every rule keeps the characters after the first three of the chosen number, e.g.
            // 123456 gives "456".
            switch (ResolveScorSchoolCodeMapping())
            {
                case EScorSchoolCodeMapping.SchoolCode:
                    log.Debug("Using rule : EScorSchoolCodeMapping.SchoolCode");
                    if (patient.SchoolCode.HasValue)
                    {
                        schoolCode = patient.SchoolCode.Value.ToString().Substring(3);
                    }
                    break;
                case EScorSchoolCodeMapping.SchoolDistrict:
                    log.Debug("Using rule : EScorSchoolCodeMapping.SchoolDistrict");
                    if (patient.SchoolDistrictCode.HasValue)
                    {
                        schoolCode = patient.SchoolDistrictCode.Value.ToString().Substring(3);
                    }
                    break;
                case EScorSchoolCodeMapping.ClinicId:
                    log.Debug("Using rule : EScorSchoolCodeMapping.ClinicId");
                    if (patient.ClinicId.HasValue)
                    {
                        schoolCode = patient.ClinicId.Value.ToString().Substring(3);
                    }
                    break;
                // Under this rule: no school code uses the district code; a school code whose
                // first three digits equal the municipality keyword uses the school code; a
                // different prefix uses the district code; a missing municipality keyword falls
                // back to the school code. Missing numbers leave schoolCode null.
                case EScorSchoolCodeMapping.SchoolDistrictOrSchoolCodeDependingOnMunicipal:
                    log.Debug("Using rule : EScorSchoolCodeMapping.SchoolDistrictOrSchoolCodeDependingOnMunicipal");
                    //start rule
                    //if patient.schoolcode = null
                    if (!patient.SchoolCode.HasValue)
                    {
                        //then set schoolcode to patient.SchoolDistrictCodes last 3 digits
                        log.Debug("patient.SchoolCode is Null, setting schoolcode to last 3 digits of patient.SchoolDistrictCode.");

                        if (!patient.SchoolDistrictCode.HasValue)
                        {
                            log.Warn("Logic says that schoolcode should be last 3 digits of patient.SchoolDistrictCode, but patient.SchoolDistrictCode is empty.");
                        }
                        else
                        {
                            schoolCode = patient.SchoolDistrictCode.Value.ToString().Substring(3);
                        }
                    }
                    else
                    {
                        log.Debug("patient.SchoolCode is not null, now checking keyword for municipalCode compare.");
                        //check keyword for municipalcode
                        string municipalCode = DataManagerFactory.KeywordDataManager.GetKeyword(CONST_GLOBAL_SETTINGS_KEYWORD).GetItemValue(CONST_GLOBAL_SETTINGS_TEXT_MUNICIPALITY);
                        if (!string.IsNullOrEmpty(municipalCode))
                        {
                            log.DebugFormat("MunicipalCode {0} was detected in keyword {1}.", municipalCode, CONST_GLOBAL_SETTINGS_TEXT_MUNICIPALITY);
                            //if first 3 digits of patient.schoolcode matches municipalcode
                            if (patient.SchoolCode.Value.ToString().Substring(0, 3).Equals(municipalCode))
                            {
                                log.Debug("First 3 digits of patient.SchoolCode matches municipalCode from keyword, schoolcode will be set to the last 3 digits of patient.SchoolCode.");
                                //then set schoolcode to last 3 chars of schoolcode
                                schoolCode = patient.SchoolCode.Value.ToString().Substring(3);
                            }
                            else
                            {
                                log.Debug("First 3 digits of patient.SchoolCode did not match municipalCode from keyword last 3 digits of patient.SchoolDistrictCode will be used.");
                                //if municipalcode !match first 3 of schoolcode
                                //then set schoolcode to patient.SchoolDistrictCodes last 3 digits
                                if (!patient.SchoolDistrictCode.HasValue)
                                {
                                    log.Warn("Logic says that schoolcode should be last 3 digits of patient.SchoolDistrictCode, but patient.SchoolDistrictCode is empty.");
                                }
                                else
                                {
                                    schoolCode = patient.SchoolDistrictCode.Value.ToString().Substring(3);
                                }
                            }
                        }
                        else
                        {
                            if (patient.SchoolCode.HasValue)
                            {
                                log.WarnFormat("Keyword value for GlobalSettings\\Kommunekode can not be null or empty when keyword value for {0}\\{1} is true. Falling back to use last 3 digits of patient.Schoolcode.", CONST_SCOR_CONFIG_KEYWORD, CONST_SCOR_CONFIG_TEXT_USE_SCHOOL_CODE_IF_MUNICIPALITY_MATCH);

                                schoolCode = patient.SchoolCode.Value.ToString().Substring(3);
                            }
                            else
                            {
                                log.WarnFormat("Keyword value for GlobalSettings\\Kommunekode can not be null or empty when keyword value for {0}\\{1} is true. Unable to fall back and use last 3 digits of patient.Schoolcode. patient.Schoolcode was null.", CONST_SCOR_CONFIG_KEYWORD, CONST_SCOR_CONFIG_TEXT_USE_SCHOOL_CODE_IF_MUNICIPALITY_MATCH);
                            }
                        }
                    }
                    //end
                    break;
            }

            // Any rule that resolves nothing ends with "999" in the NAD+SKO segment.
            if (string.IsNullOrEmpty(schoolCode))
            {
                log.WarnFormat("Unable to resolve schoolcode at all. Setting dummy value.");
                schoolCode = "999";
            }

            log.Debug("Done resolving. Using schoolcode : " + schoolCode);
            sb.Append("NAD+SKO+" + schoolCode + "'");

            // An empty or missing class is written as "11".
            string schoolClass = patient.SchoolClass;
            if (string.IsNullOrEmpty(schoolClass))
            {
                schoolClass = "11";
            }
            sb.Append("NAD+KLA+" + schoolClass + "'");
            sb.Append("NAD+YNR+'");

            // With multi-county on, the helper's default county code is used, otherwise the
            // patient's home county; when neither has a value countyCode stays null and the
            // segment is written as "NAD+KOM+'".
            string countyCode = null;
            if (PrireRel.NemSMS.BM.AbstractNemSMSHelper.MultiCountyIsEnabled(DataManagerFactory.KeywordDataManager))
            {
                NemSMSHelper helper = new NemSMSHelper();
                if (helper.DefaultCountyCode.HasValue)
                {
                    countyCode = helper.DefaultCountyCode.Value.ToString();
                }
            }
            else if (patient.HomeCountyCode.HasValue)
            {
                countyCode = patient.HomeCountyCode.Value.ToString();
            }
            sb.Append("NAD+KOM+" + countyCode + "'");

            return sb.ToString();
        }

        /// <summary>
        /// Writes G entries with ":1" for the Gingivitis ids and P entries for the Marginalis ids,
        /// then G and P pairs with ":X" for code 6 and code 7 teeth that are in ParodontalToothId.
        /// The Gingivitis and Marginalis lists are not filtered by that array.
        /// </summary>
        private static string CreateParodontalObsString(SCORSchemaDataObject dataObj)
        {
            var sb = new StringBuilder();

            foreach (int val in dataObj.Gingivitis)
            {
                int fdi = (int)JournalHelper.AnatomyIdToFDI(val);
                sb.Append("POB+G:" + fdi + ":1'");
            }

            foreach (int val in dataObj.Marginalis)
            {
                int fdi = (int)JournalHelper.AnatomyIdToFDI(val);
                sb.Append("POB+P:" + fdi + ":1'");
            }

            foreach (int val in dataObj.ScorCode6)
            {
                int fdi = (int)JournalHelper.AnatomyIdToFDI(val);
                // Only teeth listed in ParodontalToothId get the X markers.
                if (Array.IndexOf(ParodontalToothId, fdi) >= 0)
                {
                    sb.Append("POB+G:" + fdi + ":X'");
                    sb.Append("POB+P:" + fdi + ":X'");
                }
            }

            // Same filter as for code 6; a tooth present in both the code 6 and code 7 lists gets
            // two X pairs.
            foreach (int val in dataObj.ScorCode7)
            {
                int fdi = (int)JournalHelper.AnatomyIdToFDI(val);
                if (Array.IndexOf(ParodontalToothId, fdi) >= 0)
                {
                    sb.Append("POB+G:" + fdi + ":X'");
                    sb.Append("POB+P:" + fdi + ":X'");
                }
            }
            return sb.ToString();
        }

        /// <summary>
        /// createOrtoObsString laver ORTO obs ligesom createParodontalObsString gør for Paro. 
        /// Der blev sendt begge under samme kodenavn en overgang, men man har 
        /// efterfølgende ændret Continuation til at have kodenavne som standard og 
        /// ikke kodenummer, som oprindeligt. Så nu skal de sendes separat.
        /// Der behøves kun at ske en letvægtssynkronisering af ORTO og STAT med 
        /// Kontinuation, da status overføres i alle segmenterne.
        /// Det er fordi alle felter læses ind med en sådan betingelse :
        /// Format: 
        /// QTY+A1:[val]'
        /// QTY+A2:[val]'
        /// QTY+AF:[val]'
        /// QTY+A3:[val]'
        /// QTY+A4:[val]'
        /// QTY+A5:[val]'
        /// QTY+B1:[val]'
        /// QTY+B2:[val]'
        /// QTY+BF:[val]'
        /// QTY+B3:[val]'
        /// QTY+B4:[val]'
        /// QTY+B5:[val]'
        /// QTY+A6:[val]'
        /// QTY+A7:[val]'
        /// QTY+AF2: (dette felt kommer senere i tilføjet 3.10.14)
        /// QTY+AF3: (dette felt kommer senere i tilføjet 3.10.14)
        /// QTY+B6:[val]'
        /// QTY+B7:[val]'
        /// QTY+BF2: (dette felt kommer senere i tilføjet 3.10.14)
        /// QTY+BF3: (dette felt kommer senere i tilføjet 3.10.14)
        /// Hvor [val] = "0" || [val] = "1" || [val] = "2"
        /// </summary>
        private static string CreateOrtoObsString(Hashtable qty)
        {
            // Writes "QTY+key:value'" for each value that is a non-empty string; null, empty and
            // non-string values are skipped. Hashtable enumeration does not follow insertion
            // order, so this method does not fix the segment order.
            var sb = new StringBuilder();

            foreach (string val in qty.Keys)
            {
                string qVal = qty[val] as string;

                if (!string.IsNullOrEmpty(qVal))
                {
                    sb.Append("QTY+" + val + ":" + qVal + "'");
                }
            }

            return sb.ToString();
        }

        /// <summary>
        /// Test hooks expose private state and SCORLogic helpers directly, with no checks of their
        /// own.
        /// </summary>
        internal void UNITTEST_FillGUI(SCORSchemaDataObject objSSDO)
        {
            FillGui(objSSDO);
        }

        internal InterventionItem UNITTEST_fArgs_InterventionItem()
        {
            return _intervention;
        }

        internal SCORSchemaDataObject UNITTEST_fArgs_SCORSchemaDataObject()
        {
            return (SCORSchemaDataObject)_resultItem;
        }

        internal IPatient UNITTEST_fArgs_PatientObject()
        {
            return _iPatient;
        }

        /// <summary>
        /// Creates the control on first use so tests can run without startFunction; later calls
        /// return the same instance.
        /// </summary>
        internal SCORSchemaControl UNITTEST_ctrl()
        {
            if (_ctrl == null)
            {
                _ctrl = new SCORSchemaControl();
                return _ctrl;
            }
            return _ctrl;
        }

        internal static int[] UNITTEST_FindCandidateLocations(DiagnoseCollection colDI)
        {
            return SCORLogic.FindCandidateLocations(colDI);
        }

        internal static ArrayList UNITTEST_FillInSubFaces(int[] arrAnatomyIds)
        {
            return SCORLogic.FillInSubFaces(arrAnatomyIds);
        }

        internal ArrayList UNITTEST_FindSCORCode0Candidates(ArrayList arrJLO, DiagnoseCollection colDI)
        {
            return SCORLogic.FindSCORCode0Candidates(arrJLO, colDI);
        }

        internal ArrayList UNITTEST_FindSCORCode1Candidates(ArrayList arrJLO, DiagnoseCollection colDI)
        {
            return SCORLogic.FindSCORCode1Candidates(arrJLO, colDI);
        }

        /// <summary>
        /// Used when no edits are pending: save and register off, transfer on. Callers turn
        /// transfer off again where no current saved schema should be transferred.
        /// </summary>
        private void DisableSave()
        {
            MenuItemSave.Enabled = false;
            _ctrl.buttonRegister.Enabled = false;
            _ctrl.buttonTransfer.Enabled = true;
        }

        /// <summary>
        /// Used on the first edit: save and register on, transfer off until the edits are saved.
        /// </summary>
        private void EnableSave()
        {
            MenuItemSave.Enabled = true;
            _ctrl.buttonRegister.Enabled = true;
            _ctrl.buttonTransfer.Enabled = false;
        }

        private void Register()
        {
            log.Debug("Register begin");

            // Forces a save with transfer first. Registration and closing only follow when saved
            // data exists and the save succeeded.
            SaveChangesForceTransfer();

            if (_scorData != null && !IsDirty)
            {
                // _scorData is now the schema just saved, or the loaded one if nothing was
                // pending, and CloseSCORSchema gets past QueryClose because the form is no longer
                // dirty.
                CreateSCORRegistration(_scorData);
                CloseSCORSchema(null, null);
            }

            log.Debug("Register end");
        }
    }
}
