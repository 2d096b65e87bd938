/*
 * Hosts the web-based poche schema for one patient in a WinForms function, using the patient's
 * pocheschema page on the configured server. Starting requires arguments with a patient; the start
 * builds the control and wires Save, the hidden "Gem og luk" approve item and the browser's state
 * events. SchemaChanged and SchemaAvailable update the dirty, valid and lock state, and
 * RefreshControlButtons derives both save items from that state. Save outcomes arrive in
 * OnSchemaSaveResult, which closes the window when the save came from the approve item.
 */
using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.WebSchema.UI;

namespace PrireRel.CybeTor.WebSchema.PocheSchema.UI
{
    public class PocheSkemaUIP : WebSchemaContextUIP
    {
        private const string PARAM_PATIENT_OBJECT = "patientObject";
        
        private const string CITIZEN_NAME_SKS = "TMTDLA01";
        private const string CITIZEN_SSN_SKS = "TMTDLA02";

        private PocheSchemaControl control;
        private bool closeAfterSave;
        private string _serverUrl;
        private bool viewOnly;
        /// <summary>
        /// Starts locked, so both save items stay disabled until the page reports that the schema
        /// is available.
        /// </summary>
        private bool schemaLocked = true;

        public PocheSkemaUIP()
        {
            this.FunctionID = "M7660";
            this.FunctionName = "Poche";
            // The approve item is relabelled as save-and-close, hidden and disabled;
            // RefreshControlButtons enables it together with Save.
            this.MenuItemApprove.Text = "Gem og luk";
            this.MenuItemApprove.Visible = false;
            this.MenuItemApprove.Enabled = this.MenuItemCave.Enabled = false;
            HideJournalVersionInfo = true;
            HideApprovedInfoFooter = true;
            this.setWrappingContext(enumUIPContext.WebSchema);
        }

        public override void startFunction()
        {
            throw new UnableToStartUIPException($"{FunctionID} requires arguments");
        }

        static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        
        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);

            CBM.refresh(false);

            _serverUrl = PrireRel.CybeTor.Config.HealthschemaConfig.GetHealthschemaUrl();

            if (PatientObject == null)
            {
                throw new UnableToStartUIPException($"{FunctionID} requires a patientObject");
            }

            control = new PocheSchemaControl
            {
                SchemaGroupBoxText = "Poche",
                ServiceUrl = GetEditUrl()
            };

            this.MainControl = control;
            // The monitor subscriptions attach when the control loads; Control_Load is subscribed
            // later for "print" and so runs after them.
            control.Load += (s, e) =>
            {
                control.StateChangeMonitor.SchemaChanged += OnSchemaChanged;
                control.StateChangeMonitor.SchemaSaveResult += OnSchemaSaveResult;
                control.StateChangeMonitor.SchemaAvailable += OnSchemaAvailable;
            };

            MenuItemClose.Click += (s, e) => Close();
            MenuItemSave.Click += OnClickSaveButton;
            MenuItemApprove.Click += OnClickSaveCloseButton;
            control.buttonManualRequest.Click += ButtonManualRequest_Click;

            if (args.Contains("print"))
            {
                control.Load += Control_Load;
            }

            // True only when "viewOnly" is present, is a bool and is true.
            viewOnly = args.Contains("viewOnly") && args["viewOnly"] is bool isViewOnly && isViewOnly;
        }

        private void OnSchemaAvailable(object sender, SchemaAvailable e)
        {
            // An unavailable schema counts as locked, and the button state is recomputed at once.
            this.schemaLocked = !e.Available;

            RefreshControlButtons();
        }

        private void RefreshControlButtons()
        {
            // Both items follow one rule. Dirty and valid edits on an available, editable schema
            // enable them, and any locked or view-only state disables both.
            this.MenuItemSave.Enabled = this.MenuItemApprove.Enabled = this.IsDirty && IsValidated && !schemaLocked && !viewOnly;
        }

        private void OnClickSaveCloseButton(object sender, EventArgs e)
        {
            // OnClickSaveButton resets closeAfterSave to false, so the flag must be set after that
            // call for OnSchemaSaveResult to close the window.
            OnClickSaveButton(this, EventArgs.Empty);
            closeAfterSave = true;
        }

        void Control_Load(object sender, EventArgs e)
        {
            PrintSilent();
        }

        /// <summary>
        /// Prints a generated PDF without a dialog and deletes the file in finally, swallowing only
        /// delete failures.
        /// </summary>
        private void PrintSilent()
        {
            string file = null;
            try
            {
                file = control.GeneratePdf();
                PrireRel.Framework.PrintTools.PrintPdf(file, null);
            }
            finally
            {
                try
                {
                    if (file != null && System.IO.File.Exists(file))
                    {
                        System.IO.File.Delete(file);
                    }
                }
                catch
                {
                }
            }
        }

        private string GetEditUrl()
        {
            // For example, entity id 42 gives "{server}/pocheschema/42?token={token}".
            return string.Format(@"{0}/pocheschema/{1}?token={2}", _serverUrl, PatientObject.EntityId,
                PrireRel.Framework.Statics.CurrentUser.Token);
        }

        private string GetViewUrl()
        {
            // Uses the same address format as GetEditUrl, so the patient's page is loaded again.
            return string.Format(@"{0}/pocheschema/{1}?token={2}", _serverUrl, PatientObject.EntityId,
                PrireRel.Framework.Statics.CurrentUser.Token);
        }

        /// <summary>
        /// Offers to save pending edits, then reloads the patient's page, makes "newResultItem" the
        /// current result and clears the save state. The save's outcome arrives through
        /// OnSchemaSaveResult.
        /// </summary>
        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            if (this.IsDirty
                && MessageBox.Show("Skal ændringerne gemmes?", "", MessageBoxButtons.YesNo) ==
                DialogResult.Yes)
            {
                OnClickSaveButton(this, EventArgs.Empty);
            }
                
            base.NotifyEnvironmentChange(args);

            ResultItem ri = args["newResultItem"] as ResultItem;

            control.ServiceUrl = GetViewUrl();

            CurrentResultItem = ri;
            MenuItemSave.Enabled = false;
            IsDirty = false;
        }

        public override void Close()
        {
            if (QueryClose())
            {
                if (IsCallbackRequired)
                {
                    FunctionCompleteEventArgs functionCompleteArgs = new FunctionCompleteEventArgs();

                    functionCompleteArgs.CompletionStatus = enumFunctionCompletionStatus.Successful;
                    functionCompleteArgs.ReturnValues["cbm"] = this.CBM;
                    functionCompleteArgs.ReturnValues["interventionItem"] = this.SchemaContainer;
                    // Assumes the schema container holds at least one diagnosis.
                    functionCompleteArgs.ReturnValues["diagnoseItem"] = this.SchemaContainer.Diagnoses[0];

                    this.OnFunctionCompletion(this, functionCompleteArgs);
                }
                base.Close();
            }
        }

        /// <summary>
        /// Asks only for unsaved edits in an editable schema. Yes clears IsDirty so the close goes
        /// ahead without saving; No cancels it.
        /// </summary>
        public override bool QueryClose()
        {
            if (IsDirty && !viewOnly)
            {
                switch (DisplayUserMessage(Properties.Resources.SchemaUIPQueryClose, MessageBoxButtons.YesNo))
                {
                    case DialogResult.Yes:
                        IsDirty = false;
                        break;
                    case DialogResult.No:
                        return false;
                }
            }
            return true;
        }

        private void OnClickSaveButton(object sender, EventArgs e)
        {
            closeAfterSave = false;
            Cursor.Current = Cursors.WaitCursor;
            control.ClickSaveButton();
            // Both items stay disabled until a later SchemaChanged or SchemaAvailable event
            // recomputes them.
            MenuItemSave.Enabled = MenuItemApprove.Enabled = false;
        }

        void OnSchemaSaveResult(object sender, PrireRel.CybeTor.WebSchema.UI.SchemaSaveResult e)
        {
            // A successful save refreshes the CBM and clears IsDirty, and a failure shows the
            // page's message or a generic one. The cursor is restored in both cases.
            if (e.Success)
            {
                CBM.refresh(false);
                IsDirty = false;
            }
            else
            {
                MessageBox.Show(e.Message ?? "Der opstod en fejl", "Fejl");
            }

            Cursor.Current = Cursors.Arrow;

            // This closes through this class's Close. The successful save has cleared IsDirty, so
            // no unsaved-changes prompt appears, and the completion callback is raised when required.
            if (closeAfterSave && e.Success)
            {
                Close();
            }
        }

        void OnSchemaChanged(object sender, PrireRel.CybeTor.WebSchema.UI.SchemaChanged e)
        {
            IsDirty = e.Dirty;
            IsValidated = e.Valid;

            RefreshControlButtons();
        }

        public override void Print()
        {
            control.InitializeWebschemaPrint(PatientObject, FunctionID);
        }

        public override string ReturnBrowserContent()
        {
            return control.ReturnBrowserContent();
        }

        /// <summary>
        /// Returns "name (ssn)" when both values exist; otherwise it returns the documenting user's
        /// initials, or null when there is no current result.
        /// </summary>
        public override string InfoBehandler
        {
            get
            {
                var citizenName = CurrentResultItem?.getStringValue(CITIZEN_NAME_SKS);
                var citizenSsn = CurrentResultItem?.getStringValue(CITIZEN_SSN_SKS);
                // Falls back to the documenting user's initials unless both values are present.
                // When both are present it shows "name (CPR number)".
                return citizenName==null || citizenSsn==null ? CurrentResultItem?.Status.Documented.Initials : $"{citizenName} ({citizenSsn})";
            }
        }

        private void ButtonManualRequest_Click(object sender, EventArgs e)
        {
            JournalHelper.SendSchemaRequestToPatient(this, PatientObject.EntityId);
        }
    }
}
