/*
 * Hosts a patient screen that embeds six child function screens (M51_A, M51_B, M51_C, M14, M51_E
 * and M70) and drives them from a department-journal combo box. startFunction builds an AND filter
 * holding a department-journal filter and an imported-items filter and hands that one instance to
 * the five tab children. InitUIP then fills the combo from the patient's diagnoses and wires the
 * events. When the combo selection or the tab changes, ApplyDepartmentFilter changes the shared
 * filters in place and notifies only the child on the visible tab, while M70 receives the selected
 * journal and an enabled flag. Children report selections back through ObjectPush; these are
 * cached and passed on with the next notification.
 */
using System;
using System.Reflection;
using System.Configuration;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.Data;
using PrireRel.CybeTor.Framework;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Journal.DL;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.BM.Filters;
using PrireRel.CybeTor.Clinic.DL;
using PrireRel.CybeTor.NemSMS.UI;
using PrireRel.CybeTor.Printing;

using PrireRel.Data;
using PrireRel.Interfaces;
using PrireRel.General;
using static PrireRel.Configuration.Statics;
using PrireRel.CybeTor.Properties;

using static PrireRel.Framework.Statics;

using log4net;
using ClinicObject = PrireRel.CybeTor.Clinic.DL.ClinicObject;
using Statics = PrireRel.CybeTor.Framework.Statics;

namespace PrireRel.CybeTor.Journal.UI.ClinicalPatientDataCard
{
	/// <summary>
	/// 	Summary description for ClinicalDataCardUIP.
	/// </summary>
	public class ClinicalDataCardUIP : PatientContextUIPBase
	{

		#region global variables
		/// <summary>
		/// Created in InitUIP, so it is null until startFunction(args) has run; every combo and tab
		/// handler below assumes it exists.
		/// </summary>
		private ctrlClinicalDataCard ctrl;
		/// <summary>
		/// Ids returned by loadChildUIP and used with GetChildProcess to reach each embedded child;
		/// they keep their default value until InitUIP assigns them.
		/// </summary>
		private Guid guidTasks = new Guid();
		private Guid guidPhases = new Guid();
		private Guid guidSchemas = new Guid();
		private Guid guidMaterials = new Guid();
		private Guid guidM70 = new Guid();
		private Guid guidNotes = new Guid();


		// internal command objects
		CommandBase _cmdToothCard;
		CommandBase _cmdCreateEditWaitingListUIP;

		/// <summary>
		/// COM instance created by ShowXRay; Close logs it out and releases it, and ShowXRay
		/// releases any earlier instance before it creates a new one.
		/// </summary>
		BelbeNia.BelbeNiaObj arion;

		// Tilpasning af bygningen af M51
		ContinuationBusinessManager cbm;

		// Tilpasning af bygningen af M51
		IJournalItemFilter _jifAndFilter;
		/// <summary>
		/// Both sub-filters sit inside _jifAndFilter, which the tab children also hold, so
		/// ApplyDepartmentFilter changes them in place without passing the filter again.
		/// </summary>
		private FilterJournalItemsByDeptJournal _jifDeptJournalFilter;
		ImportedJournalItemsFilter _importedJournalItemsFilter;
		/// <summary>
		/// Keys in the FunctionArguments passed to children; CONST_DEPARTMENT_JOURNAL is also read
		/// from the caller's arguments in startFunction.
		/// </summary>
		const string CONST_FILTER_CLASS_ARGS_KEY = "filterClass";
		const string CONST_DEPARTMENT_JOURNAL = "departmentJournal";
		public const string CONST_SPLITTER_CONFIG_NAME = "splitContainerMainConfigName";

		// selection state
		ArrayList alSelectedInterventions;

		// tab page content passing
		const string CONST_SELECTED_TASKS = "selectedTasks";
		/// <summary>
		/// Keys used both to read selections pushed by children and to send them back in
		/// ApplyDepartmentFilter.
		/// </summary>
		const string CONST_SELECTED_PHASES = "selectedPhases";
		const string CONST_SELECTED_SCHEMAS = "selectedSchemas";
		const string CONST_SELECTED_MATERIALS = "selectedMaterials";

		/// <summary>
		/// Per-tab selection caches; null means "not sent". uip_ObjectPush clears all four on every
		/// push and refills only the one for the active tab.
		/// </summary>
		private ArrayList _arlSelectedTasks = null;
		private ArrayList _arlSelectedPhases = null;
		private ArrayList _arlSelectedSchemas = null;
		private ArrayList _arlSelectedMaterials = null;
		#endregion

		/// <summary>
		/// Makes the wrapper maximize only on the first activation, so a size the user picks later
		/// is kept.
		/// </summary>
		private bool isMaximizedOnce = false;

		/// <summary>
		/// Besides the base handling, a "requestSave" request is passed on as a fresh argument set
		/// to the M70 child only.
		/// </summary>
		public override void NotifyEnvironmentChange(FunctionArguments args)
		{
			base.NotifyEnvironmentChange(args);

			if (args.Contains("requestSave"))
			{
				FunctionArguments newargs = new FunctionArguments();
				newargs["requestSave"] = true;
				GetChildProcess(guidM70).NotifyEnvironmentChange(newargs);
			}
		}

		/// <summary>
		/// The screen cannot start without arguments; use the overload that takes
		/// FunctionArguments.
		/// </summary>
		public override void startFunction()
		{
			// Tilpasning af bygningen af M51
			throw new UnableToStartUIPException("parameters required");
		}

		// Tilpasning af bygningen af M51
		public override void startFunction(FunctionArguments args)
		{
			// Order matters here: the filters must exist before InitUIP, because InitUIP passes
			// _jifAndFilter to the children, and its first selection handler writes into
			// _importedJournalItemsFilter and _jifDeptJournalFilter.
			this.MenuItemPrint.Click += new EventHandler(MenuItemPrint_Click);

			MenuItemSave.Enabled = false;
			MenuItemDelete.Enabled = false;

			base.startFunction(args);

			// A caller may supply its own filter. If the value is not an IJournalItemFilter, "as"
			// yields null and a new JournalItemFilterAND is used.
			if (args.Contains(CONST_FILTER_CLASS_ARGS_KEY))
			{
				_jifAndFilter = args[CONST_FILTER_CLASS_ARGS_KEY] as IJournalItemFilter;
			}

			if (_jifAndFilter == null)
			{
				// Tilpasning af bygningen af M51
				_jifAndFilter = new JournalItemFilterAND();
			}

			_jifDeptJournalFilter = new FilterJournalItemsByDeptJournal((DiagnoseItem)null);
			_jifDeptJournalFilter = new FilterJournalItemsByDeptJournal((DiagnoseCollection)null);

			_importedJournalItemsFilter = new ImportedJournalItemsFilter(null);

			// Both sub-filters are added to whichever AND filter is in use, including one the
			// caller supplied.
			_jifAndFilter.Add(_jifDeptJournalFilter);
			_jifAndFilter.Add(_importedJournalItemsFilter);

			string splitContainerMainConfigName = null;

			// The splitter config name is optional; when it is missing or null, the control keeps
			// its own default.
			if (args.Contains(CONST_SPLITTER_CONFIG_NAME) && args[CONST_SPLITTER_CONFIG_NAME] != null)
			{
				splitContainerMainConfigName = (string)args[CONST_SPLITTER_CONFIG_NAME];
			}

			// A value that is not a DiagnoseItem reaches InitUIP as null, the same as a missing
			// key, so M70 starts disabled.
			if (args.Contains(CONST_DEPARTMENT_JOURNAL))
			{
				InitUIP(args[CONST_DEPARTMENT_JOURNAL] as DiagnoseItem, splitContainerMainConfigName);
			}
			else
			{
				InitUIP(null, splitContainerMainConfigName);
			}

			// Runs after InitUIP has made its own initial selection and sends the resulting filter
			// state to the child on the visible tab.
			ApplyDepartmentFilter();
		}

		/// <summary>
		/// The journals currently listed in the combo. It is rebuilt by LoadDepartmentJournalsCombo
		/// and read when the "Alle" row is selected.
		/// </summary>
		private DiagnoseCollection DC = new DiagnoseCollection(null);

		#region constructor
		/// <summary>
		/// Sets the function id and name and binds the screen to the patient context.
		/// </summary>
		public ClinicalDataCardUIP() : base()
		{
			FunctionID = "M51";
			FunctionName = "KLINISK PATIENTSTAMKORT";
			this.setWrappingContext(enumUIPContext.Patient);
		}
		#endregion


		public override void OnUIPActivated()
		{
			base.OnUIPActivated();
			
			if (this.isMaximizedOnce == false)
			{
				this.WrapperWindow.WindowState = FormWindowState.Maximized;
				this.isMaximizedOnce = true;
			}
		}

		/// <summary>
		/// The COM session is logged out and released before the base close runs.
		/// </summary>
		public override void Close()
		{
			if (arion != null)
			{
				arion.LogOutArion();																	
				System.Runtime.InteropServices.Marshal.ReleaseComObject(arion);
			}
			base.Close();
		}

		/// <summary>
		/// A dirty M70 child means the user is asked. Yes allows closing at once without the base
		/// check, No blocks it, and a clean child leaves the decision to the base.
		/// </summary>
		public override bool QueryClose()
		{
			if (this.GetChildProcess(guidM70).IsDirty)
			{
				DialogResult result = DisplayUserMessage(Resources.InputParserQueryClose, MessageBoxButtons.YesNo);
				if (result == DialogResult.Yes)
				{
					return true;
				}
				else
				{
					return false;

				}
			}
			else
			{
				return base.QueryClose();
			}

		}

		#region UIP init

		/// <summary>
		/// The combo is filled and the children are loaded before the SelectedIndexChanged handler
		/// is attached, so selections made while filling do not notify children that do not exist
		/// yet.
		/// </summary>
		private void InitUIP(DiagnoseItem departmentJournal, string splitContainerMainConfigName)
		{
			this.ctrl = new ctrlClinicalDataCard();

			if (splitContainerMainConfigName != null)
			{
				this.ctrl.splitContainerMain.ConfigName = splitContainerMainConfigName;
			}

			this.MainControl = this.ctrl;

			this.MenuItemCreate.Click += new EventHandler(MenuItemCreate_Click);
			this.MenuItemCreate.Text = "&Opret journal";

			// Tilpasning af bygningen af M51
			cbm = BusinessManagers.continuationBusinessManager(PatientObject);
			// Diagnoses are refreshed before LoadDepartmentJournalsCombo reads cbm.Diagnoses.
			cbm.refresh(false);
		
			LoadDepartmentJournalsCombo();
			// Attached after the first load; any later journal diagnosis added to the manager
			// rebuilds the combo.
			cbm.Diagnoses.ItemAdded += new DiagnoseAdded(Diagnoses_ItemAdded);   

			// Tilpasning af bygningen af M51
			this.guidTasks = this.loadChildUIP(this.ctrl.panelM51_A, "M51_A", CONST_FILTER_CLASS_ARGS_KEY, _jifAndFilter);

			this.guidPhases = this.loadChildUIP(this.ctrl.tabPhases, "M51_B", CONST_FILTER_CLASS_ARGS_KEY, _jifAndFilter);

			this.guidSchemas = this.loadChildUIP(this.ctrl.tabSchemas, "M51_C", CONST_FILTER_CLASS_ARGS_KEY, _jifAndFilter);

			this.guidMaterials = this.loadChildUIP(this.ctrl.tabMaterials, "M14", CONST_FILTER_CLASS_ARGS_KEY, _jifAndFilter);

			this.guidNotes = this.loadChildUIP(this.ctrl.tabPageNotes, "M51_E", CONST_FILTER_CLASS_ARGS_KEY, _jifAndFilter);
			
			// The trailing arguments are key/value pairs. M70 gets the journal, and "enabled" is
			// true only when a journal was passed in.
			this.guidM70 = this.loadChildUIP(this.ctrl.panelM70, "M70", CONST_DEPARTMENT_JOURNAL, departmentJournal, "enabled", departmentJournal != null);

			this.ctrl.tabControl1.SelectedIndexChanged += new EventHandler(this.OnSelectedTabChanged);
			this.ctrl.cmbDepartmentJournals.SelectedIndexChanged += new EventHandler(cmbDepartmentJournals_SelectedIndexChanged);

			JournalComboboxItem cbi = (JournalComboboxItem)this.ctrl.cmbDepartmentJournals.SelectedItem;
			// Because the handler is already attached, selecting the row whose GepjId matches the
			// passed journal can raise the selection handler straight away.
			if (departmentJournal != null)
			{
				foreach (JournalComboboxItem item in this.ctrl.cmbDepartmentJournals.Items)
				{
					DiagnoseItem journal = item.DepartmentJournal;
					if (journal != null && journal.GepjId == departmentJournal.GepjId)
					{
						this.ctrl.cmbDepartmentJournals.SelectedItem = item;
						break;
					}
				}
			}

			// Only the five tab children are subscribed; M70 pushes are not handled here.
			this.AttachObjectPushHandlers();
			
			//Menu
			this._cmdToothCard = new CommandBase("&Tandkort");
			this._cmdToothCard.Click += new EventHandler(this._cmdToothCard_Click);
			this.AddDynamicMenuItem(this._cmdToothCard);

			this._cmdCreateEditWaitingListUIP = new CommandBase("O&pret Henvisning");
			this._cmdCreateEditWaitingListUIP.Click += new EventHandler(this._cmdCreateEditWaitingListUIP_Click);
			this.AddDynamicMenuItem(this._cmdCreateEditWaitingListUIP);

            CommandBase cmd = new CommandBase("Bill&eder");
			cmd.Click += new EventHandler(OnOpenXRaySchema);
			this.AddDynamicMenuItem(cmd);

            // initial startup
            this.cmbDepartmentJournals_SelectedIndexChanged(null, null);

			// Clinical appointment button - CARE Rad integration
			ctrl.buttonNewAppointment.Click += new EventHandler(this.ButtonNewAppointment_Click);

			// SMS button - NemSMS integration
			ctrl.buttonSendNemSMS.Click += new EventHandler(this.ButtonSendNemSMS_Click);
			// The SMS button is enabled or disabled once per patient when the screen is built.
			ctrl.buttonSendNemSMS.Enabled = NemSMSUIHelper.EnableNemSMSButtonForPatient(PatientObject);
		}

		private void MenuItemCreate_Click(object sender, EventArgs e)
		{
			// Launches M511 with no viewport; the returned id is not kept.
			this.loadChildUIP(null, "M511");
		}

		public override void Dispose(bool disposing)
		{
			base.Dispose(disposing);
		}

		/// <summary>
		/// Rebuilds the combo rows and DC. A blank row is added first, the default journal SKS code
		/// is worked out, status notes under TMTAR02 diagnoses give labels to their parent
		/// journals, TMTJOUR journals are listed, and a default row is selected or created.
		/// </summary>
		private void LoadDepartmentJournalsCombo()
		{
			DC.Clear();
			this.ctrl.cmbDepartmentJournals.DataSource = null;
			this.ctrl.cmbDepartmentJournals.DisplayMember = null;
			this.ctrl.cmbDepartmentJournals.Items.Clear();
		
			ArrayList comboData = new ArrayList();

			// A row with no journal, so the user can clear the selection.
			comboData.Add(new JournalComboboxItem(null, ""));
			DiagnoseItem defaultItem = null;

			// Get departmentJournal from configuration
			string sksCodeForDepartmentJournal = null;
			Dictionary<int, string> journals = new Dictionary<int, string>();

			// Uses the DepartmentJournal code of the configured default clinic. If no default
			// clinic id is set or the clinic is not found, Statics.DefaultDepartmentSKSCode is
			// used instead.
			if (TMCGeneralConfig.DefaultClinicId.HasValue)
			{
				PrireRel.Data.DataObject clinicContainer = DataManagerFactory.ClinicDataManager.GetObjectByID(TMCGeneralConfig.DefaultClinicId.ToString());
				ClinicObject clinic = (ClinicObject)clinicContainer;
				if (clinic != null)
				{
					sksCodeForDepartmentJournal = clinic.DepartmentJournal;
				}
				else
				{
					sksCodeForDepartmentJournal = Statics.DefaultDepartmentSKSCode;
				}
			}
			else
			{
				sksCodeForDepartmentJournal = Statics.DefaultDepartmentSKSCode;
			}


			string imsKommune = "";
			string patientKommune = "";



			DiagnoseCollection dC = new DiagnoseCollection(null);
			foreach (DiagnoseItem item in cbm.Diagnoses)
			{
				dC.Add(item);

			}

			// Diagnoses are walked in the reverse of cbm.Diagnoses order. The journals dictionary
			// keeps the last value written for each parent GepjId, so this order decides which
			// note wins.
			dC.Reverse();
			// Collect all department journals
			foreach (DiagnoseItem item in dC)
            {
				if (item.SKSCode == "TMTAR02")
				{
					foreach (DiagnoseStatusItem dsi in item.statusHistory)
					{
						if(dsi.Note != null && dsi.Note.Contains("System note fra journalimport  :"))
                        {
							// The prefix is stripped. For a remainder "Abc KommuneId 1234", the
							// last four characters give "1234" as patientKommune, and the text
							// before "KommuneId" gives "Abc", or "Generel Abc" when the parent is
							// TMTJOUR001.
							imsKommune = dsi.Note.Replace("System note fra journalimport  :","");
							if (imsKommune.Contains("KommuneId"))
							{
								patientKommune = imsKommune.Substring((imsKommune.Length) - 4,4).Trim();
								
								if (item.ParentDiagnose.SKSCode == "TMTJOUR001")
								{
									imsKommune = "Generel "+imsKommune.Substring(0, imsKommune.IndexOf("KommuneId")).TrimEnd();
								}
								else
								{
									imsKommune = imsKommune.Substring(0, imsKommune.IndexOf("KommuneId")).TrimEnd();
								}
							}

							// When the code differs from the patient's HomeCountyCode, the parent
							// journal gets the label, unless another journal already has that
							// label, in which case it is marked "RemoveFromList". A matching code
							// always marks it "RemoveFromList".
							if (patientKommune != PatientObject.HomeCountyCode.ToString())
							{
					            if(journals.ContainsValue(imsKommune))
								{
									journals[item.ParentDiagnose.GepjId] = "RemoveFromList";
								}
								else
                                {
									journals[item.ParentDiagnose.GepjId] = imsKommune;
								}
							}
							else if (patientKommune == PatientObject.HomeCountyCode.ToString())
							{
								journals[item.ParentDiagnose.GepjId] = "RemoveFromList";
							}
						}
					}
				}
			}	
			
			foreach (DiagnoseItem item in dC)
			{
				if (item.SKSCode.StartsWith("TMTJOUR"))
				{
					// Unsubscribing first keeps repeated loads from attaching di_StatusChanged
					// more than once to the same item.
					item.StatusChanged -= new EventHandler(di_StatusChanged);
					item.StatusChanged += new EventHandler(di_StatusChanged);
					// A journal with a label is listed under that label with "Generel " removed.
					// One with no entry is listed with an empty label, and one marked
					// "RemoveFromList" is left out of the combo and DC.
					if (journals.ContainsKey(item.GepjId) && !journals[item.GepjId].Contains("RemoveFromList"))
					{
						comboData.Add(new JournalComboboxItem(item, journals[item.GepjId].Replace("Generel ", "")));
						DC.Add(item);
					}
					else if (!journals.ContainsKey(item.GepjId) || !journals[item.GepjId].Contains("RemoveFromList"))
					{
						comboData.Add(new JournalComboboxItem(item, ""));
	                    DC.Add(item);
					}
					// Look for default department journal
					if (sksCodeForDepartmentJournal == item.SKSCode && (item.Status != null && item.Status.SKScode != "TMTABA04" && item.Status.SKScode != "TMTABA05"))
					{
						defaultItem = item;
					}
				}
			}



			// If one was found, show it (a listener will also create a new corresponding M70)
			if (defaultItem != null)
			{
				// When a default exists the rows are sorted and then reversed; in the branch below
				// they are only sorted.
				comboData.Sort();
				comboData.Reverse();
				this.ctrl.cmbDepartmentJournals.DataSource = comboData;
				// Rows are matched by Term rather than by reference, because the bound rows are
				// the new objects built above.
				this.ctrl.cmbDepartmentJournals.SelectedItem = ResolvePreSelectedDeparmentJournalItem(defaultItem, this.ctrl.cmbDepartmentJournals.Items);
			}
			else // Otherwise create it
			{
				// No usable default was listed, so ResolveDepartmentJournal finds or creates one
				// and it is appended as an extra row.
				defaultItem = this.ResolveDepartmentJournal(sksCodeForDepartmentJournal);
				defaultItem.StatusChanged -= new EventHandler(di_StatusChanged);
				defaultItem.StatusChanged += new EventHandler(di_StatusChanged);

				comboData.Add(new JournalComboboxItem(defaultItem, ""));

				comboData.Sort();

				this.ctrl.cmbDepartmentJournals.DataSource = comboData;
				this.ctrl.cmbDepartmentJournals.SelectedItem = ResolvePreSelectedDeparmentJournalItem(defaultItem, this.ctrl.cmbDepartmentJournals.Items);
			}

		}

		/// <summary>
		/// Returns the first row whose journal has the same Term as activeDJ, or null if none does.
		/// The blank row is skipped because its journal is null.
		/// </summary>
		private static JournalComboboxItem ResolvePreSelectedDeparmentJournalItem(DiagnoseItem activeDJ, ComboBox.ObjectCollection departmentJournals)
		{
			foreach (JournalComboboxItem item in departmentJournals)
			{
				DiagnoseItem di = item.DepartmentJournal;
				if (di != null && di.Term == activeDJ.Term)
				{
					return item;
				}
			}
			return null;
		}
		#endregion

		/// <summary>
		/// Looks up the last diagnosis with the given code whose status is not TMTABA04 or
		/// TMTABA05. If there is none, it creates one with status TMTABA01 inside an edit session
		/// on the continuation manager.
		/// </summary>
		internal DiagnoseItem ResolveDepartmentJournal(string departmentJournalSKSCode)
		{
			DiagnoseItem defaultItem = null;

			ContinuationBusinessManager cbm = BusinessManagers.continuationBusinessManager(PatientObject);
			foreach (DiagnoseItem item in cbm.Diagnoses)
			{
				if (item.SKSCode == departmentJournalSKSCode && (item.Status.SKScode != "TMTABA04" && item.Status.SKScode != "TMTABA05"))
				{
					defaultItem = item;
				}
			}

			if (defaultItem == null)
			{
				cbm.Edit();
				try
				{
					// If creation or commit fails, the error is logged, an open edit is cancelled
					// so the manager is not left in edit mode, and the exception is rethrown.
					defaultItem = cbm.createDiagnoseItem(departmentJournalSKSCode, new LocationReference(313));
					defaultItem.Status.SKScode = "TMTABA01";
					cbm.Commit();
				}
				catch (Exception ex)
				{
					// Catch everything, just make sure we log it and then rethrow the exception
					// to maintain bubbling semantics
					log.Fatal("DepartmentJournalCreation failed: " + ex.ToString());
					if (cbm.InEditMode)
					{
						cbm.Cancel();
					}
					throw;
				}
			}
			
			return defaultItem;
		}

		/// <summary>
		/// Only diagnoses whose SKS code starts with TMTJOUR rebuild the combo; all other additions
		/// are ignored.
		/// </summary>
		void Diagnoses_ItemAdded(InterventionItem sender, DiagnoseItem diagnose)
		{
			if (diagnose.SKSCode.StartsWith("TMTJOUR"))
			{
				RefreshDepartmentJournalsCombo();
			}
		}

		/// <summary>
		/// Rebuilds the combo and restores the previous selection by GepjId, or the blank row if
		/// that was selected. DataSourceModifying stays true throughout, so the selection handler
		/// does nothing and children are not notified. If nothing was selected, nothing is
		/// reloaded.
		/// </summary>
		private void RefreshDepartmentJournalsCombo()
		{
			this.DataSourceModifying = true;
			JournalComboboxItem cbi = (JournalComboboxItem)this.ctrl.cmbDepartmentJournals.SelectedItem;
			if (cbi != null)
			{
				DiagnoseItem selectedJournal = cbi.DepartmentJournal;

				cbi = null;

				this.LoadDepartmentJournalsCombo();

				foreach (JournalComboboxItem item in this.ctrl.cmbDepartmentJournals.Items)
				{
					DiagnoseItem journal = item.DepartmentJournal;
					if (selectedJournal == null && journal == null)
					{
						this.ctrl.cmbDepartmentJournals.SelectedItem = item;
					}
					else if (selectedJournal != null && journal != null && selectedJournal.GepjId == journal.GepjId)
					{
						this.ctrl.cmbDepartmentJournals.SelectedItem = item;
						break;
					}
				}
			}
			this.DataSourceModifying = false;
		}

		#region helpers
		/// <summary>
		/// args must alternate string key and value; an odd count makes args[i+1] throw. For
		/// example, ("filterClass", f) sets FuncArgs["filterClass"] = f. The id returned is
		/// whatever the launch handler stored in LaunchedGuid.
		/// </summary>
		private Guid loadChildUIP(ScrollableControl viewPort, string funcId, params object[] args)
		{							
			LaunchFunctionEventAgrs launchFuncArgs = new LaunchFunctionEventAgrs(funcId, false, null, null);
			launchFuncArgs.ViewPort = viewPort;
			launchFuncArgs.FuncArgs["patientObject"] = this.PatientObject;
			
			
			for(int i=0;i<args.Length;i+=2)
			{
				launchFuncArgs.FuncArgs[(string)args[i]] = args[i+1];
			}
			this.OnFunctionLaunchRequest(this, launchFuncArgs);
			return launchFuncArgs.LaunchedGuid;
		}
		#endregion

		#region control event handlers

		/// <summary>
		/// Only the visible child is notified, so a tab switch sends the current filter state to
		/// the child that is newly shown.
		/// </summary>
		private void OnSelectedTabChanged(object sender, EventArgs e)
		{
			this.ApplyDepartmentFilter();
		}

		private bool DataSourceModifying = false;
		/// <summary>
		/// Ignored while RefreshDepartmentJournalsCombo rebuilds the combo. Otherwise it refreshes
		/// the tab child and tells M70 which journal is selected.
		/// </summary>
		private void cmbDepartmentJournals_SelectedIndexChanged(object sender, EventArgs e)
		{
			if (this.DataSourceModifying)
				return;

			this.ApplyDepartmentFilter();

			FunctionArguments args = new FunctionArguments();
			JournalComboboxItem cbi = this.ctrl.cmbDepartmentJournals.SelectedItem as JournalComboboxItem;
			if (cbi != null)
			{
				args[CONST_DEPARTMENT_JOURNAL] = cbi.DepartmentJournal;
				args["patientObject"] = this.PatientObject;
				// M70 is enabled only for a journal whose status code is TMTABA01; the blank row
				// or no selection disables it.
				bool containsOpenStatus = cbi.DepartmentJournal != null && cbi.DepartmentJournal.Status.SKScode == "TMTABA01";
				args["enabled"] = (cbi.DepartmentJournal != null) && containsOpenStatus;

				GetChildProcess(guidM70).NotifyEnvironmentChange(args);

				// Advarsel ved genåbning af lukket journal
				if (DataManagerFactory.KeywordDataManager.ShowClosedJournalWarning && cbi.DepartmentJournal != null && !containsOpenStatus)
				{
					MessageBox.Show(this.ctrl.FindForm(), "Bemærk at du har valgt en afsluttet journal.", "Advarsel", MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}
			}
			else
			{
				args["enabled"] = false;
				args["patientObject"] = this.PatientObject;
				GetChildProcess(guidM70).NotifyEnvironmentChange(args);
			}		
		}

		/// <summary>
		/// Updates the shared filters and sends the selection caches to the child on the visible
		/// tab only.
		/// </summary>
		private void ApplyDepartmentFilter()
		{
			FunctionArguments args = new FunctionArguments();
			args["selectedInterventions"] = alSelectedInterventions;
			
			JournalComboboxItem cbi = this.ctrl.cmbDepartmentJournals.SelectedItem as JournalComboboxItem;
			if (cbi != null)
			{
				// Nyt option: Fælles 'Import fra Patientjournal' knap
				_importedJournalItemsFilter.DepartmentJournal = cbi.DepartmentJournal;
				// A new empty collection is set on every call, so an earlier "Alle" selection does
				// not linger.
				_jifDeptJournalFilter.DeptJournals = new DiagnoseCollection(null);
				// The "Alle" row filters by every journal in DC and flags showAllDeptJournals; any
				// other row filters by its single journal, or by null for the blank row.
				if (cbi.Text == "Alle")
				{
					foreach (DiagnoseItem item in DC)
					{
						_jifDeptJournalFilter.DeptJournals.Add(item);
					}
					args["showAllDeptJournals"] = true;
				}
				else
				{
					_jifDeptJournalFilter.DeptJournal = cbi.DepartmentJournal;
					args[CONST_DEPARTMENT_JOURNAL] = cbi.DepartmentJournal;
				}
			}
			else
			{
				// With no selected row, only the department filter is cleared; the imported-items
				// filter keeps its last journal.
				this._jifDeptJournalFilter.DeptJournal = null;
			}

			// Tilpasning af bygningen af M51
			if (_arlSelectedTasks != null)
			{
				args[CONST_SELECTED_TASKS] = _arlSelectedTasks;
			}
			if (_arlSelectedPhases != null)
			{
				args[CONST_SELECTED_PHASES] = _arlSelectedPhases;
			}
			if (_arlSelectedMaterials != null)
			{
				args[CONST_SELECTED_MATERIALS] = _arlSelectedMaterials;
			}
			if (_arlSelectedSchemas != null)
			{
				args[CONST_SELECTED_SCHEMAS] = _arlSelectedSchemas;
			}

			if (this.ctrl.tabControl1.SelectedTab == this.ctrl.tabTasks)
			{
				GetChildProcess(guidTasks).NotifyEnvironmentChange(args);
			}

			if (this.ctrl.tabControl1.SelectedTab == this.ctrl.tabPhases)
			{
				GetChildProcess(guidPhases).NotifyEnvironmentChange(args);
			}

			if (this.ctrl.tabControl1.SelectedTab == this.ctrl.tabSchemas)
			{
				GetChildProcess(guidSchemas).NotifyEnvironmentChange(args);
			}

			if (this.ctrl.tabControl1.SelectedTab == this.ctrl.tabMaterials)
			{
				GetChildProcess(guidMaterials).NotifyEnvironmentChange(args);
			}

			if (this.ctrl.tabControl1.SelectedTab == this.ctrl.tabPageNotes)
			{
				GetChildProcess(guidNotes).NotifyEnvironmentChange(args);
			}
		}


		#endregion

		#region UIP events

		private void AttachObjectPushHandlers()
		{
			// One delegate instance is shared by the five tab children.
			UIPObjectPushEventHandlerDelegate handler = new UIPObjectPushEventHandlerDelegate(uip_ObjectPush);

			GetChildProcess(guidTasks).ObjectPush += handler;
			GetChildProcess(guidPhases).ObjectPush += handler;
			GetChildProcess(guidSchemas).ObjectPush += handler;
			GetChildProcess(guidMaterials).ObjectPush += handler;
			GetChildProcess(guidNotes).ObjectPush += handler;
		}

		/// <summary>
		/// Stores pushed interventions, re-applies the filter when an intervention is invalidated
		/// (except on the phases tab), then clears the caches and keeps only the selection for the
		/// active tab.
		/// </summary>
		private void uip_ObjectPush(IUIProcess sender, ObjectPushEventArgs objects)
		{
			log.DebugFormat("Received object push from {0}", sender.FunctionID);

			if (objects.PushedObjects.Contains("interventions"))
			{
				ArrayList als = objects.PushedObjects["interventions"] as ArrayList;
				alSelectedInterventions = als;		
			}

			// Tilpasning af bygningen af M51
			if (objects.PushedObjects.Contains("interventionInvalidated") && this.ctrl.tabControl1.SelectedTab != this.ctrl.tabPhases)
			{
				ApplyDepartmentFilter();
			}

			// Clearing before reading means a push without the active tab's key leaves every cache
			// null.
			_arlSelectedMaterials = null;
			_arlSelectedPhases = null;
			_arlSelectedSchemas = null;
			_arlSelectedTasks = null;

			// Tilpasning af bygningen af M51
			if (this.ctrl.tabControl1.SelectedTab == this.ctrl.tabTasks)
			{
				if (objects.PushedObjects.Contains(CONST_SELECTED_TASKS))
				{
					_arlSelectedTasks = (ArrayList)objects.PushedObjects[CONST_SELECTED_TASKS];
				}

				return;
			}

			// Tilpasning af bygningen af M51
			if (this.ctrl.tabControl1.SelectedTab == this.ctrl.tabPhases)
			{
				if (objects.PushedObjects.Contains(CONST_SELECTED_PHASES))
				{
					_arlSelectedPhases = (ArrayList)objects.PushedObjects[CONST_SELECTED_PHASES];

				}
				return;
			}

			// Tilpasning af bygningen af M51
			if (this.ctrl.tabControl1.SelectedTab == this.ctrl.tabMaterials)
			{
				if (objects.PushedObjects.Contains(CONST_SELECTED_MATERIALS))
				{
					_arlSelectedMaterials = (ArrayList)objects.PushedObjects[CONST_SELECTED_MATERIALS];

				}
				return;
			}

			// Tilpasning af bygningen af M51
			if (this.ctrl.tabControl1.SelectedTab == this.ctrl.tabSchemas)
			{
				if (objects.PushedObjects.Contains(CONST_SELECTED_SCHEMAS))
				{
					_arlSelectedSchemas = (ArrayList)objects.PushedObjects[CONST_SELECTED_SCHEMAS];

				}
				return;
			}

			// Tilpasning af bygningen af M51
			if (this.ctrl.tabControl1.SelectedTab == this.ctrl.tabPageNotes)
			{
				// The notes tab reads all four selections and then rebuilds
				// alSelectedInterventions. Selected tasks are treated as DiagnoseItem and their
				// interventions flattened; selected phases are added directly as InterventionItem.
				_arlSelectedTasks = (ArrayList)objects.PushedObjects[CONST_SELECTED_TASKS];
				_arlSelectedPhases = (ArrayList)objects.PushedObjects[CONST_SELECTED_PHASES];
				_arlSelectedSchemas = (ArrayList)objects.PushedObjects[CONST_SELECTED_SCHEMAS];
				_arlSelectedMaterials = (ArrayList)objects.PushedObjects[CONST_SELECTED_MATERIALS];

				alSelectedInterventions = new ArrayList();
				if (_arlSelectedTasks != null)
				{
					foreach (object objTask in _arlSelectedTasks)
					{
						foreach (InterventionItem itm in ((DiagnoseItem)objTask).Interventions)
						{
							alSelectedInterventions.Add(itm);
						}
					}
				}

				if (_arlSelectedPhases != null)
				{
					foreach (InterventionItem itm in _arlSelectedPhases)
					{
						alSelectedInterventions.Add(itm);
					}
				}
			}
		}

		/// <summary>
		/// Only the command named "Toothcard" is handled; other names do nothing.
		/// </summary>
		public override void DynamicEventHandler(object sender, EventArgs e)
		{
			string name = ((ICommand)sender).Name;
			if(name.Equals("Toothcard"))
			{
				this.loadChildUIP(null, "M200");
			}
		}

		private void MenuItemPrint_Click(object sender, EventArgs e)
		{
			// Prints the patient's journal with every other argument left null.
			PrintHelper.PrintJournal(PatientObject, null, null, null);
		}

		/// <summary>
		/// Any status change on a listed journal rebuilds the combo, since status decides both
		/// listing and defaults.
		/// </summary>
		private void di_StatusChanged(object sender, EventArgs e)
		{
			this.RefreshDepartmentJournalsCombo();
		}

		#endregion

		#region UI command helpers

		private void _cmdToothCard_Click(object sender, System.EventArgs e)
		{
			this.loadChildUIP(null, "M200");
		}


		private void _cmdCreateEditWaitingListUIP_Click(object sender, System.EventArgs e)
		{
			this.loadChildUIP(null, "M601");
		}

		private void OnOpenXRaySchema(object sender, System.EventArgs e)
		{
			ShowXRay();
		}

		/// <summary>
		/// Releases any earlier instance and reads four settings, each from the first keyword item,
		/// falling back to application settings when that is empty. It then creates the COM object
		/// by class id, sets credentials and read-only rights, and makes the patient active.
		/// </summary>
		private void ShowXRay()
		{
			//Remove Arion window
			if (arion != null)
			{
				System.Runtime.InteropServices.Marshal.ReleaseComObject(arion);
			}

			try
			{
				AppSettingsReader rdr = new AppSettingsReader();
				string ArionPath = string.Empty;
				string ArionUser = string.Empty;
				string ArionPassword = string.Empty;
				string ArionDefaultLogin = string.Empty;

				// Only the first keyword item counts; the loop breaks straight away.
				foreach (KeywordItem entry in DataManagerFactory.KeywordDataManager.GetKeyword("ArionPath").Items)
				{
					ArionPath = entry.Value;
					break;
				}

				if (ArionPath == string.Empty)
				{
					ArionPath = (string)rdr.GetValue("ArionPath", typeof(string));
				}

				foreach (KeywordItem entry in DataManagerFactory.KeywordDataManager.GetKeyword("ArionUser").Items)
				{
					ArionUser = entry.Value;
					break;
				}

				if (ArionUser == string.Empty)
				{
					ArionUser = (string)rdr.GetValue("ArionUser", typeof(string));
				}

				foreach (KeywordItem entry in DataManagerFactory.KeywordDataManager.GetKeyword("ArionPassword").Items)
				{
					ArionPassword = entry.Value;
					break;
				}
				if (ArionPassword == string.Empty)
				{
					ArionPassword = (string)rdr.GetValue("ArionPassword", typeof(string));
				}

				foreach (KeywordItem entry in DataManagerFactory.KeywordDataManager.GetKeyword("ArionDefaultLogin").Items)
				{
					ArionDefaultLogin = entry.Value;
					break;
				}
				if (ArionDefaultLogin == string.Empty)
				{
					ArionDefaultLogin = (string)rdr.GetValue("ArionDefaultLogin", typeof(string));
				}

				Type type = Marshal.GetTypeFromCLSID(new Guid("AD698564-4411-4187-BAEE-85E6F44EE165"));
				arion = (BelbeNia.BelbeNiaObj)Activator.CreateInstance(type);

				// Only the exact text "true" selects the configured account. Anything else uses
				// the logged-in user's name and password.
				if (ArionDefaultLogin == "true")
				{
					arion.UserName = ArionUser;
					arion.Password = ArionPassword;
				}
				else
				{
					arion.UserName = base.LoggedUserProfile.UserName;
					arion.Password = TMCUser.Password;
				}

				arion.ClientCaption = Application.ProductName;
				arion.ArionPath = ArionPath;
				// The wrapper window handle is passed as a 32-bit value.
				arion.ClientHWND = WrapperWindow.Handle.ToInt32();
				arion.UserIsSysAdmin = false;
				arion.UserHasWriteAccess = false;

				//Login
				arion.CareGiverName = base.LoggedUserProfile.UserName;

				//Set active patient								
				arion.SetActivePatient(PatientObject.EntityId, true);
			}
			catch (Exception ex)
			{
				throw ex;
			}
		}

		#region Nem SMS

		/// <summary>
		/// Launches M1110 with only the patient. No viewport is set, and the launched id is not
		/// kept.
		/// </summary>
		private void ButtonSendNemSMS_Click(object sender, EventArgs e)
		{
			LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("M1110", false, null, null);
			args.FuncArgs["patientObject"] = this.PatientObject;
			this.OnFunctionLaunchRequest(this, args);
		}

		#endregion

		#region CARE Rad appointment functionality

		/// <summary>
		/// Launches M212 the same way, with only the patient object as argument.
		/// </summary>
		private void ButtonNewAppointment_Click(object sender, System.EventArgs e)
		{
			LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("M212", false, null, null);
			args.FuncArgs["patientObject"] = this.PatientObject;
			this.OnFunctionLaunchRequest(this, args);
		}

		#endregion

		#endregion

		/// <summary>
		/// Logger for this class, used by ResolveDepartmentJournal and uip_ObjectPush.
		/// </summary>
		private static ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);


	}
}
