/*
 * Hosts a web-based health schema for one patient in a WinForms function. It loads either a
 * new-form page or a view page from the configured health schema server. Starting requires
 * arguments with a patient; the start refreshes the CBM, builds the page URL and wires the menu
 * items and the browser's state events. The page reports edits and save outcomes through
 * SchemaChanged and SchemaSaveResult, which drive IsDirty, IsValidated, the Save item and
 * CurrentResultItem. Closing runs an unsaved-changes prompt before any completion callback.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using CefSharp;
using PrireRel.Framework;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.WebSchema.UI;
using Statics = PrireRel.Framework.Statics;

namespace PrireRel.CybeTor.WebSchema.HealthSchema.UI
{
    /// <summary>
    /// Adds two page actions to the shared web schema control: clicking the page's print button and
    /// asking the page to save.
    /// </summary>
    class HealthSchemaControl : WebSchemaControl
    {
        internal void ClickPrintButton()
        {
            this.ClickElementWithId("printButton");
        }

        internal void ClickSaveButton()
        {
            // When no decider is set, the null-conditional gives a null dentistId instead of
            // throwing.
            this.RaiseCustomEvent("SaveWithDentistId",
                ("dentistId", Statics.CurrentDecider?.UserId.ToString())
            );
        }
    }

    public class HealthSchemaUIP : WebSchemaContextUIP
    {
        private const string PARAM_PATIENT_OBJECT = "patientObject";
        private const string PARAM_SCHEMA_DEFINITION_ITEM = "schemaDefinitionObject";
        private const string HEALTHSCHEMA_SKS = "TMTDN";
        private const string CITIZEN_NAME_SKS = "TMTDLA01";
        private const string CITIZEN_SSN_SKS = "TMTDLA02";

        /// <summary>
        /// Keeps only interventions that are not stopped and pairs each with each of its results,
        /// keeping pairs whose result has the health schema code. It returns the pair with the
        /// newest documented day. Ordering uses only the date part, so results from the same day
        /// tie, and the stable sort keeps the first in enumeration order. First throws when no pair
        /// matches.
        /// </summary>
        static IDictionary<string, object> GetInterventionAndLatestResultItem(PrireRel.CybeTor.Journal.BM.ContinuationBusinessManager continuationBusinessManager)
        {
            var latest = continuationBusinessManager.Interventions
                .Cast<InterventionItem>()
                .Where(ii => !JournalHelper.IsInterventionStoppedSCHEMAMANAGER(ii))
                .SelectMany(ii => ii.Results.Cast<ResultItem>(), (ii, ri) => new { ii, ri })
                .Where(e => e.ri.SKSCode == HEALTHSCHEMA_SKS)
                .Select(e => new { e.ii, e.ri })
                .OrderByDescending(z => z.ri.Status.Documented.Date).First();

            return new Dictionary<string, object>() {
                {"interventionItem", latest.ii},
                {"resultItem", latest.ri}
            };
        }

        public HealthSchemaUIP()
        {
            this.FunctionID = "M7640B";
            this.FunctionName = "Helbredsskema";
            this.setWrappingContext(enumUIPContext.WebSchema);
        }

        public override void startFunction()
        {
            // The function cannot run without a patient, so the parameterless start always
            // refuses.
            throw new UnableToStartUIPException($"{FunctionID} requires arguments");
        }

        private HealthSchemaControl control;
        
        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);

            // The CBM and serverUrl must be ready before the control is built, because
            // GetSchemaUrl formats the address from serverUrl and the patient's entity id.
            CBM.refresh(false);

            serverUrl = PrireRel.CybeTor.Config.HealthschemaConfig.GetHealthschemaUrl();

            if (PatientObject == null)
            {
                throw new UnableToStartUIPException($"{FunctionID} requires a patientObject");
            }

            control = new HealthSchemaControl
            {
                SchemaGroupBoxText = "Helbredsskema",
                ServiceUrl = GetSchemaUrl()
            };

            this.MainControl = control;
            // The monitor subscriptions attach when the control loads, and from then on edits and
            // save outcomes reach OnSchemaChanged and OnSchemaSaveResult.
            control.Load += (s, e) =>
            {
                control.StateChangeMonitor.SchemaChanged += OnSchemaChanged;
                control.StateChangeMonitor.SchemaSaveResult += OnSchemaSaveResult;
            };

            MenuItemClose.Click += (s, e) =>
            {
                this.Close();
            };
            MenuItemSave.Click += OnClickSaveButton;


            control.buttonManualRequest.Click += ButtonManualRequest_Click;


            // Load handlers run in subscription order, so with a "print" argument the monitor
            // subscriptions are made before Control_Load prints.
            if (args.Contains("print"))
            {
                control.Load += Control_Load;
            }
        }

        void Control_Load(object sender, EventArgs e)
        {
            PrintSilent();
        }

        /// <summary>
        /// Renders the page to a PDF, prints it without a dialog and deletes the file in finally.
        /// Errors from generating or printing still propagate after cleanup, while a failed delete
        /// is swallowed.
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

        private string GetSchemaUrl()
        {
            // A new form is edited when there is no current result or when the current result is
            // not a health schema result. A health schema result opens the view URL for its GepjId.
            return (CurrentResultItem == null || CurrentResultItem.SKSCode != HEALTHSCHEMA_SKS)
                ? GetEditUrl()
                : GetViewUrl(CurrentResultItem.GepjId);
        }

        private string GetEditUrl()
        {
            // For example, a patient with entity id 42 gives
            // "{server}/healthschema/new/42?token={token}".
            return string.Format(@"{0}/healthschema/new/{1}?token={2}", serverUrl, PatientObject.EntityId,
                Statics.CurrentUser.Token);
        }

        private string GetViewUrl(int schemaId)
        {
            return string.Format(@"{0}/healthschema/view/{1}?token={2}", serverUrl, schemaId,
                Statics.CurrentUser.Token);
        }

        /// <summary>
        /// Offers to save pending edits, then shows the view page of the result passed as
        /// "newResultItem" and resets the save state. The save only sends a request to the page;
        /// its outcome arrives through OnSchemaSaveResult. viewOnly is assigned last, so the prompt
        /// uses the value from the previous call.
        /// </summary>
        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            if (this.IsDirty && !viewOnly
                && MessageBox.Show("Skal ændringerne gemmes?", "", MessageBoxButtons.YesNo) ==
                DialogResult.Yes)
            {
                OnClickSaveButton(this, EventArgs.Empty);
            }
                
            base.NotifyEnvironmentChange(args);

            ResultItem ri = args["newResultItem"] as ResultItem;

            control.ServiceUrl = GetViewUrl(ri.GepjId);

            CurrentResultItem = ri;
            MenuItemSave.Enabled = false;
            IsDirty = false;

            // A missing or non-bool "viewOnly" value gives false.
            viewOnly = args.Contains("viewOnly") && args["viewOnly"] is bool isViewOnly && isViewOnly;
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
        /// Asks only when there are unsaved edits in an editable schema. Yes clears IsDirty and
        /// lets the close go ahead without saving; No cancels the close.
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
            Save();
        }

        /// <summary>
        /// Records whether to close after a successful save, shows a wait cursor and asks the page
        /// to save. Save stays disabled until a later SchemaChanged event recomputes it.
        /// </summary>
        void Save(bool closeWindowAfterSuccessfulSave = false)
        {
            this.closeWindowAfterSuccessfulSave = closeWindowAfterSuccessfulSave;
            Cursor.Current = Cursors.WaitCursor;
            control.ClickSaveButton();

            MenuItemSave.Enabled = false;
        }

        bool closeWindowAfterSuccessfulSave;

        /// <summary>
        /// On success it refreshes the CBM and makes the newest health schema result current, so
        /// InfoBehandler uses it. On failure it shows the page's message or a generic one. The
        /// cursor is restored in both cases.
        /// </summary>
        void OnSchemaSaveResult(object sender, PrireRel.CybeTor.WebSchema.UI.SchemaSaveResult e)
        {
            if (e.Success)
            {
                CBM.refresh(true);
                CurrentResultItem =
                    GetInterventionAndLatestResultItem(CBM)["resultItem"] as ResultItem;
                IsDirty = false;
            }
            else
            {
                MessageBox.Show(e.Message ?? "Der opstod en fejl", "Fejl");
            }

            Cursor.Current = Cursors.Arrow;

            if (e.Success && closeWindowAfterSuccessfulSave)
            {
                this.Close();
            }
        }

        /// <summary>
        /// Save is enabled only when the schema is dirty, valid and not view-only; for example,
        /// Dirty true with Valid false leaves it disabled.
        /// </summary>
        void OnSchemaChanged(object sender, PrireRel.CybeTor.WebSchema.UI.SchemaChanged e)
        {
            IsDirty = e.Dirty;
            IsValidated = e.Valid;

            MenuItemSave.Enabled = this.IsDirty && IsValidated && !viewOnly;
        }

        private string serverUrl;
        private bool viewOnly;

        public override void Print()
        {
            control.InitializeWebschemaPrint(PatientObject, FunctionID);
        }

        public override string ReturnBrowserContent()
        {
            return control.ReturnBrowserContent();
        }

        public override string InfoBehandler
        {
            get
            {
                // With no current result, both values and the initials are null, so the property
                // returns null.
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
