/*
 * Shows a patient's interventions as rows in a list view and lets the user change them from menus,
 * keys and launched functions. startFunction(args) has to run first: it requires PatientObject,
 * installs any filter passed in the arguments, fetches the patient's ContinuationBusinessManager,
 * and only then calls InitUIP, which wires menu and list events, builds the intervention list and
 * fills the view. setupSolutionView rebuilds every row from alInterventions, or from all of cbm's
 * interventions when that list is null. ItemAdded events from cbm's collections and StatusChanged
 * events from single interventions refresh or insert individual rows. Data changes are wrapped in
 * cbm.Edit() and cbm.Commit() pairs, and other screens are opened by raising function launch
 * requests, some of them with callbacks that refresh the view afterwards.
 */
using System;
using System.Collections;
using System.Linq;
using System.Collections.Generic;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;

using PrireRel.CybeTor.Journal.DL;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.BM.Filters;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.CybeTor.Framework;
using PrireRel.Data;
using PrireRel.Controls;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Dentist.DL;
using PrireRel.CybeTor.Clinic.DL;

using PrireRel.Journal;

namespace PrireRel.CybeTor.Journal.UI.InterventionsView
{
	public class InterventionsUIP : CybeTor.Framework.PatientContextUIPBase
	{

		
		/// <summary>
		/// Argument key under which startFunction may receive an IJournalItemFilter that limits
		/// which top-level interventions get a row.
		/// </summary>
		private const string CONST_FILTER_CLASS_ARGS_KEY = "filterClass";

		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		/// <summary>
		/// The hosting control. It is created in InitUIP and becomes MainControl, so every handler
		/// below assumes InitUIP has already run.
		/// </summary>
		internal ctrlPhasesView ctrl;
		/// <summary>
		/// Business manager for the current patient. It is the source of the full intervention
		/// collection and the scope of every Edit/Commit pair here.
		/// </summary>
		internal ContinuationBusinessManager cbm;

		/// <summary>
		/// Maps each department menu text (a clinic ShortName) to its ClinicObject, so
		/// mnuDepartmentSelected can resolve the clicked item.
		/// </summary>
		internal Hashtable htDepartments;							

		/// <summary>
		/// The interventions to list. When it is null, setupSolutionView falls back to every
		/// intervention in cbm. In master mode it is recomputed from the master's children on every
		/// rebuild.
		/// </summary>
		ArrayList alInterventions;
		DiagnoseItem departmentJournal;
		/// <summary>
		/// When set, the view lists only the children of this intervention instead of the top-level
		/// ones.
		/// </summary>
		InterventionItem masterIntervention = null;
		/// <summary>
		/// Diagnoses passed at start. Their interventions are merged into alInterventions, and
		/// AddInterventionToListView uses them to extend that list.
		/// </summary>
		ArrayList diagItems;
		/// <summary>
		/// Current filter. Its Update event triggers a rebuild while it is attached.
		/// </summary>
		IJournalItemFilter _filterClass;
		bool _threadedMode;
		bool _showSteps;

		public InterventionsUIP()
		{
			FunctionID = "M51_B";
			FunctionName = "Interventions";
			setWrappingContext(enumUIPContext.Patient);
		}

		public override void NotifyEnvironmentChange(FunctionArguments args) {
			base.NotifyEnvironmentChange (args);

			this.departmentJournal = args["departmentJournal"] as DiagnoseItem;
			this.alInterventions = args["interventions"] as ArrayList;
			this.setupSolutionView(args["selectedInterventions"] as ArrayList, this.alInterventions);
		}

		public override void OnUIPActivated()
		{
			base.OnUIPActivated();
		}

		/// <summary>
		/// The argument-less start always fails after the base call, because this view cannot work
		/// without its arguments.
		/// </summary>
		public override void startFunction()
		{
			base.startFunction();

			throw new UnableToStartUIPException("M51B requires arguments");
		}
		
		/// <summary>
		/// Order matters: the filter and cbm must exist before InitUIP. The initial fill reads
		/// both, and InitUIP subscribes to cbm's collections.
		/// </summary>
		public override void startFunction(FunctionArguments args)
		{
			base.startFunction(args);

			if (PatientObject == null)
			{
				throw new UnableToStartUIPException("PatientObject required for M51_B");
			}

			SetupFilterClass(args);

			cbm = BusinessManagers.continuationBusinessManager(PatientObject);

			InitUIP(args);
		}
		
		/// <summary>
		/// Runs only when the filter key is present. The old filter is detached first, so only one
		/// filter at a time raises rebuilds. A present key holding null or a non-filter value
		/// clears the filter, while an absent key keeps the existing one.
		/// </summary>
		private void SetupFilterClass(FunctionArguments args)
		{
			if (args.Contains(CONST_FILTER_CLASS_ARGS_KEY))
			{
				if (_filterClass != null)
				{
					// Vi havde et filter vi skulle være uforpligtet på, derfor skal vi
					// her frigive os selv fra at være afhængig af filteret, så vi ikke mere
					// får opdateringer fra det.
					_filterClass.Update -= new EventHandler(_filterClass_Update);
				}

				_filterClass = args[CONST_FILTER_CLASS_ARGS_KEY] as IJournalItemFilter;

				if (_filterClass != null)
				{
					// Vi har et filter vi skal være forpligtet på
					_filterClass.Update += new EventHandler(_filterClass_Update);
				}
			}
		}

		public override bool QueryClose()
		{
			return base.QueryClose ();
		}

		/// <summary>
		/// Wires menu and control handlers, builds the department menu, assembles alInterventions
		/// from the arguments, fills the list view, and finally subscribes to cbm's ItemAdded
		/// events so later additions update single rows.
		/// </summary>
		private void InitUIP(FunctionArguments args)
		{
			ctrl = new ctrlPhasesView();
			MainControl = ctrl;

			// Context menu eventhandler
			ctrl.contextMenuSolution.Popup += new System.EventHandler(this.contextMenuSolution_Popup);

			// Menu event handlers
			ctrl.mnuViewDetails.Click += new System.EventHandler(this.mnuViewDetails_Click);
			ctrl.mnuAddMaterials.Click += new System.EventHandler(this.mnuAddMaterials_Click);
			ctrl.mnuAddSchema.Click += new System.EventHandler(this.mnuAddSchema_Click);
			ctrl.mnuAddStepByStep.Click += new System.EventHandler(this.mnuAddStepByStep_Click);
			ctrl.menuAddGeneralNote.Click += MenuAddGeneralNote_Click;
			ctrl.mnuExpectedStartTimeAndDuration.Click += new System.EventHandler(this.mnuExpectedStartTimeAndDuration_Click);
			ctrl.mnuOpenSchema.Click += new System.EventHandler(this.mnuOpenSchema_Click);
			ctrl.mnuShowSteps.Click += new System.EventHandler(this.mnuShowSteps_Click);
			ctrl.mnuThreadedMode.Click += new System.EventHandler(this.mnuThreadedMode_Click);
			ctrl.mnuOffsetExpectedStartBy1week.Click += new System.EventHandler(this.mnuOffsetExpectedStartBy1week_Click);
			ctrl.mnuOffsetExpectedStartBy1months.Click += new System.EventHandler(this.mnuOffsetExpectedStartBy1months_Click);
			ctrl.mnuOffsetExpectedStartBy3months.Click += new System.EventHandler(this.mnuOffsetExpectedStartBy3months_Click);
			ctrl.mnuOffsetExpectedStartBy6months.Click += new System.EventHandler(this.mnuOffsetExpectedStartBy6months_Click);
			ctrl.mnuOffsetExpectedStartBy9months.Click += new System.EventHandler(this.mnuOffsetExpectedStartBy9months_Click);
			ctrl.mnuOffsetExpectedStartBy12months.Click += new System.EventHandler(this.mnuOffsetExpectedStartBy12months_Click);
			ctrl.mnuPriority1.Click += new System.EventHandler(this.mnuPriority1_Click);
			ctrl.mnuPriority2.Click += new System.EventHandler(this.mnuPriority2_Click);
			ctrl.mnuPriority3.Click += new System.EventHandler(this.mnuPriority3_Click);
			ctrl.mnuPriority4.Click += new System.EventHandler(this.mnuPriority4_Click);
			ctrl.mnuPriority5.Click += new System.EventHandler(this.mnuPriority5_Click);
			ctrl.mnuPriority6.Click += new System.EventHandler(this.mnuPriority6_Click);
			ctrl.mnuPriority7.Click += new System.EventHandler(this.mnuPriority7_Click);
			ctrl.mnuPriority8.Click += new System.EventHandler(this.mnuPriority8_Click);
			ctrl.mnuPriority9.Click += new System.EventHandler(this.mnuPriority9_Click);
			ctrl.mnuEvalution.Click += new System.EventHandler(this.mnuEvalution_Click);
			
			// Printing
			this.ctrl.printList.Click += new EventHandler(printList_Click);

			// Control event handlers
			ctrl.SetStatusClicked += new ctrlPhasesView.StatusChangedClickedEventHandler(this.ctrl_SetStatusClicked);

			InitContextMenu();
			
			// Each intervention of the passed diagnoses is appended once, on top of any explicit
			// list. If neither list is passed, alInterventions stays null and every intervention
			// of cbm is shown.
			this.alInterventions = (ArrayList)args["interventions"];
			this.diagItems = (ArrayList)args["diagnoses"];
			if (diagItems != null) {
				if (alInterventions == null) {
					alInterventions = new ArrayList();
				}
				foreach (DiagnoseItem className in diagItems) {
					foreach (InterventionItem item in className.Interventions) {
						if (alInterventions.Contains(item) == false) {
							alInterventions.Add(item);
						}
					}
				}
			}
			

			// Setup data
			this.departmentJournal = args["departmentJournal"] as DiagnoseItem;


			// A master intervention overrides everything assembled above and reduces the list to
			// its direct children.
			if (args.Contains("masterIntervention"))
			{
                masterIntervention = (InterventionItem)args["masterIntervention"];
                alInterventions = GetStepbyStepInterventions(masterIntervention);

            }

            // Create the view
                ctrl.createListView(alInterventions == null);

			// Handle listview double clicked
			this.ctrl.listViewPhases.DoubleClick +=new EventHandler(LV_DoubleClick);
			this.ctrl.listViewPhases.KeyUp +=new KeyEventHandler(LV_KeyUp);
			this.ctrl.listViewPhases.SelectedIndexChanged +=new EventHandler(LV_SelectedIndexChanged);

			this.ctrl.listViewPhases.ColumnsChanged +=new PrireRel.Controls.ListView.ColumnsChangedEventHandler(LV_ColumnsChanged);

			// Fyld listview
			this.setupSolutionView(null, this.alInterventions);

			// Phases are modified based on events on collection	
			cbm.Diagnoses.ItemAdded += new DiagnoseAdded(this.Diagnoses_ItemAdded);
			cbm.Interventions.ItemAdded += new InterventionAdded(this.Interventions_ItemAdded);
			cbm.Materials.ItemAdded += new MaterialAdded(this.Materials_ItemAdded);
			cbm.Results.ItemAdded += new ResultAdded(this.Results_ItemAdded);
		}

        /// <summary>
        /// Opens a modal note dialog for the current patient. The department's SKS code is passed
        /// only when departmentJournal is set, otherwise null is passed. The dialog is disposed
        /// once it closes.
        /// </summary>
        private void MenuAddGeneralNote_Click(object sender, EventArgs e) {
            var note = new PrireRel.CybeTor.Journal.UI.NotesView.NewPatientNote(new List<int>() { this.PatientObject.EntityId }, departmentJournal?.SKSCode);
            note.ShowDialog();
            note.Dispose();
		}

		/// <summary>
		/// Children are matched by their parent's GepjId, not by reference. A master whose GepjId
		/// is -1 yields an empty list.
		/// </summary>
		private ArrayList GetStepbyStepInterventions(InterventionItem masterIntervention) {
			ArrayList returner = new ArrayList();
			if (masterIntervention.GepjId != -1) {
				foreach (InterventionItem intervention in cbm.Interventions) {
					if (intervention.ParentIntervention != null &&
						masterIntervention.GepjId == intervention.ParentIntervention.GepjId) {
						returner.Add(intervention);
					}
				}
			}
			return returner;
		}

		private void InitContextMenu() {
			InitDepartmentsMenu();
		}

		/// <summary>
		/// Rebuilds the department submenu from the clinic data list, with one item per clinic
		/// sharing a single handler. If two clinics share a ShortName, the hashtable keeps only the
		/// one added last for that text.
		/// </summary>
		private void InitDepartmentsMenu() {
			htDepartments = new Hashtable();

			ctrl.mnuDepartments.MenuItems.Clear();
			DataList dsDepartments = DataManagerFactory.ClinicDataManager.GetDataList();
			EventHandler eh = new EventHandler(mnuDepartmentSelected); 
			foreach (ClinicObject clinicObj in dsDepartments) {
				MenuItem newMenuItem = new MenuItem(clinicObj.ShortName, eh);
				ctrl.mnuDepartments.MenuItems.Add(newMenuItem);

				htDepartments[newMenuItem.Text] = clinicObj;
			}
		}

        /// <summary>
        /// Refreshes either the selected rows only (as after adding materials) or every row.
        /// </summary>
        internal void refreshListView(bool selectedItemsOnly) {
			if (selectedItemsOnly) {
				refreshCollection(ctrl.listViewPhases.SelectedItems);
			}
			else {
				refreshCollection(ctrl.listViewPhases.Items);
			}
		}

        /// <summary>
        /// Each row refreshes itself through its refresh method. Rows that report false are removed
        /// from the list view and detached from StatusChanged. Removal waits until the loop ends so
        /// the collection being walked is not changed while it is enumerated.
        /// </summary>
        void refreshCollection(System.Collections.ICollection InterventionListViewItems) {
			if (InterventionListViewItems != null && InterventionListViewItems.Count > 0) {
				ArrayList myRemoveList = new ArrayList();
                foreach (InterventionListViewItem item in InterventionListViewItems) {
					bool result = this.refreshInterventionListViewItem(item, ctrl.mnuThreadedMode.Checked);
					if (result == false) {
						myRemoveList.Add(item);
					}
				}
				if (myRemoveList.Count > 0) {
					foreach (InterventionListViewItem remitem in myRemoveList) {
						ctrl.listViewPhases.Items.Remove(remitem);
						InterventionItem myii = remitem.Tag as InterventionItem;
						if (myii != null) {
							myii.StatusChanged -= new EventHandler(InterventionItem_StatusChanged);
						}
					}
				}
			}
		}

		/// <summary>
		/// Finds the row for the intervention that raised the event and refreshes it. When no row
		/// is found, the null row goes to refreshInterventionListViewItem, which only logs and
		/// returns false.
		/// </summary>
		private void InterventionItem_StatusChanged(object sender, EventArgs e) {
			InterventionItem ii = sender as InterventionItem;
			if (ii != null) {
				if (log.IsDebugEnabled) {
					log.DebugFormat("Status changed for intervention {0}", ii);
				}
				/// HACK: Hvis vi er inde i en ItemAdded trigret state, så kan vi ikke finde itemet i listviewet, da det stadigvæk bliver placeret indeni.
				InterventionListViewItem lvi = findInterventionListViewItem(ii);
				if ((lvi == null) && log.IsDebugEnabled) if (log.IsDebugEnabled) {
					log.Debug("Odd, the intervention was not found in the listview. The listview contains the following items: ");
					foreach (ListViewItem item in ctrl.listViewPhases.Items) {
						log.DebugFormat(" Line {0} {1} has Item {2}", item.Text, item.SubItems[1].Text, item.Tag);
					}
					log.Debug("End of list ");
				}
				this.refreshInterventionListViewItem(lvi, ctrl.mnuThreadedMode.Checked);
				/// ENDHACK.
			}
		}
		
		/// <summary>
		/// A null row counts as a failed refresh, so callers that check the result will not add or
		/// keep it.
		/// </summary>
		private bool refreshInterventionListViewItem(InterventionListViewItem lvi, bool showThreaded) {
			if (lvi != null) {
				return lvi.refresh(ctrl.listViewPhases, showThreaded);
			}
			else {
				log.Debug("refreshInterventionListViewItem called with empty listviewItem");
				return false;
			}
		}


		#region Duration Helpers
		/// <summary>
		/// Takes a duration in seconds and rewrites it in place as a whole count of the largest
		/// unit above the threshold that divides it evenly. It returns that unit's name, so the
		/// caller must use both the ref value and the return value together.
		/// </summary>
		internal string NormalizeDuration(ref int duration)
		{
			string largestUnit;

			// The comparisons are strict, so a value exactly equal to a unit falls to the next
			// smaller unit. For example, 604800 seconds gives 7 days, 86400 gives 24 hours and
			// 3600 gives 60 minutes.
			if (duration > 604800 && duration % 604800 == 0)
			{
				largestUnit = "weeks";
				// 1,209,600 seconds (14 days) gives 2 weeks; 900,000 seconds (about 10.4 days)
				// is no whole number of weeks or days and gives 250 hours. The 1.0 factor has no
				// effect, because the cast back to int happens before the division.
				duration = (int)(1.0 * duration) / 604800;
			}
			else if (duration > 86400 && duration % 86400 == 0)
			{
				largestUnit = "days";
				duration = (int)(1.0 * duration) / 86400;
			}
			else if (duration > 3600 && duration % 3600 == 0)
			{
				largestUnit = "hours";
				duration = (int)(1.0 * duration) / 3600;				
			}
			else 
			{
				// Anything up to 3600 seconds, or no whole number of hours, ends up here. Values
				// under 60 seconds, zero and negative inputs give 0 minutes or a truncated negative
				// count.
				largestUnit = "minutes";
				duration = (int)(1.0 * duration) / 60;
			}
		
			return largestUnit;
		}

		/// <summary>
		/// No value gives an empty string. Otherwise the result is the normalized count and unit,
		/// so 7200 seconds gives "2 hours".
		/// </summary>
		internal string DurationText(int? duration)
		{
			if (!duration.HasValue)
				return "";

			int durVal = duration.Value;
			string unit = NormalizeDuration(ref durVal);

			string timeText = durVal + " " + unit;
			return timeText;
		}
		#endregion

		/// <summary>
		/// Focus moves to the list only when the control sits in a parent named "tabPhases".
		/// </summary>
		private void setupSolutionView(ArrayList selectedInterventions, ArrayList alInterventions) {
			if (this.ctrl.Parent != null && this.ctrl.Parent.Name == "tabPhases") {
				setupSolutionView(selectedInterventions, alInterventions, true);
			}
			else {				
				setupSolutionView(selectedInterventions, alInterventions, false);
			}
		}

		
		/// <summary>
		/// Clears and refills the list inside BeginUpdate/EndUpdate so it repaints once.
		/// Interventions in selectedInterventions are marked selected as their rows are created and
		/// then scrolled into view.
		/// </summary>
		private void setupSolutionView(ArrayList selectedInterventions, ArrayList alInterventions, bool SetFocusToListView ) {
			this.ctrl.listViewPhases.BeginUpdate();

			this.ClearListView();
			var iiCollection = alInterventions == null ? cbm.Interventions : alInterventions;
			// In master mode, the children are fetched again from cbm on every rebuild, replacing
			// the passed list.
			if (masterIntervention != null) {
				this.alInterventions = GetStepbyStepInterventions(masterIntervention);
				iiCollection = this.alInterventions;
			}
			
			foreach (InterventionItem ii in iiCollection) {

				try {
					// Outside master mode, child interventions never get a row of their own here.
					// They appear only beneath their parent when ShowSteps is on.
					if (ii.ParentIntervention != null && masterIntervention == null) { 
						continue;
					}
					// AddInterventionToListView returns false only when the filter excludes the
					// intervention, so children of an excluded parent are skipped as well.
					if (AddInterventionToListView(ii, selectedInterventions)) {
						if (ShowSteps) {
							// With ShowSteps on, every child in cbm whose parent is this exact
							// object is appended right after it. A child is added only if its
							// first refresh succeeds.
							foreach (InterventionItem cii in cbm.Interventions) {
								if (cii.ParentIntervention == ii) {
									InterventionListViewItem item = new InterventionListViewItem(cii, this);
									item.Tag = cii;
									cii.StatusChanged += new EventHandler(InterventionItem_StatusChanged);
									if (this.refreshInterventionListViewItem(item, ctrl.mnuThreadedMode.Checked)) {
										this.ctrl.listViewPhases.Items.Add(item);
									}
								}
							}
						}
					}
				} catch (Exception e) {
					log.ErrorFormat("Invalid intervention data on database {0}", e);
				}	
			}

			// Select previously selected items
			if (ctrl.listViewPhases.SelectedItems.Count > 0) {
				foreach (ListViewItem item in this.ctrl.listViewPhases.SelectedItems) {
					item.EnsureVisible();
				}
			}
			this.ctrl.listViewPhases.EndUpdate();
			if (SetFocusToListView) {
				ctrl.listViewPhases.Focus();
			}
		}

		/// <summary>
		/// Detaches StatusChanged from every row's intervention before clearing, so cleared rows
		/// stop calling back into this view. Every item is expected to be an
		/// InterventionListViewItem.
		/// </summary>
		private void ClearListView() {
			foreach (InterventionListViewItem pi in ctrl.listViewPhases.Items) {
				pi._ii.StatusChanged -= new EventHandler(this.InterventionItem_StatusChanged);
			}
			this.ctrl.listViewPhases.Items.Clear();
			
		}

		/// <summary>
		/// Adds one row for the intervention unless the filter excludes it. The return value
		/// reports only the filter decision, not whether the row was actually added.
		/// </summary>
		private bool AddInterventionToListView(InterventionItem ii, ArrayList selectedInterventions) {
		if (_filterClass != null && !_filterClass.IsIncluded(ii))
				return false;

			InterventionListViewItem item = new InterventionListViewItem(ii, this);
			item.Tag = ii;

			/// Forsøger at checke om indgrebet er en explicit diagnose
			if (diagItems != null && !this.alInterventions.Contains(ii)) {
				foreach(DiagnoseItem dx in ii.Diagnoses){
					if(diagItems.Contains(dx) && !this.alInterventions.Contains(ii)){
						this.alInterventions.Add(ii);
					}
				}
			}
	
			// Removing before adding keeps a single StatusChanged subscription even when the same
			// intervention is added again on a rebuild.
			ii.StatusChanged -= new EventHandler(this.InterventionItem_StatusChanged);
			ii.StatusChanged += new EventHandler(this.InterventionItem_StatusChanged);

			if (selectedInterventions != null && selectedInterventions.Contains(ii)) {
				item.Selected = true;
			}

			// The row is added only if its first refresh reports success.
			if (this.refreshInterventionListViewItem(item, ctrl.mnuThreadedMode.Checked)) {
				ctrl.listViewPhases.Items.Add(item);
			}
			return true;
		}

		
		// event handlers

		// context menu handlers
		private void mnuDepartmentSelected(object sender, EventArgs e) 
		{
			// Every selected intervention gets the clinic chosen by the menu text, and all of them
			// are saved in one Edit/Commit.
			cbm.Edit();
			foreach (InterventionListViewItem item in this.ctrl.listViewPhases.SelectedItems) 
			{
				InterventionItem ii = item.Tag as InterventionItem;
				ClinicObject dept = ((ClinicObject)htDepartments[(sender as MenuItem).Text]);
				ii.Status.Department = dept.ClinicId;
			}
			cbm.Commit();
		}

		private void mnuViewDetails_Click(object sender, EventArgs e)
		{
			ShowDetailsOfSelectedIntervention();
		}

		private void mnuAddMaterials_Click(object sender, EventArgs e)
		{
			this.ShowAddMaterials();
		}

		private void mnuAddSchema_Click(object sender, EventArgs e)
		{
			ShowAddNewSchema();
		}

		private void mnuAddStepByStep_Click(object sender, EventArgs e) {
			ShowStepByStepPlan();
		}

		private void mnuExpectedStartTimeAndDuration_Click(object sender, EventArgs e)
		{
			ShowChangeExpectedTimeAndDuration();
		}

		private void mnuOpenSchema_Click(object sender, EventArgs e)
		{
			ShowSelectSchemaToView();
		}



		#region ctrl event handlers

		/// <summary>
		/// Applies the new status to each selected intervention in turn. Each call saves on its own
		/// and may show its own prompt.
		/// </summary>
		private void ctrl_SetStatusClicked(object sender, ctrlPhasesView.StatusChangedClickedEventArgs e)
		{
			if (ctrl.listViewPhases.SelectedItems.Count > 0)
			{
				foreach (InterventionListViewItem item in ctrl.listViewPhases.SelectedItems)
				{					
					InterventionItem ii = (InterventionItem)item.Tag;
					log.Debug("Setting status for " + ii);
					SetInterventionStatus(ii, e.NewStatus);
				}
			}
		}

		#endregion

		#region menu event handlers
		/// <summary>
		/// One week is passed as days. The other offsets below are passed as whole months.
		/// </summary>
		private void mnuOffsetExpectedStartBy1week_Click(object sender, System.EventArgs e) {
			OffsetExpectedStart(0, 7);
		}

		private void mnuOffsetExpectedStartBy1months_Click(object sender, System.EventArgs e) {
			OffsetExpectedStart(1, 0);
		}

		private void mnuOffsetExpectedStartBy3months_Click(object sender, System.EventArgs e) {
			OffsetExpectedStart(3, 0);
		}

		private void mnuOffsetExpectedStartBy6months_Click(object sender, System.EventArgs e) {
			OffsetExpectedStart(6, 0);
		}

		private void mnuOffsetExpectedStartBy9months_Click(object sender, System.EventArgs e) {
			OffsetExpectedStart(9, 0);
		}

		private void mnuOffsetExpectedStartBy12months_Click(object sender, System.EventArgs e) {
			OffsetExpectedStart(12, 0);
		}

		private void mnuPriority1_Click(object sender, System.EventArgs e) {
			SetPriority(1);
		}
		private void mnuPriority2_Click(object sender, System.EventArgs e) {
			SetPriority(2);
		}
		private void mnuPriority3_Click(object sender, System.EventArgs e) {
			SetPriority(3);
		}
		private void mnuPriority4_Click(object sender, System.EventArgs e) {
			SetPriority(4);
		}
		private void mnuPriority5_Click(object sender, System.EventArgs e) {
			SetPriority(5);
		}
		private void mnuPriority6_Click(object sender, System.EventArgs e) {
			SetPriority(6);
		}
		private void mnuPriority7_Click(object sender, System.EventArgs e) {
			SetPriority(7);
		}
		private void mnuPriority8_Click(object sender, System.EventArgs e) {
			SetPriority(8);
		}
		private void mnuPriority9_Click(object sender, System.EventArgs e) {
			SetPriority(9);
		}
		#endregion


		#region Listview Event handlers
		/// <summary>
		/// Return opens the details screen when Alt is held, the schema view when Control is held,
		/// and the step-by-step plan otherwise. Nothing opens if any selected row is imported.
		/// </summary>
		private void LV_KeyUp(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Return)
			{
				// Hvis noget er importeret, så vis ikke et pis som helst!
				foreach (ListViewItem lvi in ctrl.listViewPhases.SelectedItems)
				{
					InterventionItem ii = (InterventionItem)lvi.Tag;
					if (ImportedJournalItemsFilter.IsInterventionImported(ii))
						// Vi sparer os selv for data her ved at forlade os på det ene fordi
						// ImportedJournalItemsFilter altid vil returnere det samme, nemlig EPJ/TANDKAT.
						return;
				}

				if (e.Alt)
					ShowDetailsOfSelectedIntervention();
				else if (e.Control)
					ShowSelectSchemaToView();
				else
					ShowStepByStepPlan();
			}
		}

		/// <summary>
		/// Launches the step-by-step function once for each selected top-level intervention.
		/// Selected child rows are skipped, and the callback is OnM17Return.
		/// </summary>
		private void ShowStepByStepPlan()
		{
			foreach (InterventionListViewItem item in ctrl.listViewPhases.SelectedItems)
			{
				InterventionItem ii = (InterventionItem)item.Tag;
					
				if (ii.ParentIntervention == null)
				{
					FunctionArguments args = new FunctionArguments();
					args["interventionItem"] = ii;
					args["patientObject"] = this.PatientObject;
							
					LaunchFunctionEventAgrs e = new LaunchFunctionEventAgrs("M570", true, new UIPCallBackDelegate(this.OnM17Return), args);		
					base.OnFunctionLaunchRequest(this, e);				
				}
			}
		}

		/// <summary>
		/// Launches the schema view once for each selected intervention, with no callback.
		/// </summary>
		private void ShowSelectSchemaToView()
		{
			foreach (InterventionListViewItem item in ctrl.listViewPhases.SelectedItems)
			{
				InterventionItem ii = (InterventionItem)item.Tag;

				FunctionArguments args = new FunctionArguments();
				args["interventionItem"] = ii;
				args["patientObject"] = this.PatientObject;

				LaunchFunctionEventAgrs e = new LaunchFunctionEventAgrs("M572", args);		
				base.OnFunctionLaunchRequest(this, e);				
			}
		}

		/// <summary>
		/// Works only when exactly one row is selected. On success, the callback refreshes the
		/// selected rows.
		/// </summary>
		private void ShowAddMaterials()
		{
			if (ctrl.listViewPhases.SelectedItems.Count == 1)
			{
				InterventionItem ii = (InterventionItem)ctrl.listViewPhases.SelectedItems[0].Tag;
				FunctionArguments args = new FunctionArguments();
				args["patientObject"] = this.PatientObject;
				args["interventionItem"] = ii;

				LaunchFunctionEventAgrs e = new LaunchFunctionEventAgrs("M12", true, new UIPCallBackDelegate(this.AfterAddMaterials), args);		
				base.OnFunctionLaunchRequest(this, e);				
			}
		}

		private void AfterAddMaterials(FunctionCompleteEventArgs returnValues)
		{
			if (returnValues.CompletionStatus == enumFunctionCompletionStatus.Successful)
			{
				refreshListView(true);
			}
		}

		/// <summary>
		/// Works only when exactly one row is selected, so the loop runs at most once.
		/// </summary>
		private void ShowDetailsOfSelectedIntervention()
		{
			if (ctrl.listViewPhases.SelectedItems.Count == 1)
			{
				foreach (InterventionListViewItem item in ctrl.listViewPhases.SelectedItems)
				{
					InterventionItem ii = (InterventionItem)item.Tag;
					FunctionArguments args = new FunctionArguments();
					args["interventionItem"] = ii;
					args["patientObject"] = this.PatientObject;
							
					LaunchFunctionEventAgrs e = new LaunchFunctionEventAgrs("M17", true, new UIPCallBackDelegate(this.OnM17Return), args);		
					base.OnFunctionLaunchRequest(this, e);				
				}
			}
		}

		/// <summary>
		/// A missing "invalidated" value converts to false. When it is true, the whole list is
		/// rebuilt and the change is pushed to other views under "interventionInvalidated".
		/// </summary>
		private void OnM17Return(FunctionCompleteEventArgs returnValues){
			bool invalide = Convert.ToBoolean(returnValues.ReturnValues["invalidated"]);
			
			if(invalide){
				this.setupSolutionView(null, this.alInterventions, true);
				FunctionArguments oFuncArgs = new FunctionArguments();
				oFuncArgs["interventionInvalidated"] = true;
				OnObjectPush(this, new ObjectPushEventArgs(1, oFuncArgs));
			}
		}


		/// <summary>
		/// Works only when exactly one row is selected. The schema function is launched without a
		/// callback, so the list is not refreshed afterwards.
		/// </summary>
		private void ShowAddNewSchema()
		{
			if (ctrl.listViewPhases.SelectedItems.Count == 1)
			{
				InterventionItem ii = (InterventionItem)ctrl.listViewPhases.SelectedItems[0].Tag;

				FunctionArguments args = new FunctionArguments();
				args["interventionItem"] = ii;
				args["patientObject"] = this.PatientObject;

				LaunchFunctionEventAgrs e = new LaunchFunctionEventAgrs("M571", args);		
				base.OnFunctionLaunchRequest(this, e);				
			}
		}

		/// <summary>
		/// The launched function receives no intervention. The date and duration it returns are
		/// applied to the selection as it stands when the callback runs.
		/// </summary>
		private void ShowChangeExpectedTimeAndDuration()
		{
			if (ctrl.listViewPhases.SelectedItems.Count > 0)
			{
			
				FunctionArguments args = new FunctionArguments();

				LaunchFunctionEventAgrs e = new LaunchFunctionEventAgrs("M565", true, new PrireRel.CybeTor.Framework.Delegates.UIPCallBackDelegate(this.AfterChangeDate), args);		
				base.OnFunctionLaunchRequest(this, e);				
			}
		}

		private void AfterChangeDate(FunctionCompleteEventArgs args)
		{
			if (args.CompletionStatus == enumFunctionCompletionStatus.Successful && 
				ctrl.listViewPhases.SelectedItems.Count > 0)
			{
				// The returned values are unboxed directly, so "Date" must be a DateTime and
				// "Duration" a boxed long. The duration is then narrowed to int.
				DateTime newDate = (DateTime)args.ReturnValues["Date"];
				long duration = (long)args.ReturnValues["Duration"];

				cbm.Edit();
				foreach (InterventionListViewItem item in ctrl.listViewPhases.SelectedItems)
				{
					InterventionItem ii = (InterventionItem)item.Tag;
					ii.Status.ExpectedStart = newDate;
					ii.Status.ExpectedDuration = (int)duration;
				}
				cbm.Commit();
			}
		}
		/// <summary>
		/// Collects the diagnoses to close. These are, first, diagnoses with code TMTABA01 attached
		/// to the given interventions. Second, for interventions whose code is found in the listed
		/// KEBA text, they are TMTABA01 diagnoses anywhere in allDiagnoses that lie on one of the
		/// same teeth, each tooth reduced through JournalHelper.LastWholeTooth.
		/// </summary>
		private static List<DiagnoseItem> ResolveOpenDiagnoses(DiagnoseCollection allDiagnoses, List<InterventionItem> interventions) {
			var resolvedOpenDiagnoses = new List<DiagnoseItem>();
			List<int> affectedTeeth = new List<int>();
			/* I især når man ikke har åbnet journalen som Admin, kan 'åben' DiagnoseCollection
				blive liggende. Dette vil i så fald medføre at Diagnoser, der peger på Interventioner
				der lukkes, ikke lukkes. Derfor mapper vi først alle berørte interventioners diagnoser. */
			foreach (var ii in interventions) {
				foreach (DiagnoseItem dia in ii.Diagnoses) {
					if (dia.Status.SKScode == "TMTABA01") { resolvedOpenDiagnoses.Add(dia); }
				}
				// The test is a substring search of the intervention's code in the comma-separated
				// text.
				if ("KEBA00,KEBA10,KEBA99,".Contains(ii.SKSCode)) {
					foreach (var loc in ii.Location.Locations) {
						var anatomyID = JournalHelper.LastWholeTooth(loc.AnatomyId);
						if (!affectedTeeth.Contains(anatomyID)) {
							affectedTeeth.Add(anatomyID);
						}
					}
				}
			}

			/* Hvis der var diagnoser i den 'åbne' DiagnoseCollection, så vil der også være brug for at finde
				det diagnosemateriale der pågik på det tandafsnit der behandledes, og lukke disse diagnoser. */
			foreach (DiagnoseItem acDx in allDiagnoses) {
				if (acDx.Status != null
					&& acDx.Status.SKScode == "TMTABA01") {
					foreach (var loc in acDx.Location.Locations) {
						var anatomyID = JournalHelper.LastWholeTooth(loc.AnatomyId);
						if (affectedTeeth.Contains(anatomyID) && !resolvedOpenDiagnoses.Contains(acDx)) {
							resolvedOpenDiagnoses.Add(acDx);
						}
					}
				}
			}

			return resolvedOpenDiagnoses;
		}

		/// <summary>
		/// Each given diagnosis is set to TMTABA05. Its interventions are remapped by status code
		/// into two target codes, and interventions with any unlisted code keep their status.
		/// </summary>
		private static void CloseOpenDiagnosesAndRelatedInterventions(List<DiagnoseItem> openDiagnoses) {
			foreach (DiagnoseItem di in openDiagnoses) {
				di.Status.SKScode = "TMTABA05";
				foreach (InterventionItem relatedToOpenDiag in di.Interventions) {
					switch (relatedToOpenDiag.Status.SKScode) {
						case "TMTAB01":
						case "TMTABB09":
						case "TMTABB06":
							relatedToOpenDiag.Status.SKScode = "TMTABB08";
							break;
						case "TMTABB01":
						case "TMTABB03":
						case "TMTABB04":
						case "TMTABB05":
						case "TMTABB07":
							relatedToOpenDiag.Status.SKScode = "TMTABB02";
							break;
						default:
							break;
					}
				}
			}
		}
		/// <summary>
		/// Sets the status inside an Edit/Commit. Related open diagnoses are offered for closing
		/// only when the new status is TMTABB10 and neither the intervention nor any of its
		/// diagnoses is at location 313. Each early return commits first.
		/// </summary>
		private void SetInterventionStatus(InterventionItem ii, string newstatus) {
			cbm.Edit();
			ii.Status.SKScode = newstatus;
			// Reads Diagnoses[0] only when the intervention has at least one diagnosis. The check
			// is also only reached when the intervention's own location does not equal 313.
			if (ii.Location.Equals(313) || (ii.Diagnoses.Count > 0 && ii.Diagnoses[0].Location.Equals(313))) {
				log.Debug("CYBETOR MODE ONLY LOGIC : Not prompting for close of related items because the intervention is located on the whole patient.");
				cbm.Commit();
				return;
			}
			else {
				foreach (DiagnoseItem dia in ii.Diagnoses) {
					if (dia.Location.Equals(313)) {
						log.Debug("CYBETOR MODE ONLY LOGIC : Not prompting for close of related items because one or more of the intervention's parent diagnose locations is located on the whole patient.");
						cbm.Commit();
						return;
					}
				}
			}
			if (newstatus == "TMTABB10") {
				var tmpList = new List<InterventionItem>();
				tmpList.Add(ii);
				var openDx = ResolveOpenDiagnoses(cbm.Diagnoses, tmpList);
				if (openDx.Count > 0) {
					DialogResult tmpRslt = DisplayUserMessage(CybeTor.Properties.Resources.PhasesViewUIPQueryCloseOpenDiagnoses, MessageBoxButtons.YesNo);
					if (tmpRslt == DialogResult.Yes) {
						CloseOpenDiagnosesAndRelatedInterventions(openDx);
					}
				}
			}

			cbm.Commit();
		}
		

		private void OnM601Return(FunctionCompleteEventArgs returnValues)
		{
		}

		/// <summary>
		/// A missing expected start is treated as today. Months are added before days, and
		/// AddMonths clamps to the month's end, so January 31 plus one month lands on the last day
		/// of February. Each intervention is committed separately.
		/// </summary>
		private void OffsetExpectedStart(int months, int days) {
			foreach (InterventionListViewItem item in ctrl.listViewPhases.SelectedItems) {
				InterventionItem ii = item.Tag as InterventionItem;
				if (ii.Status.ExpectedStart == null) {
					ii.Status.ExpectedStart = DateTime.Today;
				}
				cbm.Edit();
                ii.Status.ExpectedStart = ii.Status.ExpectedStart.Value.AddMonths(months);
				ii.Status.ExpectedStart = ii.Status.ExpectedStart.Value.AddDays(days);
				cbm.Commit();
			}
		}

		/// <summary>
		/// Sets the same priority on each selected intervention, each in its own Edit/Commit.
		/// </summary>
		private void SetPriority(int priority) {
			foreach (InterventionListViewItem item in ctrl.listViewPhases.SelectedItems) {
				InterventionItem ii = item.Tag as InterventionItem;
				cbm.Edit();
				ii.Status.Priority = priority;
				cbm.Commit();
			}
		}

		/// <summary>
		/// Stores the threaded flag. The row refreshes in this view read
		/// ctrl.mnuThreadedMode.Checked directly rather than this property.
		/// </summary>
		public bool ThreadedMode {
			set {
				this._threadedMode = value;
			}
			get {
				return this._threadedMode;
			}
		}

		/// <summary>
		/// When true, setupSolutionView and Interventions_ItemAdded place child interventions under
		/// their parent row.
		/// </summary>
		public bool ShowSteps {
			set {
				this._showSteps = value;
			}
			get {
				return this._showSteps;
			}
		}

		/// <summary>
		/// Toggles the menu check, copies it into ShowSteps, allows threaded mode only while steps
		/// are shown, and rebuilds the list.
		/// </summary>
		private void mnuShowSteps_Click(object sender, EventArgs e) {
			ctrl.mnuShowSteps.Checked = !ctrl.mnuShowSteps.Checked;
			this.ShowSteps = ctrl.mnuShowSteps.Checked;
			ctrl.mnuThreadedMode.Enabled = this.ShowSteps;
			this.setupSolutionView(null, alInterventions);
		}
		/// <summary>
		/// Linear scan that matches each row's Tag to the intervention by reference. It returns
		/// null when the intervention has no row.
		/// </summary>
		internal InterventionListViewItem findInterventionListViewItem(InterventionItem ii) {
			foreach (InterventionListViewItem item in ctrl.listViewPhases.Items) {
				if (((InterventionItem)item.Tag) == ii) {
					return item;
				}
			}
			return null;
		}
		#endregion

		#region CJ3 Event handlers
		/// <summary>
		/// A new diagnosis only refreshes the rows of its interventions that are already listed. No
		/// rows are added here.
		/// </summary>
		private void Diagnoses_ItemAdded(InterventionItem sender, DiagnoseItem diagnose) {
			foreach (InterventionItem ii in diagnose.Interventions) {
				InterventionListViewItem lvi = this.findInterventionListViewItem(ii);
				if (lvi != null) {
					this.refreshInterventionListViewItem(lvi, ctrl.mnuThreadedMode.Checked);
				}
			}
		}
		/// <summary>
		/// One-shot handler: when a top-level intervention created without diagnoses gets its first
		/// one, the row is added and the subscription is removed.
		/// </summary>
		private void Inner_Diagnoses_ItemAdded(InterventionItem sender, DiagnoseItem diagnose) {
			// Der fandtes ikke en diagnose på indgrebet der hentes fra databasen, derfor skal vi vente på at den bliver sat 
			AddInterventionToListView(sender, null);

			// Remove eventhandler, so datawrapper can release memory
			sender.Diagnoses.ItemAdded -= new DiagnoseAdded(Inner_Diagnoses_ItemAdded);
		}

		/// <summary>
		/// Top-level interventions, and in master mode every added intervention whatever its
		/// parent, get a row at once, unless a top-level one has no diagnoses yet; that one waits
		/// for Inner_Diagnoses_ItemAdded. Other children are shown only with ShowSteps on and a
		/// listed parent.
		/// </summary>
		private void Interventions_ItemAdded(JournalBaseItem sender, InterventionItem ii) {
			if (ii.ParentIntervention == null || masterIntervention != null) { 
				if (ii.Diagnoses.Count == 0 && ii.ParentIntervention == null) {
					ii.Diagnoses.ItemAdded += new DiagnoseAdded(this.Inner_Diagnoses_ItemAdded);
				}

				else AddInterventionToListView(ii, null);
				return;
			}

			if (ShowSteps) {
				InterventionListViewItem item = findInterventionListViewItem(ii.ParentIntervention);
				if (item != null) {
					InterventionItem cii = ii;
					InterventionListViewItem newitem = new InterventionListViewItem(cii, this);
					newitem.Tag = cii;
					cii.StatusChanged += new EventHandler(InterventionItem_StatusChanged);
					this.refreshInterventionListViewItem(newitem, ctrl.mnuThreadedMode.Checked);
					// The child is inserted directly below its parent row. With the parent at
					// index 2, a new child goes to index 3 and pushes earlier children down, so
					// the newest child sits first.
					ctrl.listViewPhases.Items.Insert(ctrl.listViewPhases.Items.IndexOf(item) + 1, newitem);
				}
			}
		}
		
		/// <summary>
		/// A new material only refreshes the rows of its interventions that are already listed.
		/// </summary>
		private void Materials_ItemAdded(InterventionItem sender, MaterialItem material) {
			foreach (InterventionItem ii in material.Interventions) {
				InterventionListViewItem lvi = this.findInterventionListViewItem(ii);
				if (lvi != null) {
					this.refreshInterventionListViewItem(lvi, ctrl.mnuThreadedMode.Checked);
				}
			}
		}

		#endregion

		/// <summary>
		/// A result whose GepjId is still negative gets a GepjIdChanged handler, which rebuilds the
		/// whole list once the id changes.
		/// </summary>
		private void Results_ItemAdded(InterventionItem sender, ResultItem result) {
			try {
				if (result.GepjId < 0) {
					result.GepjIdChanged += new EventHandler(result_GepjIdChanged);
				}
			}
			catch (Exception ex) {
				Console.Write(ex);
			}
		}

		/// <summary>
		/// Unsubscribes first so each result triggers at most one rebuild, then rebuilds without
		/// moving focus.
		/// </summary>
		private void result_GepjIdChanged(object sender, EventArgs e) {
			Console.WriteLine("Gepjid changes");
			if (sender is ResultItem) {
				ResultItem result = (ResultItem)sender;
				result.GepjIdChanged -= this.result_GepjIdChanged;
				setupSolutionView(null, this.alInterventions, false);
			}
		}
		
		/// <summary>
		/// Pushes the selected interventions to other views under both "interventions" and
		/// "selectedPhases". When nothing is selected, an empty list is pushed.
		/// </summary>
		private void LV_SelectedIndexChanged(object sender, EventArgs e)
		{
			ArrayList interventions = new ArrayList();
			foreach (InterventionListViewItem item in this.ctrl.listViewPhases.SelectedItems)
			{
				InterventionItem ii = item.Tag as InterventionItem;
				interventions.Add(ii);
			}

			FunctionArguments args = new FunctionArguments();
			args["interventions"] = interventions;
			args["selectedPhases"] = interventions;

			ObjectPushEventArgs oArgs = new ObjectPushEventArgs(1, args);
			OnObjectPush(this, oArgs);
		}

		/// <summary>
		/// A column change redraws every row through its refresh, without rebuilding the list.
		/// </summary>
		private void LV_ColumnsChanged() {
			foreach (InterventionListViewItem item in ctrl.listViewPhases.Items) {
				this.refreshInterventionListViewItem(item, ctrl.mnuThreadedMode.Checked);
			}
		}

		/// <summary>
		/// Only the first selected row is checked for import, whereas the Return key path checks
		/// every selected row.
		/// </summary>
		private void LV_DoubleClick(object sender, EventArgs e) {
			// Hvis noget er importeret, så vis ikke et pis som helst!
			if (ImportedJournalItemsFilter.IsInterventionImported((InterventionItem)ctrl.listViewPhases.SelectedItems[0].Tag))
				return;

			this.ShowStepByStepPlan();
		}

		/// <summary>
		/// Prints the wrapping window with the framework's style sheet. Nothing is printed when
		/// there is no wrapper window.
		/// </summary>
		private void printList_Click(object sender, EventArgs e) {
			Form form = this.WrapperWindow;
			if (form != null) {
				PrireRel.Framework.PrintTools.PrintForm(form, PrireRel.CybeTor.Framework.Statics.StyleSheetFileName);
			}
		}

		/// <summary>
		/// If any selected row is imported, every context menu item is disabled. Otherwise all
		/// items are first reset to disabled and then enabled according to the current selection.
		/// </summary>
		private void contextMenuSolution_Popup(object sender, EventArgs e) {
			// Hvis noget er importerede journalobjekter, stop alt.
			foreach (ListViewItem tmpLvi in ctrl.listViewPhases.SelectedItems) {
				if (ImportedJournalItemsFilter.IsInterventionImported((InterventionItem)tmpLvi.Tag)) {
					foreach (MenuItem item in ctrl.contextMenuSolution.MenuItems) {
						item.Enabled = false;
					}
					return;
				}
			}

			ctrl.mnuAddMaterials.Enabled = false;
			ctrl.mnuAddSchema.Enabled = false;
			ctrl.mnuAddStepByStep.Enabled = false;
			ctrl.mnuDepartments.Enabled = false;
			ctrl.mnuExpectedStartTimeAndDuration.Enabled = false;
			ctrl.mnuOffsetExpectedStart.Enabled = false;
			ctrl.mnuOpenSchema.Enabled = false;
			ctrl.mnuSetStatus.Enabled = false;
			ctrl.mnuEvalution.Visible = false;
			ctrl.mnuViewDetails.Enabled = false;
			ctrl.mnuEvalution.Enabled = false;

			if (ctrl.listViewPhases.SelectedItems.Count > 0)
			{
				ctrl.mnuAddMaterials.Enabled = true;
				ctrl.mnuAddSchema.Enabled = true;
				ctrl.mnuAddStepByStep.Enabled = true;
				// Step-by-step is offered only when every selected row is a top-level
				// intervention.
				foreach (InterventionListViewItem item in ctrl.listViewPhases.SelectedItems) {
					if (((InterventionItem)item.Tag).ParentIntervention != null) {
						ctrl.mnuAddStepByStep.Enabled = false;
						break;
					}
				}

				ctrl.mnuDepartments.Enabled = true;
				ctrl.mnuExpectedStartTimeAndDuration.Enabled = true;
				ctrl.mnuOffsetExpectedStart.Enabled = true;				
				ctrl.mnuOpenSchema.Enabled = true;
				ctrl.mnuSetStatus.Enabled = true;
				ctrl.mnuViewDetails.Enabled = true;
				// Evaluation is enabled only for a single selection, since mnuEvalution_Click
				// reads the first selected row.
				if (ctrl.listViewPhases.SelectedItems.Count == 1) {
					ctrl.mnuEvalution.Enabled = true;
				}
			}
		}

		/// <summary>
		/// Toggles threaded display and lets the control rebuild its rows. Later refreshes pick up
		/// the new state from the menu check.
		/// </summary>
		private void mnuThreadedMode_Click(object sender, EventArgs e) {
			ctrl.mnuThreadedMode.Checked = !ctrl.mnuThreadedMode.Checked;
			this.ThreadedMode = ctrl.mnuThreadedMode.Checked;
			ctrl.RebuildListViewItems();
		}

		private void _filterClass_Update(object sender, EventArgs e)
		{
			if (!ctrl.Visible)
				return;

			// The list passed at start is kept; when none was passed, all of the patient's
			// interventions are listed.
			setupSolutionView(null, this.alInterventions);
		}

		/// <summary>
		/// Looks up the dentist who documented the selected intervention's status and launches the
		/// evaluation function with that dentist's LoginId as the search key.
		/// </summary>
		private void mnuEvalution_Click(object sender, EventArgs e) {
			var tmpItem = ((ctrl.listViewPhases.SelectedItems[0]) as InterventionListViewItem).Tag as InterventionItem;

			FunctionArguments args = new FunctionArguments();
			DentistObject tmpDent = ((DentistObject)DataManagerFactory.DentistDataManager.GetObjectByID(tmpItem.Status.Documented.UserId.ToString()));

			args["studentIdForSearch"] = tmpDent.LoginId;
			LaunchFunctionEventAgrs oEvent = new LaunchFunctionEventAgrs("M700", args);
			base.OnFunctionLaunchRequest(this, oEvent);
		}

		#region IDisposable Members

		/// <summary>
		/// When disposing, detaches the filter, list view and cbm event handlers, then clears the
		/// list so the interventions drop their StatusChanged references to this view before the
		/// base class disposes.
		/// </summary>
		public override void Dispose(bool disposing) {

			if (disposing) {
				if (_filterClass != null) {
					_filterClass.Update -= new EventHandler(_filterClass_Update);
				}

				// Remove listeners for specific journal modifications.
				this.ctrl.listViewPhases.SelectedIndexChanged -= new EventHandler(LV_SelectedIndexChanged);
				this.ctrl.listViewPhases.ColumnsChanged -= new PrireRel.Controls.ListView.ColumnsChangedEventHandler(LV_ColumnsChanged);
				this.cbm.Diagnoses.ItemAdded -= new DiagnoseAdded(this.Diagnoses_ItemAdded);
				this.cbm.Interventions.ItemAdded -= new InterventionAdded(this.Interventions_ItemAdded);
				this.cbm.Materials.ItemAdded -= new MaterialAdded(this.Materials_ItemAdded);
                this.cbm.Results.ItemAdded -= new ResultAdded(this.Results_ItemAdded);

				ClearListView();
			}

			base.Dispose(disposing);
		}

		#endregion
	}
}
