/*
 * Runs the poche chart as a function in the patient journal context. startFunction builds
 * ctrlPocheSchema, hands the patient and intervention to the combined diagram, and subscribes to
 * menu clicks and to data manager events before the diagrams are initialized. The IsDirty flag,
 * the Save and Approve menu states and CurrentResultItem follow the data manager's active data
 * set. Every route that changes the shown result (environment notification, save, dynamic load)
 * goes through OnResultItemChange, which may ask the user before discarding edits and then selects
 * the result in the data manager. The dynamic schema methods identify a data set by its date
 * written as text.
 */
using System;
using System.Windows.Forms;

using PrireRel;
using PrireRel.Framework;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;


namespace PrireRel.CybeTor.Journal.UI.PocheSchema
{	
	public class PocheSchemaUIP : PatientJournalContextUIPBase, IDynamicSchemaUIP
	{
		private const string MSG_ONCLOSE = "patientDataUIP.queryClose";
		private	ctrlPocheSchema	ctrl;

		/// <summary>
		/// Sets the function id and name and wraps the function in the patient journal context.
		/// </summary>
		public PocheSchemaUIP()
		{
			FunctionID   = "M4003";
			FunctionName = "Poche Skema";
			setWrappingContext(enumUIPContext.PatientJournal);
		}

		#region Base class Implementation/override

		/// <summary>
		/// Implementation of abstract member of UIPBase
		/// </summary>
		/// <returns>bool value, true if OK to close else false</returns>
		public override bool QueryClose()
		{
			// With unsaved changes, Yes saves and closes, No drops the changes and closes, and
			// Cancel keeps the window open.
			if (IsDirty)
			{
				switch (DisplayUserMessage(MSG_ONCLOSE, MessageBoxButtons.YesNoCancel))
				{
					case DialogResult.Yes:
						OnSave();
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

		public override void startFunction()
		{
			openTest();
		}

		/// <summary>
		/// Looks up patients with a single-field filter, then starts the function with the first
		/// match and the first intervention of that patient's continuation manager; an empty result
		/// makes res[0] throw.
		/// </summary>
		private void openTest()
		{
			System.Collections.ArrayList res = (DataManagerFactory.PatientDataManager.GetDataList(new PrireRel.Data.Filters.SingleFieldFilter("cpr", "0101001234")).ToArrayList());
			
			FunctionArguments func = new FunctionArguments();
			func["patientObject"] = res[0];
			
			ContinuationBusinessManager continuationBM = BusinessManagers.continuationBusinessManager(((PrireRel.Interfaces.IPatient)(res[0])));
			func[CONST_INTERVENTION_OBJECT_KEY] = continuationBM.Interventions[0];
			startFunction(func);
		}

		/// <summary>
		/// If the start function requires arguments/variables, they must be
		/// packaged in this class.  The FunctionArguments will be passed to StartFunction
		/// from UIService in the requested Framework.
		/// </summary>
		/// <param name="args"></param>
		public override void startFunction(FunctionArguments args)
		{
		  	// The base call runs first because it sets PatientObject from args, which is checked
		  	// next.
		  	base.startFunction(args);

			if (PatientObject == null)
				throw new UnableToStartUIPException("M4003 requires a patientObject");
			
			ctrl = new ctrlPocheSchema();
			MainControl = ctrl;

			ctrl.combinePocheDiagram1.Patient = PatientObject;
			ctrl.combinePocheDiagram1.Intervention =(InterventionItem) args[CONST_INTERVENTION_OBJECT_KEY];

			ctrl.combinePocheDiagram1.Initialize(this.PatientObject);

			MenuItemSave.Click +=new EventHandler(MenuItemSave_Click);
			MenuItemPrint.Click +=new EventHandler(MenuItemPrint_Click);
			MenuItemApprove.Click +=new EventHandler(MenuItemApprove_Click);
			MenuItemClose.Click +=new EventHandler(MenuItemClose_Click);

			// Approve and Save start disabled; the data manager events and the dirty-state handler
			// turn them on when they apply.
			MenuItemApprove.Enabled = false;

			// These handlers are subscribed before InitDiagrams, so events raised while the
			// diagrams load are already handled.
			ctrl.combinePocheDiagram1.PocheDataManager.ActiveDataSetChanged +=new EventHandler(PocheDataManager_ActiveDataSetChanged);
			ctrl.combinePocheDiagram1.PocheDataManager.DirtyStateChanged +=new EventHandler(PocheDataManager_DirtyStateChanged);

			MenuItemSave.Enabled =false;
			DirtyStateChanged +=new EventHandler(PocheSchemaUIP_DirtyStateChanged);

			ctrl.combinePocheDiagram1.InitDiagrams();

			// Opened for a saved result (e.g. from the Skemaer list), the chart shows that result.
			if (CurrentResultItem != null)
				InitializeUI(CurrentResultItem);
		}


		/// <summary>
		/// Disposes the main control too unless it is already disposed.
		/// </summary>
		public override void Dispose()
		{
			base.Dispose ();

			if (MainControl != null && !MainControl.IsDisposed)
				MainControl.Dispose();
		}


		#endregion /* Base class Implementation/override */

		#region Eventhandling

		#region PocheDataManager_DirtyStateChanged
		private void PocheDataManager_DirtyStateChanged(object sender, EventArgs e)
		{
			try
			{
				// Reads the active data set's flag; an exception, such as when no data set is
				// active, is written to the console and IsDirty is left as it was.
				IsDirty = ctrl.combinePocheDiagram1.PocheDataManager.ActiveDataSet.IsDirty;
			}
			catch(Exception exc)
			{
				Console.Write(exc);
			}
		}
		#endregion

		#region MenuItemSave_Click
		private void MenuItemSave_Click(object sender, EventArgs e)
		{
			this.OnSave();
		}

		/// <summary>
		/// After saving, the result of the active data set's parent, or null if there is none, is
		/// shown and used to set the Approve menu state.
		/// </summary>
		private void OnSave()
		{
			this.ctrl.combinePocheDiagram1.SavePoche();
			this.IsDirty   = false;
			ResultItem ri = null;
			if( ctrl.combinePocheDiagram1.PocheDataManager.ActiveDataSet != null && ctrl.combinePocheDiagram1.PocheDataManager.ActiveDataSet.Parent!=null)
				ri = ctrl.combinePocheDiagram1.PocheDataManager.ActiveDataSet.Parent.Result;

			this.OnResultItemChange(ri);
		}
		#endregion

		#region MenuItemPrint_Click
		private void MenuItemPrint_Click(object sender, EventArgs e)
		{
			// Prints only when the function is shown in a wrapper window.
			Form f = this.WrapperWindow;
			if(f!=null)
				PrintTools.PrintForm(f,PrireRel.CybeTor.Framework.Statics.StyleSheetFileName);
		}
		#endregion

		#region MenuItemApprove_Click
		private void MenuItemApprove_Click(object sender, EventArgs e)
		{
			// Approval is written through the continuation manager's Edit and Commit around the
			// status change, and only for a current result that is not yet approved.
			if(CurrentResultItem!=null && !CurrentResultItem.Status.isApproved)
			{	
				ContinuationBusinessManager cBM = BusinessManagers.continuationBusinessManager(this.PatientObject);
				cBM.Edit();
				CurrentResultItem.Status.Approve(LoggedUserProfile.UserId);
				cBM.Commit();
			}
		}
		#endregion

		#region MenuItemClose_Click
		private void MenuItemClose_Click(object sender, EventArgs e)
		{
			if(QueryClose())
				this.Close();
		}
		#endregion

		#region PocheDataManager_ActiveDataSetChanged

		private void PocheDataManager_ActiveDataSetChanged(object sender, EventArgs e)
		{

			// The active data set's date is the key used to find its data object and result in
			// RIDM.
			DateTime ri = ctrl.combinePocheDiagram1.PocheDataManager.ActiveDataSet.Date.Value;
			
			PrireRel.CybeTor.Journal.UI.PocheSchema.Data.PocheDataObject pdo = ctrl.combinePocheDiagram1.PocheDataManager.RIDM.Find(ri);
			if(pdo !=null)
			{
				ResultItem resultItem = pdo.Result;
				this.CurrentResultItem = resultItem;
				
				// Approve is enabled only for an unapproved result when the user is a dentist.
				if(resultItem!=null && !resultItem.Status.isApproved && this.LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
					MenuItemApprove.Enabled = true;
				else
					MenuItemApprove.Enabled = false;


				// A new, unsaved data set counts as dirty, which also enables Save through the
				// dirty-state handler.
				IsDirty = ctrl.combinePocheDiagram1.PocheDataManager.IsNewDataSet();
			}
		}
		#endregion

		#region IsDirty
		private void PocheSchemaUIP_DirtyStateChanged(object sender, EventArgs e)
		{
			// Save is enabled exactly while there are unsaved changes.
			this.MenuItemSave.Enabled = IsDirty;
		}
		#endregion

		#endregion
		
		#region INotifiedUIP implementation
		/// <summary>
		/// Implementation of abstract member of UIPBase
		/// </summary>
		/// <param name="args"></param>
		public override void NotifyEnvironmentChange(FunctionArguments args)
		{
			// A missing or non-ResultItem argument becomes null, which clears the chart.
			ResultItem resultItem = args["newResultItem"] as ResultItem;
			OnResultItemChange(resultItem);
		}

		#endregion
		
		

		/// <summary>
		/// To enable observability this method should be called upon envionment change.
		/// </summary>
		/// <param name="ri"></param>
		private void OnResultItemChange(ResultItem ri)
		{
			// With no result, Approve is disabled and the chart is reset by selecting null.
			if(ri == null)
			{
				this.MenuItemApprove.Enabled = false;
				this.InitializeUI(null);
				return;
			}
			// Unsaved edits in a new data set are discarded only after the user confirms; Cancel
			// leaves the current result and chart as they are.
			if( this.ctrl.combinePocheDiagram1.PocheDataManager.IsNewDataSet())
			{
				if(this.ctrl.combinePocheDiagram1.PocheDataManager.ActiveDataSet.IsDirty	&&
					System.Windows.Forms.MessageBox.Show(this.MainControl,"Slet rettelser?","TASJA",MessageBoxButtons.OKCancel) == DialogResult.Cancel)
					return;
			}
			

			this.CurrentResultItem = ri;
			if(this.LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
				this.MenuItemApprove.Enabled = !ri.Status.isApproved;
			else
				this.MenuItemApprove.Enabled = false;
			InitializeUI(ri);

			
		}

		/// <summary>
		/// Initialize the user interface to reflect the passed ResultItem.
		/// </summary>
		/// <param name="ri">The result to visualize</param>
		private void InitializeUI(ResultItem ri)
		{
			ctrl.combinePocheDiagram1.PocheDataManager.SelectResultItem(ri);
		}

		#region IDynamicSchemaUIP Members

		/// <summary>
		/// Always reports valid, so the host never blocks on this schema.
		/// </summary>
		public bool DynamicIsValid()
		{
			return true;
		}

		/// <summary>
		/// An empty or null state does nothing; otherwise the state must match the date format
		/// exactly, and a parse failure is written to the console only.
		/// </summary>
		public void DynamicDataLoad(InterventionItem ii, ResultItem ri, string state)
		{
			try
			{
				if( (state != null) && (state != String.Empty))
				{
				
				System.DateTime dt = System.DateTime.ParseExact(state,"dd-MM-yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat);
				PrireRel.CybeTor.Journal.UI.PocheSchema.Data.PocheDataObject pdo = ctrl.combinePocheDiagram1.PocheDataManager.RIDM.Find(dt);
				
				// If no data object has that date, the current active data set stays and its
				// result is shown.
				if(pdo != null)
					ctrl.combinePocheDiagram1.PocheDataManager.ActiveDataSet = pdo.PatientPocheData;

				ResultItem rri = null;

				if( ctrl.combinePocheDiagram1.PocheDataManager.ActiveDataSet != null && ctrl.combinePocheDiagram1.PocheDataManager.ActiveDataSet.Parent!=null)
					rri = ctrl.combinePocheDiagram1.PocheDataManager.ActiveDataSet.Parent.Result;
				
				this.OnResultItemChange(rri);

				}
			}
			catch(Exception  exc)
			{

				Console.Write(exc);
			}
		}

		/// <summary>
		/// Saves only when there are unsaved changes; the clean state and result are then
		/// refreshed, so even an unchanged chart returns its date.
		/// </summary>
		public string DynamicDataSave(InterventionItem ii)
		{
			try
			{
				if(this.IsDirty)
					this.ctrl.combinePocheDiagram1.SavePoche();

				this.IsDirty   = false;
				ResultItem ri = null;
				if( ctrl.combinePocheDiagram1.PocheDataManager.ActiveDataSet != null && ctrl.combinePocheDiagram1.PocheDataManager.ActiveDataSet.Parent!=null)
						ri = ctrl.combinePocheDiagram1.PocheDataManager.ActiveDataSet.Parent.Result;

				this.OnResultItemChange(ri);
				
				
				DateTime dt = ctrl.combinePocheDiagram1.PocheDataManager.ActiveDataSet.Date.Value;
				// The date is returned in the same format that DynamicDataLoad parses. An
				// exception is passed on, so the schema is not saved as if the chart were.
				return dt.ToString("dd-MM-yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat);
			}
			catch(Exception exc)
			{
				Console.Write(exc);
				throw;
			}
		}

		#endregion
	}
}
