/*
 * Shows one diagnose of one patient in a non-modal window, where a dentist can approve status
 * entries and mark the diagnose as invalid, and any user can add a note. startFunction must run
 * first: it checks the two required arguments, builds the control and menu items, and fills the
 * lists. Each later action goes through the patient's ContinuationBusinessManager and then calls
 * FillData again so that the list and notes show the stored state. IsDirty follows whether the
 * input box holds non-blank text, and closing asks for confirmation only while it is set. Closing
 * and invalidating both end the function with an "invalidated" flag that tells the caller which
 * one happened.
 */
#region Using directives

using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

using log4net;

using PrireRel.Data;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.Interfaces;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Properties;
using Statics = PrireRel.CybeTor.Framework.Statics;

#endregion

namespace PrireRel.CybeTor.Journal.UI.DiagnoseProperties
    {
    /// <summary>
    /// Shows the details of a diagnose and lets the user add notes, approve statuses and invalidate the diagnose.
    /// </summary>
    public class DiagnosePropertiesUIP : ToolContextUIPBase
        {
        #region Variables
        /// <summary>
        /// Created in startFunction, so every handler below assumes startFunction has run.
        /// </summary>
        private ctrlDiagnosePropertiesUI ctrl = null;
        /// <summary>
        /// The diagnose being shown; startFunction sets it and never leaves it null.
        /// </summary>
        DiagnoseItem diagnose;
         /// <summary>
         /// Used only to get the patient's ContinuationBusinessManager for saving changes.
         /// </summary>
         IPatient patient = null;
        private CommandBase MenuItemInvalidate;
        private CommandBase MenuItemAdd;
        private CommandBase MenuItemClose;
        private CommandBase MenuItemPrint;
        private CommandBase MenuItemPhrases;

        #endregion

        #region Constructor
        /// <summary>
        /// Only identity and window mode are set here; the window content waits for startFunction,
        /// because it needs the arguments.
        /// </summary>
        public DiagnosePropertiesUIP()
            {
            IsDirty = false;

            FunctionID = "M18";
            FunctionName = "Årsag - Detaljer";
            setModalLevel
            	(
            		enumWindowModal.None
            	);
            }

        public override void startFunction()
            {
            // This function always needs a diagnose and a patient, so starting it without
            // arguments is refused.
            throw new NotSupportedException("M18:Diagnose properties can not be invoked without initial arguments.");
            }

        /// <summary>
        /// Both "diagnoseItem" and "patientObject" are required. A missing key or a null value
        /// throws ArgumentNullException, and a value of the wrong type fails on the cast.
        /// </summary>
        public override void startFunction(FunctionArguments args)
            {
            base.startFunction(args);

            #region Verify input arguments
            if (args.Contains("diagnoseItem"))
                {
            	diagnose = (DiagnoseItem)args["diagnoseItem"];
                if (diagnose == null)
                    {
                    throw new ArgumentNullException("diagnoseItem", "M18 expects a DiagnoseItem to be passed in. But it was either null or not supplied.");
                    }
                }
            else
                {
                throw new ArgumentNullException("diagnoseItem", "M18 expects a DiagnoseItem to be passed in. But it was either null or not supplied.");
                }

            if (args.Contains("patientObject"))
                {
                patient = (IPatient) args["patientObject"];
                if (patient == null)
                    {
                    throw new ArgumentNullException("patientObject", "M18 expects a patient object to be passed in. But it was either null or not supplied.");
                    }
                }
            else
                {
                throw new ArgumentNullException("patientObject", "M18 expects a patient object to be passed in. But it was either null or not supplied.");
                }
            #endregion

            //Initiate Main Control
            ctrl = new ctrlDiagnosePropertiesUI();
            MainControl = ctrl;

            // Disable default menu items
            MenuItemCancel = null;
            // The standard OK, Apply and Cancel buttons are removed and replaced by the custom
            // menu items created below.
            MenuItemApply = null;
            MenuItemOK = null;

            //Initiate menu items
            MenuItemInvalidate = new CommandBase("&Fejlmarker");
            MenuItemInvalidate.TabIndex = 10;
            MenuItemInvalidate.MenuButtonHAlignment = ContentAlignment.MiddleLeft;
            MenuItemInvalidate.Click += new EventHandler(MenuItemInvalidate_Click);
            MenuItemInvalidate.Visible = false; // By default this menu item is invisible.
                                                // Initiate MenuItemAdd
            MenuItemAdd = new CommandBase("&Tilføj");
            MenuItemAdd.TabIndex = 11;
            MenuItemAdd.Enabled = false; // Initialy this menu item is disabled
            MenuItemAdd.Click += new EventHandler(MenuItemAdd_Click);

            // Initiate MenuItemClose
            MenuItemClose = new CommandBase("&Luk");
            MenuItemClose.TabIndex = 12;
            MenuItemClose.Click += new EventHandler(MenuItemClose_Click);

            // Initiate MenuItemPhrases
            MenuItemPhrases = new CommandBase("&Fraser");
            // Phrases and Print are added to the menu here, before the other three items, which
            // are added after the approve handler is wired.
            AddDynamicMenuItem(MenuItemPhrases);
            MenuItemPhrases.TabIndex = 9;
            MenuItemPhrases.Click += new EventHandler(this.buttonPhrases_Click);

            // Initiate MenuItemPrint
            MenuItemPrint = new CommandBase("&Udskriv");
            AddDynamicMenuItem(MenuItemPrint);
            MenuItemPrint.TabIndex = 10;
            MenuItemPrint.Click += new EventHandler(buttonPrint_Click);

            // Pressing Escape runs the same handler as Close, so the unsaved-note confirmation
            // applies there too.
            MenuItemEscapeKey = MenuItemClose;

            ctrl.menuItemApprove.Click += new EventHandler(menuItemApprove_Click);

            AddDynamicMenuItem(MenuItemInvalidate);
            AddDynamicMenuItem(MenuItemAdd);
            AddDynamicMenuItem(MenuItemClose);

            // Only users in the Dentist role can approve statuses or invalidate the diagnose;
            // everyone else gets both actions disabled.
            if (!IsDentist())
                {
                ctrl.menuItemApprove.Enabled = false;
                MenuItemInvalidate.Enabled = false;
                }
            else
                {
                ctrl.menuItemApprove.Enabled = true;
                MenuItemInvalidate.Enabled = true;
                }

            ctrl.textBoxTA.Enabled = true;
            // The handler is attached before FillData, so clearing the input box there already
            // goes through tbTA_TextChanged.
            ctrl.textBoxTA.TextChanged += new EventHandler(tbTA_TextChanged);

            // Initiate the DiagnoseItem
            ctrl.DiagnoseName = diagnose.Term;

            // Populate datafields.
            FillData();
            }

        private bool IsDentist()
            {
            return base.LoggedUserProfile.IsInRole(enumUserRoles.Dentist);
            }

        #endregion

        #region IUIProcess Members
        #region Menu Item Event Handlers
        /// <summary>
        /// The "invalidated" flag is false on this path, so the caller can tell a plain close from
        /// an invalidation.
        /// </summary>
        private void MenuItemClose_Click(object sender, EventArgs e)
            {
            var args = new FunctionArguments();
            args.Add("invalidated", false);

            // This is the first time that the button is clicked
            if (IsDirty)
                {
                // After confirmation, close down window
                IsDirty = false; // Prevent the confirmation twice

                if (DisplayUserMessage(Resources.diagnosePropertiesUIPConfirmClose, MessageBoxButtons.YesNo) == DialogResult.Yes)
                    {
                    OnFunctionCompletion(
                            this,
                            new FunctionCompleteEventArgs(
                                enumFunctionCompletionStatus.Canceled,
                                args));
                }
                }
            else
                {
                // No further questions, close window
                OnFunctionCompletion(this, new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Canceled, args));
                }
            }

        /// <summary>
        /// Writes the trimmed input text as the status note of the diagnose inside an Edit/Commit
        /// pair on the patient's business manager.
        /// </summary>
        private void MenuItemAdd_Click(object sender, EventArgs e)
            {
            ContinuationBusinessManager cbm = BusinessManagers.continuationBusinessManager(patient);

            cbm.Edit();
            diagnose.Status.Note = ctrl.textBoxTA.Text.Trim(); //i.e.termNote

            try
                {
                cbm.Commit();
                }
            catch (Exception exception)
                {
                // If the commit fails, any open edit is cancelled so the manager does not stay in
                // edit mode; the error is then logged and rethrown.
                if (cbm.InEditMode)
                    {
                    cbm.Cancel();
                    }
                log.Fatal("Unable to add note to diagnose.", exception);
                throw;
                }

            // Refreshing clears the input box. That raises TextChanged, which resets IsDirty and
            // disables Add again until new text is typed.
            FillData();
            ctrl.textBoxTA.Focus();
            }

        /// <summary>
        /// After confirmation, invalidates the diagnose and every linked intervention that belongs
        /// to no other diagnose, then ends the function as successful with "invalidated" set to
        /// true.
        /// </summary>
        private void MenuItemInvalidate_Click(object sender, EventArgs e)
            {
            if (DisplayUserMessage(Resources.diagnosePropertiesUIPConfirmInvalidate, MessageBoxButtons.YesNo) == DialogResult.Yes)
                {
                ContinuationBusinessManager cbm = BusinessManagers.continuationBusinessManager(patient);

                // All intervention, that is only related to the diagnose,
                // must also become false in the GEPJ & GJA registers
                InterventionCollection linkedIntervension = new InterventionCollection(null);
                linkedIntervension.AddRange(diagnose.Interventions);
                foreach (InterventionItem ii in linkedIntervension)
                    {
                    bool remove = false;
                    foreach (DiagnoseItem di in ii.Diagnoses)
                        {
                        // An intervention is kept if any of its diagnoses has a different GepjId.
                        // For example, an intervention linked to diagnoses with GepjId 5 and 7
                        // survives when 5 is invalidated, while one linked only to 5 (or to no
                        // diagnose) is invalidated.
                        if (di.GepjId != diagnose.GepjId)
                            {
                            remove = true;
                            break;
                            }
                        }
                    if (remove == false)
                        {
                        cbm.Invalidate(ii);
                        }
                    }

                // Invalidate diagnose in GEPJ register
                cbm.Invalidate(diagnose);

                FunctionArguments args = new FunctionArguments();
                args.Add("invalidated", true);

                OnFunctionCompletion(this, new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Successful, args));
                }
            }

        /// <summary>
        /// Whitespace-only text counts as empty, so a note made only of spaces can't be added and
        /// doesn't trigger the close confirmation.
        /// </summary>
        private void tbTA_TextChanged(object sender, EventArgs e)
            {
            if (((TextBox)sender).Text.Trim() != string.Empty)
                {
                IsDirty = true;
                MenuItemAdd.Enabled = true;
                }
            else
                {
                IsDirty = false;
                MenuItemAdd.Enabled = false;
                }
            }

        /// <summary>
        /// Focus goes back to the note input box every time the window is activated, not only when
        /// it first opens.
        /// </summary>
        public override void OnUIPActivated()
            {
            base.OnUIPActivated();

            ctrl.textBoxTA.Focus();
            }

        /// <summary>
        /// Approving the selected status entries of the diagnose
        /// </summary>
        private void menuItemApprove_Click(object sender, EventArgs e)
            {
            // Each selected status that is not yet approved gets its own Edit, Approve and Commit,
            // so approvals committed before a failure remain stored. Statuses already approved are
            // skipped.
            ContinuationBusinessManager cbm = BusinessManagers.continuationBusinessManager(patient);

            try
                {
                if (ctrl.listViewStatusHistory.SelectedItems.Count > 0)
                    {
                    foreach (ListViewItem lvi in ctrl.listViewStatusHistory.SelectedItems)
                        {
                        if (((DiagnoseStatusItem)lvi.Tag).isApproved == false)
                            {
                            cbm.Edit();

                            ((DiagnoseStatusItem)lvi.Tag).Approve(LoggedUserProfile.UserId);

                            cbm.Commit();
                            }
                        }

                    }

                // Update Listview with latest statuses
                FillData();
                ctrl.textBoxTA.Focus();
                }
            catch
                {
                if (cbm.InEditMode)
                    {
                    cbm.Cancel();
                    }

                // The exception is passed on after any open edit is cancelled; the list is not
                // refreshed on this path.
                throw;
                }
            }

        /// <summary>
        /// Fills the status history and the merged notes of the diagnose.
        /// </summary>
        private void FillData()
            {
            // Rebuilds the view from the diagnose: one row per status history entry, plus the
            // merged journal notes in the read-only box. The input box is emptied as well.
            ctrl.listViewStatusHistory.Items.Clear();
            ctrl.textBoxCA.Clear();
            ctrl.textBoxTA.Clear();

            foreach (DiagnoseStatusItem dsi in diagnose.statusHistory)
                {
                string _documentedBy = string.Empty;
                string _approvedBy = string.Empty;

                if (dsi.Documented != null)
                    {
                    // The user who documented the entry is shown by initials, date and time, then
                    // upper-cased: initials "ab" become "AB - <short date> <short time>". A
                    // missing entry leaves the column empty.
                    _documentedBy = ((DentistObject)DataManagerFactory.DentistDataManager.GetObjectByID(dsi.Documented.UserId.ToString())).Initials
                                    + " - " + dsi.Documented.Date.ToShortDateString() + " " + dsi.Documented.Date.ToShortTimeString();
                    }

                if (dsi.Decided != null)
                    {
                    _approvedBy = ((DentistObject)DataManagerFactory.DentistDataManager.GetObjectByID(dsi.Decided.UserId.ToString())).Initials
                                    + " - " + dsi.Decided.Date.ToShortDateString() + " " + dsi.Decided.Date.ToShortTimeString();
                    }

                ListViewItem li = new ListViewItem(new string[] { dsi.Term, _documentedBy.ToUpper(), _approvedBy.ToUpper(), dsi.Priority.ToString() });
                // The status object is stored on the row so that the approve handler can get it
                // back from the selected rows.
                li.Tag = dsi;
                ctrl.listViewStatusHistory.Items.Add(li);
                }

            ctrl.textBoxCA.Text = JournalHelper.MergeJournalNotes(diagnose);
            }

        private void buttonPrint_Click(object sender, EventArgs e)
            {
            Form form = WrapperWindow;
            if (form != null)
                {
                // Removes the "[function id] " prefix from the window title for the printout, so a
                // title such as "[M18] X" prints as "X".
                string formText = System.Text.RegularExpressions.Regex.Replace(form.Text, @"\[" + FunctionID + @"\] ", "");
                PrintTools.PrintForm(form, Statics.StyleSheetFileName, formText);
                }
            }
        #endregion

        public override Size MaximumSize
            {
            get
                {
                // A very large limit, so the window can be enlarged to any practical screen size.
                return new Size(9999, 9999);
                }
            }

        #region Event Handlers
        /// <summary>
        /// Opens the phrase picker (M71). Its result comes back asynchronously through OnM71Return.
        /// </summary>
        private void buttonPhrases_Click(object sender, System.EventArgs e)
            {
            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs(
                    "M71",
                    true,
                    new UIPCallBackDelegate(this.OnM71Return),
                    null);

            OnFunctionLaunchRequest(this, args);
            }

        /// <summary>
        /// Only a successful return with a non-empty "phrase" changes the input box. Paste inserts
        /// the phrase at the caret, replacing any selected text, and raises TextChanged so that Add
        /// becomes enabled.
        /// </summary>
        private void OnM71Return(FunctionCompleteEventArgs returnValues)
            {
            if (returnValues.CompletionStatus == enumFunctionCompletionStatus.Successful)
                {
                string sValue = (string)returnValues.ReturnValues["phrase"];
                if (!string.IsNullOrEmpty(sValue))
                    {
                    ctrl.textBoxTA.Paste(sValue);
                    }
                }
            }
        #endregion

        #endregion

        /// <summary>
        /// One shared logger per class, named after the declaring type.
        /// </summary>
        private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        } // public class
    } // namespace
