using System;
using System.Windows.Forms;
using System.Collections;

using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.Data.Drug;
using PrireRel.Data.Filters;
using PrireRel.Controls;

using PrireRel.Interfaces;
using PrireRel.CybeTor.Drug.DL;

namespace PrireRel.CybeTor.Medicine.UI.OrdinationHistory
{
	/// <summary>
	/// This UI Processor Handles functions with functional id "M160A"
	/// </summary>
	public class OrdinationHistoryUIP : PatientContextUIPBase
	{
		#region Fields

		/// <summary>
		/// User control of this module
		/// </summary>
		internal ctrlOrdinationHistory userCtrl;

		/// <summary>
		/// For information about the current patient
		/// </summary>
		private IPatient currPatient;

		/// <summary>
		/// The ordinations of the current patient
		/// </summary>
		private PrireRel.Data.DataList ordDL;

		#endregion


		#region Constructor

		/// <summary>
		/// Default constructor for initializing UIProcessorData
		/// </summary>  
		public OrdinationHistoryUIP() 
		{
			// This is the "M160A" function that the medicine overview launches into its upper
			// panel.
			FunctionID = "M160A";
			FunctionName = "Medicinhistorik";

			userCtrl = null;
			currPatient = null;			
		}

		#endregion


		#region IUIProcessor Members

		public override bool QueryClose()
		{
			return true;
		}

		/// <summary>
		/// Dispose of the module.
		/// </summary>
		public override void Dispose()
		{
			Dispose(true);
		}

		public override void OnUIPActivated()
		{

		}

		/// <summary>
		/// Start functions
		/// </summary>
		public override void startFunction()
		{
			// This function always needs a patient, so the call without arguments is rejected.
			throw new NotSupportedException("Medicinhistorik cannot be invoked without arguments");
		}

		/// <summary>
		/// Startup function with args
		/// </summary>
		/// <param name="args">Args: "patientObject"</param>
		public override void startFunction(FunctionArguments args)
		{
			//Move logic from base class
			base.startFunction (args);

			// base.startFunction runs before this check, so the base is already started when the
			// missing patient throws.
			if (args.Contains ("patientObject") == true)
			{
				currPatient = args["patientObject"] as IPatient;
			
				//Setup UI
				InitUIP ();
			}
			else
			{
				throw new NotSupportedException("Medicinhistorik cannot be invoked without a PatientObject");
			}
		}
		#endregion

		#region Private methods

		private void InitUIP()
		{
			//Create new instance of ctrl
			userCtrl = new ctrlOrdinationHistory();
			// MainControl must be set before setWrappingContext, because the base class uses it.
			MainControl = userCtrl;//Used by base class
			//Functions
			setWrappingContext(enumUIPContext.Patient);

			//Setup events
			this.userCtrl.newOrdinationButton.Click			+= new EventHandler(OnCreateNewOrdinance);
			// The button and the menu item share each handler, so their enabled states are kept
			// equal in OnSelectedIndexChange.
			this.userCtrl.stopOrdinationButton.Click		+= new EventHandler(OnStopOrdination);
			this.userCtrl.menuStopOrdination.Click			+= new EventHandler(OnStopOrdination);
			this.userCtrl.createReceiptButton.Click			+= new EventHandler(OnCreateNewReceipt);
			this.userCtrl.menuNewReceipt.Click				+= new EventHandler(OnCreateNewReceipt);
			this.userCtrl.copySelectedOrdButton.Click		+= new EventHandler(OnCopySelectedOrdination);
			this.userCtrl.menuShowOrdinations.Click			+= new EventHandler(OnShowOrdination);
			// ItemActivate opens the ordination, on a double-click as on Enter.
			this.userCtrl.medicineHistoryCLV.ItemActivate	+= new EventHandler(OnShowOrdination);
			this.userCtrl.menuItemApprove.Click				+= new EventHandler(OnApproval);
			this.userCtrl.menuPrintList.Click				+= new EventHandler(OnPrintList);
			this.userCtrl.menuShowPresHistory.Click			+= new EventHandler(OnShowPrescriptionHistory);
				
			//Selection change event
			this.userCtrl.medicineHistoryCLV.SelectedIndexChanged += new EventHandler(OnSelectedIndexChange);

			//Setup userCtrl components
			InitUserControls();
		}

		/// <summary>
		/// This runs once at start-up, when nothing is selected. Every action that needs a
		/// selection starts disabled, and OnSelectedIndexChange enables them later.
		/// </summary>
		private void InitUserControls()
		{
			//Populate the listview
			this.PopulateTheListView();

			//Update the default button enable state
			this.userCtrl.stopOrdinationButton.Enabled		= false;
			this.userCtrl.createReceiptButton.Enabled		= false;
			this.userCtrl.copySelectedOrdButton.Enabled		= false;
			this.userCtrl.menuStopOrdination.Enabled		= false;
			this.userCtrl.menuNewReceipt.Enabled			= false;
			this.userCtrl.menuShowOrdinations.Enabled		= false;
			this.userCtrl.menuItemApprove.Enabled			= false;
			// Printing stays enabled only if the list loaded at least one ordination. Nothing here
			// enables it again later.
			if (userCtrl.medicineHistoryCLV.Items.Count == 0)
			{
				this.userCtrl.menuPrintList.Enabled = false;
			}
			this.userCtrl.menuShowPresHistory.Enabled		= false;
		}

		/// <summary>
		/// Populate medicine history collection list view.
		/// </summary>
		private void PopulateTheListView()
		{
			//Get the list and bind it to the clv
			this.ordDL = DataManagerFactory.OrdinationDataManager.GetDataList(new SingleFieldFilter("patientId", currPatient.EntityId));
			// The column configuration must be loaded before Bind, because
			// OrdinationCLVFormat.Populate fills only the columns that exist.
			userCtrl.medicineHistoryCLV.LoadColumnConfig();
			// ordDL is kept in a field so the bound list stays referenced for the life of this
			// UIP.
			userCtrl.medicineHistoryCLV.Bind(ordDL, new OrdinationCLVFormat());
			
			//Attach listener
			PrireRel.CybeTor.Data.DataManagerFactory.PrescriptionDataManager.GetDataList(new SingleFieldFilter("patientId", currPatient.EntityId)).DataListChanged += new EventHandler<PrireRel.Data.DataListChangedEventArgs>(OnPrescriptionsChange);
		}
		
		/// <summary>
		/// Creates some test data within a prescription.
		/// </summary>
		private void CreateTestData()
		{
			// This builds a prescription and links to it an ordination for each drug found. Its
			// details are fixed values.
			PrescriptionObject presObj = new PrescriptionObject();
			presObj.PatientId = currPatient.EntityId;
			presObj.PatientCpr = currPatient.PersonCpr;
			presObj.PatientName = currPatient.PersonFirstName + " " + currPatient.PersonLastName;
			presObj.PharmacyName = "Union Chemists";
			presObj.PharmacyAddress = "No. 2, Union Place";
			presObj.PharmacyId = "1";
			presObj.PharmacyZipCity = "02000";
			presObj.DocumentedBy = this.LoggedUserProfile.UserId;
			presObj.Documented = DateTime.Now;
			presObj.Notes = "M160A test prescription";

			// The created prescription replaces presObj so that its Id can be used by
			// AddOrdinationId.
			presObj = DataManagerFactory.PrescriptionDataManager.Create(presObj) as PrescriptionObject;
			
			foreach (PrireRel.Data.Drug.DrugDescriptorObject drugDescriptor in DataManagerFactory.DrugDataManager.FindDrugDescriptors("Viagra", DrugCatalogues.LMS))
			{
				//Create ordination for each drug found
				OrdinationObject ordObj = new OrdinationObject();
				ordObj.DrugId = drugDescriptor.SKU;
				ordObj.DrugName = drugDescriptor.Name;
				ordObj.PackageSize = drugDescriptor.PackageSize;
				ordObj.Manufactorer = "UNITTEST";
				ordObj.PatientId = currPatient.EntityId;

				//add a indication
				DrugObject fetchedDrug = DataManagerFactory.DrugDataManager.GetLMSDrug(drugDescriptor.SKU);
				ordObj.ATCCode = fetchedDrug.ATCCode;
				foreach (PrireRel.Data.Drug.DrugDescriptorIndicationObject indication in fetchedDrug.ValidIndications)
				{
					// Only the first valid indication is used. With none, the indication stays
					// unset.
					ordObj.IndicationCode = indication.Code.ToString();
					ordObj.IndicationName = indication.String;
					break;
				}
				
				//add a dosage
				foreach (PrireRel.Data.Drug.DrugDescriptorDosisObject dosage in fetchedDrug.ValidDosis)
				{
					// Only the first valid dosage is used. With none, the dosage stays unset.
					ordObj.DosageCode = dosage.Code.ToString();
					ordObj.DosageName = dosage.String;
					break;
				}
				
				ordObj.Documented = DateTime.Now;
				ordObj.DocumentedBy = this.LoggedUserProfile.UserId;

				//Save ordination
				OrdinationObject newObj = DataManagerFactory.OrdinationDataManager.Create(ordObj) as OrdinationObject;

				//Make relation to prescription
				PrireRel.CybeTor.Data.DataManagerFactory.PrescriptionDataManager.AddOrdinationId(presObj.Id, newObj.Id);
			}
		}

		#endregion


		#region EventHandlers

		private void OnPrescriptionsChange(object sender, PrireRel.Data.DataListChangedEventArgs args)
		{
			// The prescription count and the PN state of each row depend on prescriptions, so
			// every row is rebuilt when they change.
			userCtrl.medicineHistoryCLV.RebuildAll();
		}

		private void OnCreateNewOrdinance(object sender, EventArgs e)
		{
			//Fire event to subscriber
			LaunchFunctionEventAgrs launchArgs = new LaunchFunctionEventAgrs("M160A1", false, null);//Target viewport = Parent
			launchArgs.FuncArgs["patientObject"] = this.currPatient;
			OnFunctionLaunchRequest(this, launchArgs);
		}

		/// <summary>
		/// Handle the event when the selection of the list view is changed
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void OnSelectedIndexChange(object sender, EventArgs e)
		{
            //Check if a stop date is valid
            bool containsStopDate = (this.userCtrl.medicineHistoryCLV.SelectedItems.Count > 0 ? false : true);
            // An empty selection counts as "stopped", which turns Stop and Prescription off. One
            // stopped ordination among the selected does the same.
            foreach (CleverListViewItem item in this.userCtrl.medicineHistoryCLV.SelectedItems)
            {
				OrdinationObject ord = item.Tag as OrdinationObject;
				if (ord.Seponated != null)
				{
					containsStopDate = true;
					break;
				}
            }

			this.userCtrl.stopOrdinationButton.Enabled = !containsStopDate;
			this.userCtrl.menuStopOrdination.Enabled = !containsStopDate;

			this.userCtrl.createReceiptButton.Enabled = false;
			// At most 3 ordinations may go on one prescription. For example, 4 selected active
			// orders disable the prescription action.
			if ((containsStopDate == false) && (this.userCtrl.medicineHistoryCLV.SelectedItems.Count <= 3))	//Max. 3 medicines on a prescription
			{
				this.userCtrl.createReceiptButton.Enabled = true;
			}
			this.userCtrl.menuNewReceipt.Enabled = this.userCtrl.createReceiptButton.Enabled;
			
			// Copy and Show need exactly one selected row, because both handlers read
			// SelectedItems[0].
			this.userCtrl.copySelectedOrdButton.Enabled = (this.userCtrl.medicineHistoryCLV.SelectedItems.Count == 1);
			this.userCtrl.menuShowOrdinations.Enabled = this.userCtrl.copySelectedOrdButton.Enabled;

			//Check if there a prescription for this ordination. If yes then use readOnlyMode
			containsStopDate = false;
			// Prescription history is offered only for a single selected ordination. It must
			// appear on at least one prescription and have no PN value set.
			if (this.userCtrl.medicineHistoryCLV.SelectedItems.Count == 1)
			{
				OrdinationObject ordObj = this.userCtrl.medicineHistoryCLV.SelectedItems[0].Tag as OrdinationObject;
				if (OrdinationCLVFormat.GetDrugToPrescriptionAssociationFrequency(ordObj) > 0)
				{
					if (ordObj.ProNecessare == null)
					{
						containsStopDate = true;
					}
				}
			}
			this.userCtrl.menuShowPresHistory.Enabled = containsStopDate;

			// Enable approve if the user is allowed
			if ((this.LoggedUserProfile.IsInRole(enumUserRoles.Admin) == false) &&
				(this.LoggedUserProfile.IsInRole(enumUserRoles.Accounting) == false) &&
				(this.LoggedUserProfile.IsInRole(enumUserRoles.Assistant) == false) &&
				(this.LoggedUserProfile.IsInRole(enumUserRoles.Dentist) == false) )
			{
				this.userCtrl.menuItemApprove.Enabled	= false;
				containsStopDate = (this.userCtrl.medicineHistoryCLV.SelectedItems.Count > 0 ? false : true);
				foreach (CleverListViewItem item in this.userCtrl.medicineHistoryCLV.SelectedItems)
				{
					OrdinationObject ord = item.Tag as OrdinationObject;
					if ((ord.Approved != null))
					{
						containsStopDate = true;
						break;
					}
				}

				//Update the enable state for stop button
				this.userCtrl.stopOrdinationButton.Enabled = !containsStopDate;
				this.userCtrl.menuStopOrdination.Enabled = !containsStopDate;
			}
			else
			{
				// Users in these roles may approve only when the selection is not empty and none
				// of it is approved yet.
				containsStopDate = (this.userCtrl.medicineHistoryCLV.SelectedItems.Count > 0 ? false : true);
				foreach (CleverListViewItem item in this.userCtrl.medicineHistoryCLV.SelectedItems)
				{
					OrdinationObject ord = item.Tag as OrdinationObject;
					if ((ord.Approved != null))
					{
						containsStopDate = true;
						break;
					}
				}             
				this.userCtrl.menuItemApprove.Enabled = !containsStopDate;
			}
		}

		/// <summary>
		/// Stop button event
		/// </summary>
		private void OnStopOrdination(object sender, EventArgs e)
		{
			// M9000 is launched with a callback. The chosen stop date comes back in
			// M565_A_Response.
			LaunchFunctionEventAgrs launchArgs = new LaunchFunctionEventAgrs("M9000", true, new UIPCallBackDelegate(M565_A_Response), null);
			OnFunctionLaunchRequest (this, launchArgs);
		}
		/// <summary>
		/// This is the callback function for the wrapper window.
		/// </summary>
		/// <param name="functionCompleteEventArgs"></param>
		private void M565_A_Response(FunctionCompleteEventArgs functionCompleteEventArgs)
		{
			// A cancelled dialog leaves every ordination unchanged.
			if(functionCompleteEventArgs.CompletionStatus == enumFunctionCompletionStatus.Successful)
			{
                // The stop date goes to every ordination still selected when the dialog completes.
                DateTime stopDate = (DateTime)functionCompleteEventArgs.ReturnValues["Date"];

				//Stop the ord objects
                foreach (CleverListViewItem item in this.userCtrl.medicineHistoryCLV.SelectedItems)
                {
		            OrdinationObject ord = item.Tag as OrdinationObject;
                    ord.Seponated = stopDate;
		            // Each ordination is saved on its own, one Update call per ordination.
		            DataManagerFactory.OrdinationDataManager.Update(ord);
                }
			}
		}
		 
		/// <summary>
		/// Create a new receipt by making a new serialized prescription object with a subset of the ordinations.
		/// </summary>
		private void OnCreateNewReceipt(object sender, EventArgs e)
		{
            // The handler enables this only for 1 to 3 active selected ordinations, and they are
            // passed on in selection order.
            ArrayList ordinationList = new ArrayList();

		    foreach (CleverListViewItem item in this.userCtrl.medicineHistoryCLV.SelectedItems)
		    {
		        OrdinationObject ord = item.Tag as OrdinationObject;
                ordinationList.Add(ord);
		    }

            //Browse prescription
            LaunchFunctionEventAgrs launchArgs1 = new LaunchFunctionEventAgrs("M160B1", false, null, null);//Target viewport = Parent
			launchArgs1.FuncArgs["patientObject"] = this.currPatient;
            launchArgs1.FuncArgs["ordinationObjects"] = ordinationList;
			OnFunctionLaunchRequest(this, launchArgs1);
		}

		/// <summary>
		/// Copy the selected ordination and launch M160A1 new ordination screen with predefined ordination.
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void OnCopySelectedOrdination(object sender, EventArgs e)
		{
			//Fire event to subscriber
			LaunchFunctionEventAgrs launchArgs = new LaunchFunctionEventAgrs("M160A1", false, null, null);//Target viewport = Parent
			launchArgs.FuncArgs["patientObject"] = this.currPatient;
			// "cloneOrdination" makes M160A1 start from a copy of the selected ordination, not
			// edit the ordination itself.
			launchArgs.FuncArgs["ordinationObject"] = this.userCtrl.medicineHistoryCLV.SelectedItems[0].Tag as OrdinationObject;
			launchArgs.FuncArgs["cloneOrdination"] = true;
			OnFunctionLaunchRequest(this, launchArgs);
		}

		private void OnShowOrdination(object sender, EventArgs e)
		{
			//Fire event to subscriber
			LaunchFunctionEventAgrs launchArgs = new LaunchFunctionEventAgrs("M160A1", false, null, null);//Target viewport = Parent
			launchArgs.FuncArgs["patientObject"] = this.currPatient;
			launchArgs.FuncArgs["ordinationObject"] = this.userCtrl.medicineHistoryCLV.SelectedItems[0].Tag as OrdinationObject;
			//Update with readonly flag for ordinations only present in prescriptions
			OrdinationObject ordObj = this.userCtrl.medicineHistoryCLV.SelectedItems[0].Tag as OrdinationObject;
			// An ordination that is on any prescription always opens read-only, whatever the
			// user's role.
			if (OrdinationCLVFormat.GetDrugToPrescriptionAssociationFrequency(ordObj) > 0)
			{
				launchArgs.FuncArgs["readOnlyMode"] = true;
			}
			else  if ((ordObj.Approved != null)&&
				(this.LoggedUserProfile.IsInRole(enumUserRoles.Admin) == false) &&
				(this.LoggedUserProfile.IsInRole(enumUserRoles.Accounting) == false) &&
				(this.LoggedUserProfile.IsInRole(enumUserRoles.Assistant) == false) &&
				(this.LoggedUserProfile.IsInRole(enumUserRoles.Dentist) == false) )
			{
				launchArgs.FuncArgs["readOnlyMode"] = true;
			}

			//Fire the event
			OnFunctionLaunchRequest(this, launchArgs);
		}

		/// <summary>
		/// Create a printout of the list view contents.
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void OnPrintList(object sender, EventArgs e)
		{
			// The print header reads as the function name, then the CPR number, a comma, and the
			// patient's first and last name.
			string userInfoLine = String.Format("{0}: {1}, {2} {3}", this.FunctionName, currPatient.PersonCpr, currPatient.PersonFirstName, currPatient.PersonLastName);
			this.userCtrl.medicineHistoryCLV.Print(LoggedUserProfile.UserName, userInfoLine, true, true);
		}

		private void OnShowPrescriptionHistory(object sender, EventArgs e)
		{
			LaunchFunctionEventAgrs launchArgs = new LaunchFunctionEventAgrs("M160A3", false, null, null);//Target viewport = Parent
			launchArgs.FuncArgs["patientObject"] = this.currPatient;
			launchArgs.FuncArgs["ordinationObject"] = this.userCtrl.medicineHistoryCLV.SelectedItems[0].Tag as OrdinationObject;
			OnFunctionLaunchRequest(this, launchArgs);
		}

		private void OnApproval(object sender, EventArgs e)
		{
			foreach (CleverListViewItem item in this.userCtrl.medicineHistoryCLV.SelectedItems)
			{
				// Every selected ordination is stamped with the same user and the current time,
				// then saved one at a time.
				PrireRel.CybeTor.Drug.DL.OrdinationObject o = (item.Tag as OrdinationObject);
				o.Approved = DateTime.Now;
				o.ApprovedBy = LoggedUserProfile.UserId;
				DataManagerFactory.OrdinationDataManager.Update(o);
			}
		}
		#endregion


		#region Format class

		/// <summary>
		/// This turns an OrdinationObject into the row texts of the list. The order of the values
		/// follows the order of the columns.
		/// </summary>
		class OrdinationCLVFormat : ListViewFormat
		{
			private string GetDrugStrength(int drugID)
			{
				// An empty string is returned when the drug is not found in the LMS catalogue.
				string strength = String.Empty;
				DrugObject drugObject = PrireRel.CybeTor.Data.DataManagerFactory.DrugDataManager.GetLMSDrug(drugID);

				if (drugObject != null)
				{
					return drugObject.DrugStrength;
				}

				return strength;
			}

			/// <summary>
			/// Format the seponated date.
			/// </summary>
			/// <param name="ordObj"></param>
			/// <returns></returns>
			private string GetDrugStopDate(OrdinationObject ordObj)
			{
				// An ordination with no stop date shows an empty cell.
				if (ordObj.Seponated == null)
				{
					return String.Empty;
				}
				return ordObj.Seponated.Value.ToShortDateString();
			}

			/// <summary>
			/// Gets the indication name at the object or if of empty lookup the type name.
			/// </summary>
			/// <param name="ordObj"></param>
			/// <returns></returns>
			private string GetDrugIndication(OrdinationObject ordObj)
			{
				// First try setting the valid indication name
				if (ordObj.IndicationName.Trim() != String.Empty)
				{
					// The name stored on the ordination wins. The catalogue lookup runs only when
					// that name is blank.
					return ordObj.IndicationName;
				}

				//Lookup the name
				DrugObject drugObject = PrireRel.CybeTor.Data.DataManagerFactory.DrugDataManager.GetLMSDrug(ordObj.DrugId);
				if (drugObject != null)
				{
					foreach (PrireRel.Data.Drug.DrugDescriptorIndicationObject indication in drugObject.ValidIndications)
					{
						// Codes are compared as text, because the ordination stores them as
						// strings.
						if (indication.Code.ToString() == ordObj.IndicationCode)
						{
							return indication.String;
						}
					}
				}

				// An unknown drug or an unmatched code gives an empty cell.
				return String.Empty;
			}

			/// <summary>
			/// Gets the dose name at the object or if of empty lookup the type name.
			/// </summary>
			/// <param name="ordObj"></param>
			/// <returns></returns>
			private string GetDrugDose(OrdinationObject ordObj)
			{
				// First try getting the valid dosage name
				if (ordObj.DosageName.Trim() != String.Empty)
				{
					// The stored dosage name wins over the catalogue lookup, in the same way as
					// for the indication.
					return ordObj.DosageName;
				}

				//Lookup the name
				DrugObject drugObject = PrireRel.CybeTor.Data.DataManagerFactory.DrugDataManager.GetLMSDrug(ordObj.DrugId);
				if (drugObject != null)
				{
					foreach (PrireRel.Data.Drug.DrugDescriptorDosisObject dosage in drugObject.ValidDosis)
					{
						if (dosage.Code.ToString() == ordObj.DosageCode)
						{
							return dosage.String;
						}
					}
				}
				
				return String.Empty;
			}

			/// <summary>
			/// Reads the package size from the ord object.
			/// </summary>
			/// <param name="ordObj"></param>
			/// <returns></returns>
			private string GetPackageSize(OrdinationObject ordObj)
			{
				return ordObj.PackageSize;
			}

			/// <summary>
			/// Gets the initials of the user that created the ordination.
			/// </summary>
			/// <param name="dentistID"></param>
			/// <returns></returns>
			private string GetCreatedByInitials(int dentistID)
			{
				// The dentist is looked up by the id converted to text.
				PrireRel.General.DentistObject dentist = DataManagerFactory.DentistDataManager.GetObjectByID(dentistID.ToString()) as PrireRel.General.DentistObject;
				return dentist.Initials;
			}

			/// <summary>
			/// Gets the name from a dentist id.
			/// </summary>
			/// <param name="dentistID"></param>
			/// <returns></returns>
			private string GetDrugApproverName(int? dentistID)
			{
				PrireRel.General.DentistObject dentist = DataManagerFactory.DentistDataManager.GetObjectByID(dentistID.ToString()) as PrireRel.General.DentistObject;
				return dentist.Name;
			}

			/// <summary>
			/// Gets the latest association to a prescription.
			/// </summary>
			/// <param name="ordObj"></param>
			/// <returns></returns>
			private string GetDrugToPrescriptionAssociationDate(OrdinationObject ordObj)
			{
				DateTime? latest = null;
				PrireRel.Data.DataList prescripionsList = PrireRel.CybeTor.Data.DataManagerFactory.PrescriptionDataManager.GetDataList(new SingleFieldFilter("patientId", ordObj.PatientId));
				foreach (PrescriptionObject prescription in prescripionsList)
				{
					foreach (OrdinationObject ordination in PrireRel.CybeTor.Data.DataManagerFactory.PrescriptionDataManager.FindPrescriptionsOrdinations(prescription.Id))
					{
						if (ordObj.Id == ordination.Id)
						{
							if ((latest == null) || (prescription.Documented > latest.Value))
							{
								latest = prescription.Documented;
							}
							break;
						}
					}
				}
				return (latest == null ? String.Empty : latest.Value.ToShortDateString());
			}

			/// <summary>
			/// Gets the number of association to a prescription.
			/// </summary>
			/// <param name="ordObj"></param>
			/// <returns></returns>
			public static int GetDrugToPrescriptionAssociationFrequency(OrdinationObject ordObj)
			{
				// Each prescription that contains the ordination counts once. For example, one
				// ordination on 2 of a patient's 5 prescriptions gives 2.
				int count = 0;

				// Only prescriptions of the ordination's own patient are searched.
				PrireRel.Data.DataList prescripionsList = PrireRel.CybeTor.Data.DataManagerFactory.PrescriptionDataManager.GetDataList(new SingleFieldFilter("patientId", ordObj.PatientId));
				foreach (PrescriptionObject prescription in prescripionsList)
				{
					foreach (OrdinationObject ordination in PrireRel.CybeTor.Data.DataManagerFactory.PrescriptionDataManager.FindPrescriptionsOrdinations(prescription.Id))
					{
						if (ordObj.Id == ordination.Id)
						{
							++count;
							// The break stops a prescription from counting the same ordination
							// twice.
							break;
						}
					}
				}

				return count;
			}

			/// <summary>
			/// Populate this item.
			/// </summary>
			/// <param name="CLVI"></param>
			public override void Populate(CleverListViewItem CLVI)
			{
				OrdinationObject obj = CLVI.Tag as OrdinationObject;

				ArrayList temp = new ArrayList();

				//Add the attributes, but check of there is column definitions
				foreach (ColumnHeader column in this.ListView.Columns)
				{
					// Columns are matched on their lower-cased header text. A header with any
					// other text adds no value for that column.
					switch (column.Text.ToLower())
					{
						case "præparat":
							string str = obj.DrugName + ", " + GetDrugStrength(obj.DrugId);
							temp.Add(str);
							break;
						case "seponeret":
							temp.Add(GetDrugStopDate(obj));
							break;
						case "indikation":
							temp.Add(GetDrugIndication(obj));
							break;
						case "dosis":
							temp.Add(GetDrugDose(obj));
							break;
						case "pakning":
							temp.Add(obj.PackageSize);
							break;
						case "oprettet af":
							temp.Add(GetCreatedByInitials(obj.DocumentedBy));
							break;
						case "oprettet":
							temp.Add(obj.Documented.ToShortDateString());
							break;
						case "godkendt":
							if (obj.Approved != null)
							{
								temp.Add(obj.Approved.ToString());
							}
							else
							{
								temp.Add(string.Empty);
							}
							break;
						case "sidst udleveret":
							temp.Add(GetDrugToPrescriptionAssociationDate(obj));
							break;
						case "antal udleveringer":
							temp.Add(GetDrugToPrescriptionAssociationFrequency(obj).ToString());
							break;
						// The PN column shows "Ja" only when ProNecessare is true. Both null and
						// false show an empty cell.
						case "pn":
							{
								if (obj.ProNecessare == null)
								{
									temp.Add(string.Empty);
								}
								else if (obj.ProNecessare == true)
								{
									temp.Add("Ja");
								}
								else
								{
									temp.Add(string.Empty);
								}
							}
							break;
						// "behandler id" and "godkendt af" both show the approver's name.
						case "behandler id":
						case "godkendt af":
							if (obj.ApprovedBy != null)
							{
								temp.Add(GetDrugApproverName(obj.ApprovedBy));
							}
							else
							{
								temp.Add(string.Empty);
							}
							break;
						// Unknown columns add nothing, so later values move one column to the
						// left.
						default:
							break;
					}
				}

				//Populate
				CLVI.Populate(temp);

			}

		}
		#endregion

	}
}
