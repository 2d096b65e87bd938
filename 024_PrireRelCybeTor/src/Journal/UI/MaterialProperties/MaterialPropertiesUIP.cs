/*
 * A tool-context screen, function M19, that shows one material item's status history and merged
 * journal notes for a patient, and lets the user add a note, approve status entries or invalidate
 * the material. startFunction(args) must be called with a MaterialItem and a patient object; it
 * builds the control and its commands, then FillData loads the list and the notes. Each change
 * goes through the patient's continuation business manager, and Add and Approve reload the view
 * with FillData afterwards. Close and Invalidate end the function by raising completion with an
 * "invalidated" flag in the arguments.
 */
using System;
using System.Drawing;
using System.Reflection;

using log4net;

using PrireRel.Framework;

using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using System.Windows.Forms;
using Statics = PrireRel.CybeTor.Framework.Statics;

namespace PrireRel.CybeTor.Journal.UI.MaterialProperties
{
    public class MaterialPropertiesUIP : ToolContextUIPBase
    {
        private MaterialPropertiesControl ctrl;
        /// <summary>
        /// Set by startFunction(args). FillData reads it, and the note, approve and invalidate
        /// commands act on it.
        /// </summary>
        private MaterialItem material;
        /// <summary>
        /// Used only to get the continuation business manager for this patient.
        /// </summary>
        private PrireRel.Interfaces.IPatient patient;
        private CommandBase MenuItemInvalidate;
        private CommandBase MenuItemAdd;
        private CommandBase MenuItemClose;
        private CommandBase MenuItemPrint;

        /// <summary>
        /// Message keys passed to DisplayUserMessage, not the message text itself.
        /// </summary>
        private const string MSG_CONFIRM_INTERVENTION_INVALIDATE = "materialPropertiesUIP.ConfirmInvalidate";

        private const string MSG_ONCLOSE = "materialPropertiesUIP.ConfirmClose";

        /// <summary>
        /// Only sets the function identity and modal level. The control and commands exist only
        /// after startFunction(args) has run.
        /// </summary>
        public MaterialPropertiesUIP()
        {
            this.IsDirty = false;

            this.FunctionID = "M19";
            this.FunctionName = "Materiale detaljer";

            setModalLevel(enumWindowModal.None);
        }

        /// <summary>
        /// This screen cannot start without a material and a patient, so callers must use the
        /// overload that takes arguments.
        /// </summary>
        public override void startFunction()
        {
            throw new System.NotSupportedException("M19:Material properties can not be invoked without initial arguments.");
        }

        public override void OnUIPActivated()
        {
            base.OnUIPActivated();

            ctrl.textBoxTA.Focus();
        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);

            // A missing key and a null value both raise the same ArgumentNullException, before any
            // control is created.
            if (args.Contains("materialItem"))
            {
                this.material = (MaterialItem)args["materialItem"];

                if (material == null)
                {
                    throw new System.ArgumentNullException("materialItem", "M19 expects an MaterialItem to be passed in. But it was either null or not supplied.");
                }
            }
            else
            {
                throw new System.ArgumentNullException("materialItem", "M19 expects an MaterialItem to be passed in. But it was either null or not supplied.");
            }

            if (args.Contains("patientObject"))
            {
                this.patient = (PrireRel.Interfaces.IPatient)args["patientObject"];

                if (patient == null)
                {
                    throw new System.ArgumentNullException("patientObject", "M19 expects a patient object to be passed in. But it was either null or not supplied.");
                }
            }
            else
            {
                throw new System.ArgumentNullException("patientObject", "M19 expects a patient object to be passed in. But it was either null or not supplied.");
            }

            this.ctrl = new MaterialPropertiesControl();

            this.MainControl = this.ctrl;

            // Removes the framework's OK, Apply and Cancel commands; this screen supplies its own.
            this.MenuItemCancel = null;
            this.MenuItemApply = null;
            this.MenuItemOK = null;

            this.MenuItemInvalidate = new CommandBase("&Fejlmarker");
            this.MenuItemInvalidate.TabIndex = 10;
            this.MenuItemInvalidate.MenuButtonHAlignment = ContentAlignment.MiddleLeft;
            this.MenuItemInvalidate.Click += new System.EventHandler(MenuItemInvalidate_Click);

            // For that product the command is hidden, but it is still added to the menu and
            // enabled by role below.
            if (Product.IsCybeTor)
            {
                this.MenuItemInvalidate.Visible = false;
            }

            this.MenuItemAdd = new CommandBase("&Tilføj");
            this.MenuItemAdd.TabIndex = 11;
            // Starts disabled. tbTA_TextChanged enables it once the note box holds non-blank text.
            this.MenuItemAdd.Enabled = false;
            this.MenuItemAdd.Click += new System.EventHandler(MenuItemAdd_Click);

            this.MenuItemClose = new CommandBase("&Luk");
            this.MenuItemClose.TabIndex = 12;
            this.MenuItemClose.Click += new System.EventHandler(MenuItemClose_Click);

            this.MenuItemPrint = new CommandBase("&Udskriv");
            this.AddDynamicMenuItem(this.MenuItemPrint);
            this.MenuItemPrint.Click += new EventHandler(buttonPrint_Click);

            // Escape runs the Close handler, so it goes through the same unsaved-note
            // confirmation.
            this.MenuItemEscapeKey = this.MenuItemClose;

            // Add event handlers
            ctrl.menuItemApprove.Click += new System.EventHandler(this.menuItemApprove_Click);

            this.AddDynamicMenuItem(this.MenuItemInvalidate);
            this.AddDynamicMenuItem(this.MenuItemAdd);
            this.AddDynamicMenuItem(this.MenuItemClose);

            // Approving status entries and invalidating the material are allowed only for users in
            // the Dentist role.
            if (!IsDentist())
            {
                ctrl.menuItemApprove.Enabled = false;
                this.MenuItemInvalidate.Enabled = false;
            }
            else
            {
                ctrl.menuItemApprove.Enabled = true;
                this.MenuItemInvalidate.Enabled = true;
            }

            ctrl.textBoxTA.Enabled = true;
            ctrl.textBoxTA.TextChanged += new EventHandler(tbTA_TextChanged);

            ctrl.MaterialName = material.Term;

            // Runs last, after ctrl, the menu items and the handlers are all in place.
            FillData();
        }

        /// <summary>
        /// Rebuilds the view from the material. It clears the note box, so after a successful Add
        /// the typed text appears only through the merged notes.
        /// </summary>
        private void FillData()
        {
            ctrl.listViewStatusHistory.Items.Clear();
            ctrl.textBoxCA.Clear();
            ctrl.textBoxTA.Clear();

            // Adds one row per status, with columns for term, documented by, decided by, expected
            // start, expected duration and department. The Tag holds the status so
            // menuItemApprove_Click can approve it.
            foreach (MaterialStatusItem status in material.statusHistory)
            {
                string Doc = string.Empty;

                if (status.Documented != null)
                {
                    // The user's initials followed by the short date and time. The whole text is
                    // upper-cased when the row is built.
                    Doc = ((General.DentistObject)PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.GetObjectByID(status.Documented.UserId.ToString())).Initials + " - " + status.Documented.Date.ToShortDateString() + " " + status.Documented.Date.ToShortTimeString();
                }

                string Appr = string.Empty;

                if (status.Decided != null)
                {
                    Appr = ((General.DentistObject)PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.GetObjectByID(status.Decided.UserId.ToString())).Initials + " - " + status.Decided.Date.ToShortDateString() + " " + status.Decided.Date.ToShortTimeString();
                }

                string StartedAfter = string.Empty;
                if (status.ExpectedStart.HasValue)
                {
                    // Calling ToString on the nullable gives the text of the underlying value.
                    StartedAfter = status.ExpectedStart.ToString();
                }

                string ExpectedDuration = string.Empty;
                if (status.ExpectedDuration.HasValue)
                {
                    // The expected duration is in seconds and is rendered as a count and unit,
                    // e.g. 7200 becomes "2 hours".
                    ExpectedDuration = this.DurationText(status.ExpectedDuration.Value);
                }

                string Department = string.Empty;
                if (status.Department.HasValue)
                {
                    General.ClinicObject dep = (General.ClinicObject)PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetObjectByID(status.Department.Value.ToString());
                    // The department column stays blank if the clinic lookup returns null.
                    if (dep != null)
                    {
                        Department = dep.ShortName;
                    }
                }

                ListViewItem item = new ListViewItem(new string[] { status.Term, Doc.ToUpper(), Appr.ToUpper(), StartedAfter, ExpectedDuration, Department });
                item.Tag = status;
                ctrl.listViewStatusHistory.Items.Add(item);
            }

            ctrl.textBoxCA.Text = JournalHelper.MergeJournalNotes(this.material);
        }

        /// <summary>
        /// Converts a duration in seconds to the largest unit it exceeds and that divides it
        /// evenly. The rescaled value is written back through the ref argument and the unit name
        /// is returned.
        /// </summary>
        internal string NormalizeDuration(ref int duration)
        {
            string retstring;

            // Thresholds are exclusive, and only minutes are truncated. For example, 604800 s
            // gives "7 days", 90000 s gives "25 hours", 5399 s gives "89 minutes", 3600 s gives
            // "60 minutes", and anything under 60 s gives "0 minutes". The unit text is never
            // singular.
            if (duration > 604800 && duration % 604800 == 0)
            {
                retstring = "weeks";
                duration = (int)(1.0 * duration / (7 * 24 * 3600));
            }
            else if (duration > 86400 && duration % 86400 == 0)
            {
                retstring = "days";
                duration = (int)(1.0 * duration / (1 * 24 * 3600));
            }
            else if (duration > 3600 && duration % 3600 == 0)
            {
                retstring = "hours";
                duration = (int)(1.0 * duration / (1 * 3600));
            }
            else
            {
                retstring = "minutes";
                // The cast truncates toward zero, so -90 s gives "-1 minutes".
                duration = (int)(1.0 * duration / 60);
            }

            return retstring;
        }

        internal string DurationText(int duration)
        {
            int dur = duration;
            string unit = this.NormalizeDuration(ref dur);

            return dur.ToString() + " " + unit;
        }

        private bool IsDentist()
        {
            return this.LoggedUserProfile.IsInRole(enumUserRoles.Dentist);
        }

        #region Menuitem event handlers

        private void MenuItemInvalidate_Click(object sender, EventArgs e)
        {
            // Anything but Yes leaves the material and the window unchanged.
            if (DisplayUserMessage(MSG_CONFIRM_INTERVENTION_INVALIDATE, MessageBoxButtons.YesNo) == DialogResult.Yes)
            {
                PrireRel.CybeTor.Journal.BM.BusinessManagers
                    .continuationBusinessManager(patient).Invalidate(material);

                FunctionArguments args = new FunctionArguments();
                args.Add("invalidated", true);
                // Reports Successful with invalidated = true, while Close reports Canceled with
                // invalidated = false.
                this.OnFunctionCompletion(this, new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Successful, args));
            }
        }

        private void MenuItemAdd_Click(object sender, EventArgs e)
        {
            PrireRel.CybeTor.Journal.BM.ContinuationBusinessManager cbm = PrireRel.CybeTor.Journal.BM.BusinessManagers.continuationBusinessManager(patient);

            // The note is set only between Edit and Commit. If Commit fails, an open edit is
            // cancelled, the error is logged and rethrown, and FillData is not reached.
            cbm.Edit();
            // Leading and trailing whitespace is trimmed before the note is stored on the
            // material's current Status.
            this.material.Status.Note = this.ctrl.textBoxTA.Text.Trim();

            try
            {
                cbm.Commit();
            }
            catch (Exception ex)
            {
                if (cbm.InEditMode)
                {
                    cbm.Cancel();
                }

                log.Fatal("Unable to add note to material.", ex);

                throw;
            }

            FillData();

            ctrl.textBoxTA.Focus();
        }

        private void MenuItemClose_Click(object sender, EventArgs e)
        {
            FunctionArguments fc = new FunctionArguments();
            fc.Add("invalidated", false);

            if (this.IsDirty) // There might be unsaved data
            {
                // The dirty flag is cleared only on Yes. If the user answers No, the window
                // stays open and the next Close asks again.
                if (DisplayUserMessage(MSG_ONCLOSE, MessageBoxButtons.YesNo) == DialogResult.Yes)
                {
                    this.IsDirty = false;
                    this.OnFunctionCompletion(this, new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Canceled, fc));
                }
            }
            else
            {
                this.OnFunctionCompletion(this, new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Canceled, fc));
            }
        }

        #endregion

        #region TextBox event handlers

        private void tbTA_TextChanged(object sender, EventArgs e)
        {
            // Whitespace-only text counts as empty. IsDirty tracks only this note box, which is
            // what Close checks before discarding.
            if (((PrireRel.Controls.TextBox)sender).Text.Trim() != string.Empty)
            {
                this.IsDirty = true;
                this.MenuItemAdd.Enabled = true;
            }
            else
            {
                this.IsDirty = false;
                this.MenuItemAdd.Enabled = false;
            }
        }

        #endregion

        /// <summary>
        /// Approves each selected row that is not already approved, with a separate Edit/Commit per
        /// row. With several rows selected, approvals committed before a failure stay committed;
        /// only the open edit is cancelled before the rethrow. FillData runs even when nothing is
        /// selected.
        /// </summary>
        private void menuItemApprove_Click(object sender, EventArgs e)
        {
            ContinuationBusinessManager cbm = PrireRel.CybeTor.Journal.BM.BusinessManagers.continuationBusinessManager(patient);
            try
            {
                if (ctrl.listViewStatusHistory.SelectedItems.Count > 0)
                {
                    foreach (ListViewItem item in ctrl.listViewStatusHistory.SelectedItems)
                    {
                        if (!((MaterialStatusItem)item.Tag).isApproved)
                        {
                            cbm.Edit();
                            ((MaterialStatusItem)item.Tag).Approve(this.LoggedUserProfile.UserId);
                            cbm.Commit();
                        }
                    }
                }
                FillData();
                ctrl.textBoxTA.Focus();
            }
            catch
            {
                if (cbm.InEditMode)
                {
                    cbm.Cancel();
                }
                throw;
            }
        }

        private void buttonPrint_Click(object sender, EventArgs e)
        {
            // Prints the hosting window with the application style sheet. Nothing happens if the
            // screen has no wrapper window.
            Form form = this.WrapperWindow;

            if (form != null)
            {
                PrireRel.Framework.PrintTools.PrintForm(form, Statics.StyleSheetFileName);
            }
        }

        public override Size MaximumSize
        {
            get
            {
                // No maximum size.
                return new Size(9999, 9999);
            }
        }

        /// <summary>
        /// Logger named after this class. MenuItemAdd_Click uses it when a note commit fails.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
