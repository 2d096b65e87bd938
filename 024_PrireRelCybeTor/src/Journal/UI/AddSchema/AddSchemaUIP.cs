/*
 * Shows the active schema definitions, filtered by clinic and schema type, and lets the user pick
 * one. startFunction(args) first builds the control and loads the list through InitUIP and
 * FilterCriteriaChanged, then reads the patient and intervention from the arguments. Selecting an
 * item enables the command buttons. Activating an item or clicking a button runs OnOpenClick,
 * which either hands the chosen schema back to the caller or completes with a successor module
 * launch. The schemas DataList is fetched once and afterwards re-filtered in place on every combo
 * box change.
 */
using System;
using System.Linq;
using System.Collections;
using System.ComponentModel;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.Framework;
using PrireRel.Configuration;
using PrireRel.Interfaces;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using Statics = PrireRel.Configuration.Statics;

namespace PrireRel.CybeTor.Journal.UI.AddSchema
{
	public class AddSchemaUIP : ToolContextUIPBase
	{
		#region Fields

		// control and BM
		private ctrlAddSchema ctrl;
		private object _intervention;
		private IPatient _patient;
		private CommandBase _opretButton;
		private CommandBase buttonOpen;		// Schema er allerede oprettet
		
		// schema data
		private DataList schemas;

		#endregion Fields
		public override void OnUIPActivated()
		{
			base.OnUIPActivated();
		}

		#region Constructors
		public AddSchemaUIP()
		{
			this.FunctionID = "M571";
			this.FunctionName = "Tilføj skema";
		 }
		#endregion Constructors

		public override void startFunction()
		{
			base.startFunction ();
			InitUIP();		
		}

		public override void startFunction(FunctionArguments args)
		{
			base.startFunction (args);
			// Runs InitUIP, so the control and list exist before the arguments are read.
			startFunction();
			
			_patient = (IPatient)args["patientObject"];
			_intervention = args["interventionItem"];
			// In callback mode only the chosen schema is returned, so an intervention is needed
			// only when a module will be launched with it.
			if(_intervention == null && !IsCallbackRequired)
				throw new UnableToStartUIPException("an Intervention is required to launch this UIP");

			// Hvis schemamode = open, tilføj open knap
			if(args.Contains("openSchemaMode") && (bool) args["openSchemaMode"])
			{
				// Dropping this reference means the selection and filter handlers toggle only the
				// open command from here on.
				this._opretButton = null;
				this.buttonOpen = new CommandBase("Å&ben");
				this.buttonOpen.Click += new EventHandler(this.OnOpenClick);
				this.buttonOpen.Enabled = false;
				this.AddDynamicMenuItem(this.buttonOpen);
			}
		}

		#region Data Call
		private void InitUIP()
		{
			this.ctrl = new ctrlAddSchema();
			this.MainControl = this.ctrl;

			this.MenuItemCancel.Click += new System.EventHandler(this.OnCancelClick);
			this.ctrl.listViewSchemas.SelectedIndexChanged += new System.EventHandler(this.CLV_SelectedIndexChanged);
			// Activating a list item behaves exactly like clicking the command button.
			this.ctrl.listViewSchemas.ItemActivate += new System.EventHandler(this.OnOpenClick);
			this.MenuItemOK = null;
			this.MenuItemEnterKey = null;
			this.MenuItemApply = null;

			this._opretButton = new CommandBase("&Opret");
			this._opretButton.Click += new System.EventHandler(this.OnOpenClick);
			this._opretButton.Enabled = false;
			this._opretButton.TabIndex=52;
			this.AddDynamicMenuItem(this._opretButton);

			InitComboBoxes();
		}

		private void OnOpenClick(object sender, System.EventArgs e)
		{
			// Does nothing when no item is selected or when the selected item's Tag is not a
			// SchemaDefinitionObject.
			if(this.ctrl.listViewSchemas.SelectedItems.Count > 0)
			{
				SchemaDefinitionObject sdo = this.ctrl.listViewSchemas.SelectedItems[0].Tag as SchemaDefinitionObject;
				if(sdo == null) {return;}
				
				// In callback mode the schema goes back to the caller in the completion arguments
				// and no module is launched.
				if(this.IsCallbackRequired)
				{
					FunctionArguments args = new FunctionArguments();
					args["schemaDefinitionObject"] = sdo;
					FunctionCompleteEventArgs e1 = new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Successful,args);
					this.OnFunctionCompletion(this,e1);
					return;
				}

				// Dynamic schemas always use the fixed module M4008; other schemas use their own
				// module number. A schema with neither completes nothing, and this UIP stays open.
				if(sdo.IsDynamic)
				{
					this.LaunchModuleAndClose("M4008",sdo, true);
				}
				else if(sdo.ModuleNumber != null && sdo.ModuleNumber.Length > 0)
				{
					this.LaunchModuleAndClose(sdo.ModuleNumber, sdo, true);
				}
			}
		}

		private void OnCancelClick(object sender, System.EventArgs e)
		{
			this.CloseUIP(enumFunctionCompletionStatus.Canceled);
		}

		#endregion Data Call
		/// <summary>
		/// Every call in this class passes true, so the intervention is always forwarded along with
		/// the schema and the patient.
		/// </summary>
		private void LaunchModuleAndClose(string moduleId, SchemaDefinitionObject sdo, bool passIntervention)
		{
			FunctionArguments args = new FunctionArguments();
			if(passIntervention)
				args["interventionItem"] = _intervention;

			args["schemaDefinitionObject"] = sdo;
			args["patientObject"] = _patient;
			
			FunctionCompleteEventArgs e = new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Successful, moduleId, args);
			// Marks moduleId as the module to start when this function completes.
			e.LaunchSuccessor = true;

			this.OnFunctionCompletion(this,e);
		}

		private void CloseUIP(enumFunctionCompletionStatus status)
		{
			this.OnFunctionCompletion(this, new FunctionCompleteEventArgs(status));
		}


		#region EventHandlers from BM

		private void InitComboBoxes()
		{
			// The "Alle" entry sits at index 0, which FilterCriteriaChanged reads as "no
			// restriction".
			ctrl.comboBoxDepartment.Bind(DataManagerFactory.ClinicDataManager.GetDataList(), "ShortName", "Alle");
			ctrl.comboBoxSchemaType.Bind(DataManagerFactory.SchemaTypeDataManager.GetDataList(), "Name", "Alle");
				if(PrireRel.Framework.Product.IsTASJA) 
				{
					// The default clinic is preselected before the change handlers are attached,
					// so it does not trigger an extra reload. It is reflected by the explicit load
					// at the end of this method.
					if(Statics.TMCGeneralConfig.DefaultClinicId != -1) ctrl.comboBoxDepartment.SelectedValue=Statics.TMCGeneralConfig.DefaultClinicId.ToString();
				}
			ctrl.comboBoxDepartment.SelectedIndexChanged += new System.EventHandler(this.FilterCriteriaChanged);
			ctrl.comboBoxSchemaType.SelectedIndexChanged += new System.EventHandler(this.FilterCriteriaChanged);
			// Initial load of the list with whatever the combo boxes now show.
			this.FilterCriteriaChanged(null,null);
		}

		private void FilterCriteriaChanged(object sender, System.EventArgs e)
		{
			// The handlers stay detached until the end, so a combo box change raised during the
			// refresh cannot call this method again re-entrantly.
			this.ctrl.comboBoxDepartment.SelectedIndexChanged -= new System.EventHandler(this.FilterCriteriaChanged);
			this.ctrl.comboBoxSchemaType.SelectedIndexChanged -= new System.EventHandler(this.FilterCriteriaChanged);

			ClinicObject dept = null;
			SchemaTypeObject type = null;

			if(this.ctrl.comboBoxDepartment.SelectedIndex != 0)
				dept = (ClinicObject)this.ctrl.comboBoxDepartment.SelectedItem;
			
			if(this.ctrl.comboBoxSchemaType.SelectedIndex != 0)
				type = (SchemaTypeObject)this.ctrl.comboBoxSchemaType.SelectedItem;
				
			SchemaFilter criteria = new SchemaFilter(dept, type);
				
			// The first call fetches with the criteria. Later calls swap the single filter and
			// refresh the same list.
			if(this.schemas == null)
				this.schemas = DataManagerFactory.SchemaDefinitionDataManager.GetDataList(criteria);
			else
			{
				this.schemas.Filters.Clear();
				this.schemas.Filters.Add(criteria);
				this.schemas.Refresh();
			}

			// Keeps only the highest Version per SKSKode. For example, versions 1, 3 and 2 with
			// the same code leave only version 3. With equal versions, the first one seen stays.
			// Hashtable value order is not defined, so the list order is not either.
			Hashtable hash = new Hashtable();
			// some magic to only show newest version of each schema
			foreach(SchemaDefinitionObject sdo in this.schemas)
			{
				if(hash.ContainsKey(sdo.SKSKode))
				{
					SchemaDefinitionObject s = (SchemaDefinitionObject)hash[sdo.SKSKode];
					if(sdo.Version > s.Version)
						hash[sdo.SKSKode] = sdo;
				}
				else
				{
					hash[sdo.SKSKode] = sdo;
				}
			}
			ArrayList list = new ArrayList(hash.Values);
			this.ctrl.listViewSchemas.Populate(list, new SchemaListViewFormat());
			
			// Repopulating clears the selection, so both commands are disabled to match.
			if(this._opretButton != null)
				this._opretButton.Enabled = false;
			
			if(this.buttonOpen != null)
				this.buttonOpen.Enabled = false;
				
			this.ctrl.comboBoxDepartment.SelectedIndexChanged += new System.EventHandler(this.FilterCriteriaChanged);
			this.ctrl.comboBoxSchemaType.SelectedIndexChanged += new System.EventHandler(this.FilterCriteriaChanged);
			
		}

		private void CLV_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			// The commands are enabled whenever at least one item is selected.
			bool enabled = this.ctrl.listViewSchemas.SelectedItems.Count > 0;

			if(this._opretButton != null)
				this._opretButton.Enabled = enabled;
			
			if(this.buttonOpen != null)
				this.buttonOpen.Enabled = enabled;
		}

		#endregion EventHandlers from BM

		#region Data binding filters and formatters

		/// <summary>
		/// A null id means that criterion does not restrict anything.
		/// </summary>
		private class SchemaFilter : DataFilter
		{
			private int? deptId;
			private int? schemaTypeId;
			public SchemaFilter(ClinicObject dept, SchemaTypeObject schematype)
			{
				if(dept != null) this.deptId = dept.ClinicId;
				if(schematype != null) this.schemaTypeId = schematype.Id;
			}
			public override bool IsIncluded(DataObject DataObj)
			{
				bool found = true;
				SchemaDefinitionObject obj = DataObj as SchemaDefinitionObject;
				// A schema can list several clinics. It passes when the chosen clinic is among
				// them.
				if(this.deptId != null)
					found = found && obj.ClinicIds.IndexOf(this.deptId.Value) > -1;
				
				if(this.schemaTypeId != null)
					found = found && obj.TypeId == this.schemaTypeId.Value;

				// Inactive schemas are excluded regardless of the other criteria.
				found = found && obj.IsActive;

				return found;
			}

			/// <summary>
			/// Only the type and the active flag go into the query criteria. The clinic restriction
			/// is applied solely in IsIncluded.
			/// </summary>
			public override void SetCriteriaValues(ref DataObject DataObj)
			{
				SchemaDefinitionCriteria criteria = (SchemaDefinitionCriteria)DataObj;
				if(this.schemaTypeId != null)
					criteria.TypeId = this.schemaTypeId.Value;

				criteria.IsActive = true;
			}
		}

		/// <summary>
		/// Each list row shows only the schema's name.
		/// </summary>
		private class SchemaListViewFormat : PrireRel.Controls.ListViewFormat
		{
			public override void Populate(PrireRel.Controls.CleverListViewItem CLVI)
			{
				SchemaDefinitionObject schema = CLVI.Tag as SchemaDefinitionObject;
				CLVI.Populate(new string [] {schema.Name});
			}
		}
		#endregion Data binding filters and formatters
	}
}
