/*
 * Shows the status history and merged notes of one ResultItem for a patient, and lets the user add
 * a note, approve history entries or invalidate the item. startFunction must receive both
 * "resultItem" and "patientObject". It builds the ctrlSchemaDetails view, replaces the standard
 * OK/Apply/Cancel commands with three dynamic ones, sets approve and invalidate by the dentist
 * role, and calls FillData. Each change goes through the patient's ContinuationBusinessManager
 * between Edit and Commit, is cancelled on failure, and is followed by FillData. Closing and
 * invalidating end the function through OnFunctionCompletion with an "invalidated" flag.
 */
using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.Controls;
using PrireRel.General;
using PrireRel.Interfaces;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Properties;

namespace PrireRel.CybeTor.Journal.UI.SchemaDetails
{
    public class SchemaDetailsUIP : ToolContextUIPBase
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// The view, the item and the patient are set once in startFunction, and every handler
        /// below relies on them being non-null.
        /// </summary>
        private ctrlSchemaDetails ctrl;
        private ResultItem resultItem;
        private IPatient patient;

        /// <summary>
        /// Built in startFunction, so they are null until then.
        /// </summary>
        CommandBase MenuItemInvalidate;
        CommandBase MenuItemAdd;
        CommandBase MenuItemClose;

        public SchemaDetailsUIP()
        {
            IsDirty = false;
            FunctionID = "M567";
            FunctionName = "Schema - Detaljer";

            setModalLevel(enumWindowModal.None);
        }

        /// <summary>
        /// Refused because every handler needs the item and patient that only the argument overload
        /// supplies.
        /// </summary>
        public override void startFunction()
        {
            throw new NotSupportedException("M567: Schema Details can not be " +
                "invoked without initial arguments.");
        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);

            // A missing key and a null value throw the same ArgumentNullException; a value of
            // another type fails the cast with InvalidCastException instead.
            if (args.Contains("resultItem"))
            {
                resultItem = (ResultItem)args["resultItem"];
                if (resultItem == null)
                    throw new ArgumentNullException("resultItem",
                        "M567 expects a ResultItem to be passed in. But it was either " +
                        "null or not supplied.");
            }
            else
                throw new ArgumentNullException("resultItem",
                    "M567 expects a ResultItem to be passed in. But it was either " +
                    "null or not supplied.");

            if (args.Contains("patientObject"))
            {
				patient = (IPatient)args["patientObject"];
                if (patient == null)
                    throw new ArgumentNullException("patientObject",
                        "M567 expects a patient object to be passed in. But it was either " +
                        "null or not supplied.");
            }
            else
                throw new ArgumentNullException("patientObject",
                    "M567 expects a patient object to be passed in. But it was either " +
                    "null or not supplied.");


            // The view is created only after both arguments pass, so a failed start builds no UI.
            ctrl = new ctrlSchemaDetails();
            MainControl = ctrl;

            // deactivate std 'OK' command
            MenuItemCancel = null;
            MenuItemApply = null;
            // Clearing the standard commands leaves the three dynamic commands below as the only
            // ones.
            MenuItemOK = null;


            //------ fejlmarker
            MenuItemInvalidate = new CommandBase("&Fejlmarker");
            MenuItemInvalidate.TabIndex = 10;
            MenuItemInvalidate.MenuButtonHAlignment = ContentAlignment.MiddleLeft;
            MenuItemInvalidate.Click += new EventHandler(MenuItemInvalidate_Click);
            // Created hidden; the role check below changes only Enabled, not Visible.
            MenuItemInvalidate.Visible = false;

            //------ tilføj
            MenuItemAdd = new CommandBase("&Tilføj");
            MenuItemAdd.TabIndex = 11;
            // Stays disabled until tbTA_TextChanged sees non-blank text.
            MenuItemAdd.Enabled = false;
            MenuItemAdd.Click += new EventHandler(MenuItemAdd_Click);

            //------ luk
            MenuItemClose = new CommandBase("&Luk");
            MenuItemClose.TabIndex = 12;
            MenuItemClose.Click += new EventHandler(MenuItemClose_Click);

            //------ escape ---- luk
            MenuItemEscapeKey = MenuItemClose;

            //----- contextmenu
            ctrl.menuItemApprove.Click += new EventHandler(menuItemApprove_Click);

            AddDynamicMenuItem(MenuItemInvalidate);
            AddDynamicMenuItem(MenuItemAdd);
            AddDynamicMenuItem(MenuItemClose);

            // Only the dentist role can approve history rows or invalidate; any other user gets
            // both disabled.
            if (IsDentist() == false)
            {
                ctrl.menuItemApprove.Enabled = false;
                MenuItemInvalidate.Enabled = false;
            }
            else
            {
                ctrl.menuItemApprove.Enabled = true;
                MenuItemInvalidate.Enabled = true;
            }

            //textmodule
            ctrl.textBoxTA.Enabled = true;
            // Hooked before FillData, so clearing a non-empty input box in FillData also resets
            // IsDirty and disables the add command.
            ctrl.textBoxTA.TextChanged += new EventHandler(tbTA_TextChanged);

            // If reading Term throws, the exception message is shown in the label and the start
            // goes on.
            try
            {
                ctrl.DiagnoseName = resultItem.Term;
            }
            catch (Exception ex)
            {
                ctrl.DiagnoseName = ex.Message;
            }

            //fyld data 
            FillData();
        }

        private bool IsDentist()
        {
            if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
                return true;
            else
                return false;
        }

        /// <summary>
        /// Always completes as Canceled with invalidated=false; with unsaved input it first asks,
        /// and on No the window stays open.
        /// </summary>
        private void MenuItemClose_Click(object sender, EventArgs e)
        {
            FunctionArguments arguments = new FunctionArguments();
            arguments.Add("invalidated", false);

            if (IsDirty)
            {
                IsDirty = false;
                if (DisplayUserMessage(Resources.diagnosePropertiesUIPConfirmClose, MessageBoxButtons.YesNo) == DialogResult.Yes)
                    OnFunctionCompletion(this, new FunctionCompleteEventArgs(
                        PrireRel.CybeTor.Framework.enumFunctionCompletionStatus.Canceled, arguments));
            }
            else
                OnFunctionCompletion(this, new FunctionCompleteEventArgs(
                    PrireRel.CybeTor.Framework.enumFunctionCompletionStatus.Canceled, arguments));
        }

        /// <summary>
        /// Writes the trimmed input as the status note, commits it, then refreshes. On a failed
        /// Commit a pending edit is cancelled, the error is logged as fatal and rethrown, so
        /// FillData does not run and the input is kept.
        /// </summary>
        private void MenuItemAdd_Click(object sender, EventArgs e)
        {
            ContinuationBusinessManager bm = BusinessManagers.continuationBusinessManager(patient);
            bm.Edit();

            resultItem.Status.Note = ctrl.textBoxTA.Text.Trim();

            try
            {
                bm.Commit();
            }
            catch (Exception ex)
            {
                if (bm.InEditMode)
                    bm.Cancel();

                log.Fatal("Unable to add note to diagnose.", ex);

                // re-throw exception
                throw;
            }

            // FillData clears the input box, which through TextChanged sets IsDirty to false and
            // disables this command again.
            FillData();

            ctrl.textBoxTA.Focus();
        }

        /// <summary>
        /// Only on Yes is the item invalidated and the function completed as Successful with
        /// invalidated=true; on No nothing changes.
        /// </summary>
        private void MenuItemInvalidate_Click(object sender, EventArgs e)
        {
            if (DisplayUserMessage(Resources.diagnosePropertiesUIPConfirmInvalidate, MessageBoxButtons.YesNo) == DialogResult.Yes)
            {

                ContinuationBusinessManager bm = BusinessManagers.continuationBusinessManager(patient);
                bm.Invalidate(resultItem);

                FunctionArguments arguments = new FunctionArguments();
                arguments.Add("invalidated", true);

                OnFunctionCompletion(this, new FunctionCompleteEventArgs(
                    PrireRel.CybeTor.Framework.enumFunctionCompletionStatus.Successful, arguments));
            }
        }

        /// <summary>
        /// Whitespace-only input counts as empty: "   " trims to "" so IsDirty stays false and the
        /// add command stays disabled. The cast expects the sender to be a
        /// PrireRel.Controls.TextBox.
        /// </summary>
        private void tbTA_TextChanged(object sender, EventArgs e)
        {
            if (((PrireRel.Controls.TextBox)sender).Text.Trim() != string.Empty)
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

        public override void OnUIPActivated()
        {
            base.OnUIPActivated();

            // Puts the cursor in the input box each time the window is activated.
            ctrl.textBoxTA.Focus();
        }

        /// <summary>
        /// Approves only the selected rows whose ResultStatusItem is not yet approved, each in its
        /// own Edit/Commit. With three rows selected and the second failing, the first stays
        /// committed, the open edit is cancelled and the exception is rethrown.
        /// </summary>
        private void menuItemApprove_Click(object sender, EventArgs e)
        {
            ContinuationBusinessManager bm = BusinessManagers.continuationBusinessManager(patient);

            try
            {
                if (ctrl.listViewStatusHistory.SelectedItems.Count > 0)
                {
                    foreach (ListViewItem item in ctrl.listViewStatusHistory.SelectedItems)
                    {
                        // Tag holds the ResultStatusItem that FillData stored on the row.
                        if (((ResultStatusItem)item.Tag).isApproved == false)
                        {
                            bm.Edit();
                            ((ResultStatusItem)item.Tag).Approve(LoggedUserProfile.UserId);
                            bm.Commit();
                        }
                    }
                }

                // Runs even when nothing is selected, so the list and notes are reloaded either
                // way.
                FillData();

                ctrl.textBoxTA.Focus();
            }
            catch
            {
                if (bm.InEditMode)
                    bm.Cancel();

                throw;
            }
        }

        /// <summary>
        /// Rebuilds the view from resultItem: clears the list and both text boxes, then adds one
        /// row per status history entry and shows the merged journal notes.
        /// </summary>
        private void FillData()
        {
            //ryd data 
            ctrl.listViewStatusHistory.Items.Clear();
            ctrl.textBoxCA.Clear();
            ctrl.textBoxTA.Clear();

            //statushistorie
            foreach (ResultStatusItem item in resultItem.statusHistory)
            {
                //skrevet
                string documentedBy = string.Empty;
                // The writer's initials come from the dentist looked up by UserId and are followed
                // by the short date and time; a null Documented leaves the cell empty.
                if (item.Documented != null)
                    documentedBy = (((DentistObject)DataManagerFactory.DentistDataManager.GetObjectByID(
                        item.Documented.UserId.ToString()))).Initials
                        + " - " + item.Documented.Date.ToShortDateString() + " "
                        + item.Documented.Date.ToShortTimeString();

                //godkendt
                string approvedBy = string.Empty;
                if (item.Decided != null)
                    approvedBy = (((DentistObject)DataManagerFactory.DentistDataManager.GetObjectByID(
                        item.Decided.UserId.ToString()))).Initials
                    + " - " + item.Decided.Date.ToShortDateString() + " "
                    + item.Decided.Date.ToShortTimeString();

                // Cells are Term, writer and approver, with the last two upper-cased, e.g. "ab -
                // <date> <time>" shows as "AB - <DATE> <TIME>".
                ListViewItem listItem = new ListViewItem(new string[] { item.Term, //Status
                                                                        documentedBy.ToUpper(), //Skrevet
                                                                        approvedBy.ToUpper() //Behandler
                                                                      });
                // The approve handler reads the status item back from this Tag.
                listItem.Tag = item;
                ctrl.listViewStatusHistory.Items.Add(listItem);
            }

            //notefelt
            ctrl.textBoxCA.Text = JournalHelper.MergeJournalNotes(resultItem);
        }

        public override Size MaximumSize
        {
            get
            {
                // A fixed 9999 x 9999 bound on how far the window can be resized.
                return new Size(9999, 9999);
            }
        }
    }
}
