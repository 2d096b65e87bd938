/*
 * Presents a pick-list of schemas for one patient intervention, lets the user filter it by
 * department and schema type, and opens or prints the chosen schemas. Activation goes through
 * startFunction(args), which builds the control, wires its events, adds the command buttons and
 * fills the list. Show rebuilds the list from the intervention's results and calls
 * PrepareListViewItem for each row. The two filter handlers store their choice in shared fields
 * and call Show again. Opening is handed to the host, either as a completion callback or as a
 * request to launch another module.
 */
using System;
using System.Windows.Forms;
using PrireRel.Interfaces;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Framework;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.CybeTor.Data;
using System.Collections;

namespace PrireRel.CybeTor.Journal.UI.SelectSchemaToView
{
	/// <summary>
	/// Tool-context screen; the control, buttons, patient, intervention and filter state are all
	/// set up in startFunction(args) before any handler can run.
	/// </summary>
	public class SelectSchemaToViewUIP : ToolContextUIPBase
	{
        private SelectSchemaToViewControl _ctrl;
        private CommandBase _openButton;
        private CommandBase _openAllButton;
        private CommandBase _printAllButton;
        IPatient _patient;
        InterventionItem _activeIntervention;
        ContinuationBusinessManager _CBM;
        /// <summary>
        /// Department filter; null means no department restriction. When set, only schemas whose
        /// ClinicIds include this id are listed.
        /// </summary>
        private int? _affiliatedDept;
        /// <summary>
        /// Schema type filter; null means every type is shown. It is compared with TypeId as text.
        /// </summary>
        private int? _schemaType;

        /// <summary>
        /// The fields start null, so nothing is filtered until the user picks a department or type.
        /// </summary>
        public SelectSchemaToViewUIP()
		{
			FunctionID = "M572";
			FunctionName = "Vis skema";
		    _ctrl = null;
		    _affiliatedDept = null;
		    _schemaType = null;
        }

        public override void OnUIPActivated()
        {
        }

        /// <summary>
        /// The screen needs a patient and an intervention, so calling it without arguments is
        /// refused.
        /// </summary>
        public override void startFunction()
        {
            throw new NotSupportedException("M572 cannot be invoked without initial arguments.");
        }

		/// <summary>
		/// Requires "patientObject" and "interventionItem" entries of the right types, otherwise it
		/// throws. The control and its combo boxes are built before the handlers are attached. The
		/// buttons start disabled and are set only after the first Show.
		/// </summary>
		public override void startFunction(FunctionArguments args)
		{
            base.startFunction(args);

            _patient = args["patientObject"] as IPatient;
            if (_patient == null)
            {
                throw new NotSupportedException("Select schema to view module cannot be invoked without a PatientObject");
            }

            _activeIntervention = args["interventionItem"] as InterventionItem;
            if (_activeIntervention == null)
            {
                throw new NotSupportedException("Select schema to view module cannot be invoked without an intervention");
            }

            _ctrl = new SelectSchemaToViewControl();
            // Each combo lists every record by its display field, with "Alle" passed as an extra
            // choice.
            DataManagerFactory.ClinicDataManager.GetDataList().Populate(_ctrl._deptComboBox, "ShortName", "Alle");
            DataManagerFactory.SchemaTypeDataManager.GetDataList().Populate(_ctrl._schemaComboBox, "Name", "Alle");
            
            _ctrl._openSchema += new EventHandler(OpenOneSchema);
            _ctrl._deptSelected += new EventHandler(DepartmentFilterChanged);
            _ctrl._typeSelected += new EventHandler(SchemaTypeFilterChanged);
            _ctrl._selectionChanged += new EventHandler(ListViewSelectionChanged);
            // Activating a row, for example by double-click, opens it like the Open button does.
            _ctrl._schemaListView.ItemActivate += new EventHandler(OpenOneSchema);

            MainControl = _ctrl;

            MenuItemOK = null;
            MenuItemApply = null;

            setWrappingContext(enumUIPContext.Tool);
            
            _openButton = new CommandBase("&Åben");
            _openButton.Enabled = false;
            _openButton.TabIndex = 50;
            _openButton.Click += new EventHandler(OpenOneSchema);

            _openAllButton = new CommandBase("Åbe&n alle");
            _openAllButton.Enabled = false;
            _openAllButton.TabIndex = 51;
            _openAllButton.Click += new EventHandler(OpenAllSchema);

            _printAllButton = new CommandBase("Udskri&v alle");
            _printAllButton.Enabled = false;
            _printAllButton.TabIndex = 52;
            _printAllButton.Click += new EventHandler(PrintAllSchema);

            MenuItemCancel.TabIndex = 53;
            MenuItemCancel.Click += new EventHandler(AnnullerClicked);
            
            AddDynamicMenuItem(_openButton);
            AddDynamicMenuItem(_openAllButton);
            AddDynamicMenuItem(_printAllButton);

            _CBM = BusinessManagers.continuationBusinessManager(_patient);
            Show();
            // Runs after Show, so the button state matches the first list contents.
            TryEnablingActionButtons();
		}

	    /// <summary>
	    /// Clears the list and refills it, so it can be called again after each filter change.
	    /// Results are cut to one per SKSCode first, and rows appear in hashtable order rather than
	    /// in result order.
	    /// </summary>
	    private void Show()
	    {
	        _ctrl._schemaListView.Items.Clear();

	        SchemaItem si;

            Hashtable hashtable = new Hashtable();

	        foreach (ResultItem ri in _activeIntervention.Results)
	        {
	            // Keeps the result with the latest documented date for each code. Codes dated day
	            // 1 and day 3 keep the day 3 one. Because the test is <=, a later result with an
	            // equal date replaces the earlier one.
	            if (!hashtable.ContainsKey(ri.SKSCode) || ((ResultItem)hashtable[ri.SKSCode]).Status.Documented.Date <= ri.Status.Documented.Date)
	            {
                    hashtable[ri.SKSCode] = ri;
	            }
            }
            _ctrl._schemaListView.BeginUpdate();
            foreach(DictionaryEntry de in hashtable)
            {
                si = PrepareListViewItem((ResultItem)de.Value);
                if (si != null)
                {
                    _ctrl.AddItemToResults(si, (ResultItem)de.Value);
                }
            }
            _ctrl._schemaListView.EndUpdate();
        }

        /// <summary>
        /// Returns null, which hides the row, when no schema definition matches the code or when an
        /// active filter excludes it. Otherwise it builds the row text from the result and the
        /// definition.
        /// </summary>
        private SchemaItem PrepareListViewItem(ResultItem rItem)
        {
            DataList clinicList;
            DataList ourClinicList;
            SchemaDefinitionObject schemaDefinition = null;
            var sb = "";

            // This is a prefix match, so only the first definition whose code starts with the
            // result's code is used.
            DataList schemaList = DataManagerFactory.SchemaDefinitionDataManager.GetDataList(new SingleFieldStartsWithFilter("sKSKode", rItem.SKSCode));
            if (schemaList.Count == 0) { return null; }
            schemaDefinition = (SchemaDefinitionObject)schemaList.First;

            SchemaItem si = null;

            if (_affiliatedDept != null)
            {
                // With a department filter, only that department's short name is shown. If the
                // schema is not linked to it, or that clinic has no record, sb stays empty and the
                // row is dropped.
                foreach (int i in schemaDefinition.ClinicIds)
                {
                    if (i == _affiliatedDept)
                    {
                        ourClinicList = DataManagerFactory.ClinicDataManager.GetDataList(new SingleFieldFilter("clinicId", i));
                        foreach (ClinicObject co in ourClinicList)
                        {
                            sb += co.ShortName;
                            break;
                        }
                        break;
                    }
                }
                if (sb.Length == 0) { return null; }
            }
            else
            {
                // With no department filter, every linked clinic's short name is joined. For ids 4
                // and 7 naming "A" and "B", the text is "A, B, " with a trailing separator.
                foreach (int clinicId in schemaDefinition.ClinicIds)
                {
                    clinicList = DataManagerFactory.ClinicDataManager.GetDataList(new SingleFieldFilter("clinicId", clinicId.ToString())); 
                    // A clinic id with no clinic record is skipped.
                    if (clinicList.Count > 0)
                        sb += ((ClinicObject)clinicList.First).ShortName + ", ";
                }
            }
            
            if (_schemaType != null)
            {
                // Both sides are turned into text, so a type id of 3 matches a filter of 3
                // whatever their numeric types.
                if (schemaDefinition.TypeId.ToString() != _schemaType.ToString())
                {
                    return null;
                }
            }

            si = new SchemaItem();
            // If reading Term throws, the exception message becomes the row name, so the row is
            // still listed.
            try
            {
                si.SchemaName = rItem.Term;
            }
            catch (Exception e)
            {
                si.SchemaName = e.Message;
            }
            si.ChangedDate = rItem.Status.Item.Status.Documented.Date.ToShortDateString();
            si.ChangedBy = rItem.Status.Documented.Name;
            // The approver's initials are shown only for approved results; other rows get an empty
            // string.
            if(rItem.Status.isApproved)
                si.Approved = rItem.Status.Decided.Initials;
            else
                si.Approved = String.Empty;
            si.DeptName = sb;
            return si;
        }

        /// <summary>
        /// Open needs exactly one selected row, while Open all and Print all need only a non-empty
        /// list.
        /// </summary>
        private void TryEnablingActionButtons()
        {
            if (_ctrl.IsEmpty())
            {
                _openButton.Enabled = _openAllButton.Enabled = _printAllButton.Enabled = false;
                return;
            }

            _openButton.Enabled = _openAllButton.Enabled = _printAllButton.Enabled = true;
            if (_ctrl._schemaListView.SelectedItems.Count != 1)
            {
                _openButton.Enabled = false;
            }
        }
        #region Event handlers

	    private void AnnullerClicked(object sender, EventArgs e)
	    {
            Close();
        }

	    /// <summary>
	    /// Does nothing unless exactly one row is selected, which covers the list activation event
	    /// firing with several rows selected.
	    /// </summary>
	    private void OpenOneSchema(object sender, EventArgs e)
	    {
	        if (_ctrl._schemaListView.SelectedIndices.Count != 1)
	        {
	            return;
	        }
	        var schema = (ResultItem)_ctrl._schemaListView.SelectedItems[0].Tag;
            DisplaySchema(schema);
        }

	    /// <summary>
	    /// Looks up the definition again by code prefix, then picks one of three paths.
	    /// </summary>
	    private void DisplaySchema(ResultItem rItem)
	    { 
	        SchemaDefinitionObject sdo = null;
	        sdo = (SchemaDefinitionObject)DataManagerFactory.SchemaDefinitionDataManager
	            .GetDataList(new SingleFieldStartsWithFilter("sKSKode", rItem.SKSCode)).First;
	        if (sdo != null)
	        {	
                // When the caller expects a result, the definition and patient are returned to it
                // instead of opening anything.
                if (IsCallbackRequired)
	            {
	                FunctionArguments retVals = new FunctionArguments();
                    retVals["schemaDefinitionObject"] = sdo;
	                retVals["patientObject"] = _patient;
	                FunctionCompleteEventArgs fcea = new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Successful, retVals);
	                OnFunctionCompletion(this, fcea);
	                return;
	            }
                // Dynamic definitions always open in module M4008. Others open in the module named
                // by the definition, and a definition with neither is skipped.
                if (sdo.IsDynamic)
                {
                    LaunchModule("M4008", sdo, true, rItem);
                    return;
                }
                if (sdo.ModuleNumber != null && sdo.ModuleNumber.Length > 0)
                {
                    LaunchModule(sdo.ModuleNumber, sdo, true, rItem);
                    return;
                }
            }
            // If there was no delegate, or sdo definition exists, but there was no module number or dynamic graph data, there's not much we can do.
        }

	    /// <summary>
	    /// Sends every listed row through DisplaySchema in list order, whether it is selected or
	    /// not.
	    /// </summary>
	    private void OpenAllSchema(object sender, EventArgs e)
	    {
	        foreach (ListViewItem lvi in _ctrl._schemaListView.Items)
	        {
	            var schema = (ResultItem)lvi.Tag;
                DisplaySchema(schema);
            }
        }

        /// <summary>
        /// Packs the result, definition and patient, plus the intervention when passIntervention is
        /// true, and asks the host to launch moduleId.
        /// </summary>
        private void LaunchModule(string moduleId, SchemaDefinitionObject sdo, bool passIntervention, ResultItem rItem)
		{
			FunctionArguments args = new FunctionArguments();
			if(passIntervention)
			{
				args["interventionItem"] = _activeIntervention;
			}
			args["resultItem"] = rItem;
			args["schemaDefinitionObject"] = sdo;
			args["patientObject"] = _patient;
            LaunchFunctionEventAgrs lfea =
				new LaunchFunctionEventAgrs(moduleId, args);
			OnFunctionLaunchRequest(this, lfea);
        }

	    /// <summary>
	    /// The chosen department id arrives as the sender, and a null sender clears the filter. The
	    /// list is then rebuilt.
	    /// </summary>
	    private void DepartmentFilterChanged(object sender, EventArgs e)
	    {
	        var ev = (int?)sender;
	        if (ev == null)
	        {
                _affiliatedDept = null;
            }
	        else
	        {
                _affiliatedDept = ((int?)sender).Value;
            }

	        Show();
        }

	    /// <summary>
	    /// Same pattern for schema type; a null value removes the type filter.
	    /// </summary>
	    private void SchemaTypeFilterChanged(object sender, EventArgs e)
	    {
	        var ev = (int?) sender;
            _schemaType = ev;

	        Show();
        }

	    private void ListViewSelectionChanged(object sender, EventArgs e)
	    {
	        TryEnablingActionButtons();
        }

	    /// <summary>
	    /// Prints every listed row, one PrintSchema call each, using a single helper.
	    /// </summary>
	    private void PrintAllSchema(object sender, EventArgs e)
	    {
            var ph = new Printing.PrintHelper();
	        foreach (ListViewItem lvi in _ctrl._schemaListView.Items)
	        {
	            var schema = (ResultItem)lvi.Tag;
	            ph.PrintSchema(schema);
	        }
        }
        #endregion Event handlers

	    /// <summary>
	    /// Counts only the rows that are listed now, after the filters and the one-per-code
	    /// reduction.
	    /// </summary>
	    public int GetDisplayedSchemaCount()
	    {
	        return _ctrl._schemaListView.Items.Count;
	    }
    }
}
