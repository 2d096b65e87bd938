/*
 * Runs the intervention details screen for one intervention of one patient. startFunction(args)
 * requires both objects, creates the control, adds the Invalidate, Add, Close and Print commands,
 * enables approve and invalidate for dentists only, and then calls FillData to load the history
 * rows and merged notes. Typing a non-blank note marks the screen dirty and enables Add. Add,
 * approve and invalidate all change data through the patient's continuation business manager using
 * Edit then Commit, and Cancel on failure. Close and invalidate end the function and report
 * "invalidated" false or true to the caller.
 */
using PrireRel.CybeTor.Framework;
using System;
using System.Windows.Forms;
using System.Drawing;
using PrireRel.CybeTor.Data;
using PrireRel.General;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Properties;
using log4net;
using PrireRel.Data;
using PrireRel.Interfaces;
using PrireRel.Framework;
using InterventionStatusItem = PrireRel.CybeTor.Journal.BM.Model.Status.InterventionStatusItem;
using Statics = PrireRel.CybeTor.Framework.Statics;

namespace PrireRel.CybeTor.Journal.UI.InterventionProperties
{
	public class InterventionPropertiesUIP : ToolContextUIPBase
	{
		/// <summary>
		/// Stays null until startFunction(args) runs; OnUIPActivated uses it, so activation must
		/// come after that call.
		/// </summary>
		private InterventionPropertiesControl ctrl;
		private InterventionItem intervention;
		private IPatient patient;
        private CommandBase MenuItemInvalidate;
        private CommandBase MenuItemAdd;
        private CommandBase MenuItemClose;
        private CommandBase MenuItemPrint;

        private const String MSG_CONFIRM_INTERVENTION_INVALIDATE = "interventionPropertiesUIP.ConfirmInvalidate";

		#region Constructor
        public InterventionPropertiesUIP()
        {
            IsDirty   = false;
            FunctionID = "M17";
			FunctionName = "Fase detaljer";
            setModalLevel(enumWindowModal.None);
		}
		#endregion

		#region startFunction
        public override void startFunction()
        {
            // This screen cannot run without its intervention and patient, so the argument-less
            // entry point always throws.
            throw new System.NotSupportedException("M17:Intervention properties can not be invoked without initial arguments.");
        }

        public override void OnUIPActivated()
        {
            base.OnUIPActivated();
            ctrl.textBoxTA.Focus();
        }


        public override void startFunction(FunctionArguments args)
		{
			base.startFunction(args);
			// A missing key and a null value both raise the same ArgumentNullException. A value of
			// the wrong type fails earlier, at the cast.
			if (args.Contains("interventionItem"))
			{
				intervention = (InterventionItem)args["interventionItem"];
				if (intervention == null)
				{
					throw new ArgumentNullException("interventionItem", "M17 expects an InterventionItem to be passed in. But it was either null or not supplied.");
				}
			}
			else
			{
				throw new ArgumentNullException("interventionItem", "M17 expects an InterventionItem to be passed in. But it was either null or not supplied.");
			}

			if (args.Contains("patientObject"))
			{
				patient = (IPatient)args["patientObject"];
				if (patient == null)
				{
					throw new ArgumentNullException("patientObject", "M17 expects a patient object to be passed in. But it was either null or not supplied.");
				}
			}
			else
			{
				throw new ArgumentNullException("patientObject", "M17 expects a patient object to be passed in. But it was either null or not supplied.");
			}


			// Built only after both arguments have passed their checks.
			ctrl = new InterventionPropertiesControl();
			MainControl = ctrl;

			// Setup menu

			MenuItemCancel = null;
			MenuItemApply = null;
			MenuItemOK = null;

            MenuItemInvalidate = new CommandBase("&Fejlmarker");
            MenuItemInvalidate.TabIndex = 10;
            MenuItemInvalidate.MenuButtonHAlignment = ContentAlignment.MiddleLeft;
            MenuItemInvalidate.Click += new EventHandler(MenuItemInvalidate_Click);
            // In the CybeTor product the invalidate command is hidden; the dentist check further
            // down still sets its Enabled state.
            if (Product.IsCybeTor)
                MenuItemInvalidate.Visible = false;

			MenuItemAdd = new CommandBase("&Tilføj");
			MenuItemAdd.TabIndex = 11;
			// Stays disabled until tbTA_TextChanged sees non-blank input.
			MenuItemAdd.Enabled = false;
			MenuItemAdd.Click += new EventHandler(MenuItemAdd_Click);

			MenuItemClose = new CommandBase("&Luk");
			MenuItemClose.TabIndex = 12;
			MenuItemClose.Click += new EventHandler(MenuItemClose_Click);

            MenuItemPrint = new CommandBase("&Udskriv");
            AddDynamicMenuItem(MenuItemPrint);
            MenuItemPrint.Click += new System.EventHandler(buttonPrint_Click);

			// Escape runs the Close handler, including its unsaved-text confirmation.
			MenuItemEscapeKey = MenuItemClose;

			ctrl.menuItemApprove.Click += new EventHandler(menuItemApprove_Click);

            AddDynamicMenuItem(MenuItemInvalidate);
			AddDynamicMenuItem(MenuItemAdd);		
            AddDynamicMenuItem(MenuItemClose);

            // These settings override the designer's disabled approve item, so only the dentist
            // role can approve or invalidate.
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
			ctrl.textBoxTA.TextChanged += new System.EventHandler(this.tbTA_TextChanged);
			ctrl.InterventionName = intervention.Term;
			FillData();
		}
		#endregion

		#region Private methods

		/// <summary>
		/// Rebuilds the history list and notes from the intervention and clears the input box; the
		/// handlers call it again after each change they commit.
		/// </summary>
		private void FillData()
		{
			ctrl.listViewStatusHistory.Items.Clear();
			ctrl.textBoxCA.Clear();
			// Once the input box holds text, clearing it fires tbTA_TextChanged, which resets
			// IsDirty and disables Add.
			ctrl.textBoxTA.Clear();
			foreach (InterventionStatusItem stat in intervention.statusHistory)
			{
					// Get last field information
				String lastWrittenBy = string.Empty;
				if (stat.Documented != null)
				{
					// Produces "initials - short date short time" for whoever documented the
					// status; the row shows it in upper case.
					lastWrittenBy = ((DentistObject)DataManagerFactory.DentistDataManager.GetObjectByID(stat.Documented.UserId.ToString())).Initials
						+ " - " + stat.Documented.Date.ToShortDateString() + " " + stat.Documented.Date.ToShortTimeString();
				}

				String lastApprovedBy = string.Empty;
				if (stat.Decided != null)
				{
					lastApprovedBy = ((DentistObject)DataManagerFactory.DentistDataManager.GetObjectByID(stat.Decided.UserId.ToString())).Initials
						+ " - " + stat.Decided.Date.ToShortDateString() + " " + stat.Decided.Date.ToShortTimeString();
				}

				String esd = string.Empty;
				if (stat.ExpectedStart.HasValue)
				{
					esd = stat.ExpectedStart.ToString();
				}

				String duration = string.Empty;
				if (stat.ExpectedDuration.HasValue)
				{
					duration = DurationText(stat.ExpectedDuration.Value);
				}

				String dep = string.Empty;
				if (stat.Department.HasValue)
				{
					// An unknown department ID leaves the column empty instead of failing.
					ClinicObject dpo = (ClinicObject)DataManagerFactory.ClinicDataManager.GetObjectByID(stat.Department.Value.ToString());
					if (dpo != null)
						dep = dpo.ShortName;
				}
                // The string order must match the control's seven columns.
                ListViewItem item = new ListViewItem(new String[] { stat.Term, lastWrittenBy.ToUpper(), lastApprovedBy.ToUpper(), esd, duration, dep, stat.Priority.ToString() });
                
				// The Tag keeps the status item so menuItemApprove_Click can cast the selected row
				// back to it.
				item.Tag = stat;
				ctrl.listViewStatusHistory.Items.Add(item);
			}

			ctrl.textBoxCA.Text = JournalHelper.MergeJournalNotes(intervention);
		}

		/// <summary>
		/// Converts a duration in seconds into the closest larger unit (weeks -> minutes)
		/// </summary>
		internal String NormalizeDuration(ref Int32 duration)
		{
			String retVal;
			// Check if its a multiple of weeks
			if (duration > 60 * 60 * 24 * 7 && duration % (60 * 60 * 24 * 7) == 0)		// 7 days
			{
				retVal = "weeks";
				duration = (Int32)(1.0 * duration / (60 * 60 * 24 * 7));
			}
			// Check if its a multiple of days
			else if (duration > 60 * 60 * 24 && duration % (60 * 60 * 24) == 0)		// 1 day
			{
				retVal = "days";
				duration = (Int32)(1.0 * duration / (60 * 60 * 24));
			}
			// Check if its a multiple of hours
			else if (duration > 60 * 60 && duration % (60 * 60) == 0)		// 1 hour
			{
				retVal = "hours";
				duration = (Int32)(1.0 * duration / (60 * 60));
			}
			else
			{
				retVal = "minutes";
				duration = (Int32)(1.0 * duration / 60);
			}
			return retVal;
		}

		internal String DurationText(Int32 duration)
		{
			// Only this local copy is converted in place; the caller receives the combined text,
			// such as "2 weeks".
			Int32 dummyFixedDuration = duration;
			String unit = NormalizeDuration(ref dummyFixedDuration);
			return dummyFixedDuration + " " + unit;
		}

        bool IsDentist()
        {
            return LoggedUserProfile.IsInRole(enumUserRoles.Dentist);
        }
		#endregion

        #region Events
        private void MenuItemInvalidate_Click(object sender, EventArgs e)
        {
            // Only a Yes answer invalidates. The completion arguments then carry "invalidated"
            // true, which lets the caller tell this apart from a plain close.
            if (DialogResult.Yes == DisplayUserMessage(Resources.interventionPropertiesUIPConfirmInvalidate, MessageBoxButtons.YesNo))
            {
                ContinuationBusinessManager mgr = BusinessManagers.continuationBusinessManager(patient);
                mgr.Invalidate(intervention);
                FunctionArguments e2 = new FunctionArguments();
                e2.Add("invalidated", true);
                
                this.OnFunctionCompletion(this, new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Successful, e2));
            }

        }



		private void MenuItemAdd_Click(object sender, EventArgs e)
		{
			// The note goes on the intervention's Status inside an edit session. If Commit fails,
			// any open edit is cancelled, the error is logged and rethrown, and the list is not
			// refreshed.
			ContinuationBusinessManager mgr = BusinessManagers.continuationBusinessManager(patient);
			mgr.Edit();
			intervention.Status.Note = ctrl.textBoxTA.Text.Trim();
			try
			{
				mgr.Commit();
			}
			catch (Exception ex)
			{
				if (mgr.InEditMode)
				{
					mgr.Cancel();
				}
				log.Fatal("Unable to add note to intervention.", ex);
				throw;
			}

			// Refilling clears the input box, which resets IsDirty and disables Add again.
			FillData();
			ctrl.textBoxTA.Focus();

		}


		private void MenuItemClose_Click(object sender, EventArgs e)
		{
			FunctionArguments e2 = new FunctionArguments();
			e2.Add("invalidated", false);
			// IsDirty is cleared before the question. If the user answers No, the screen stays
			// open, and a second Close ends it without asking again.
			if (IsDirty)
			{
                IsDirty = false;
				if (DisplayUserMessage(Resources.interventionPropertiesUIPConfirmClose, MessageBoxButtons.YesNo) == DialogResult.Yes)
				{
					this.OnFunctionCompletion(this, new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Canceled, e2));
				}
			}
			else
			{
				this.OnFunctionCompletion(this, new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Canceled, e2));
			}
		}

		private void tbTA_TextChanged(object sender, System.EventArgs e)
		{
			// Input that is only whitespace counts as empty.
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

        private void menuItemApprove_Click(object sender, EventArgs e)
        {
			ContinuationBusinessManager mgr = BusinessManagers.continuationBusinessManager(patient);
			try
			{
				// Each selected item that is not yet approved gets its own Edit, Approve and
				// Commit, and items already approved are skipped. If one commit fails, the open
				// edit is cancelled and the error rethrown, but earlier commits stay.
				if (ctrl.listViewStatusHistory.SelectedItems.Count > 0)
				{
					foreach (ListViewItem item in ctrl.listViewStatusHistory.SelectedItems)
					{
                        if (!((InterventionStatusItem)item.Tag).isApproved)
                        {
                            mgr.Edit();
                            ((InterventionStatusItem)item.Tag).Approve(LoggedUserProfile.UserId);
                            mgr.Commit();
                        }
					}
				}
				FillData();
				ctrl.textBoxTA.Focus();
			}
			catch
			{
				if (mgr.InEditMode)
					mgr.Cancel();
				throw;
			}
		}


        private void buttonPrint_Click(object sender, EventArgs e)
        {
            // Printing is skipped when no wrapper window is present.
            Form wrapperWindow = WrapperWindow;
            if (wrapperWindow != null)
            {
                PrintTools.PrintForm(wrapperWindow, Statics.StyleSheetFileName);
            }
        }

		#endregion

		#region Properties

        public override System.Drawing.Size MaximumSize
        {
            get
            {
// ReSharper disable UseObjectOrCollectionInitializer
                Size size = new Size(int.MaxValue, int.MaxValue);
// ReSharper restore UseObjectOrCollectionInitializer
                size.Width = 9999;
                // The int.MaxValue start values are overwritten, so the cap is 9999 by 9999.
                size.Height = 9999;

                return size;
            }
        }

		#endregion

        /// <summary>
        /// Logger for this type, used by the Add handler when a commit fails.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger( System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
	}
}
