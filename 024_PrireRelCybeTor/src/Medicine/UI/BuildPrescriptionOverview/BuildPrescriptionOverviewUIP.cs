/*
 * Runs a tool screen that builds a prescription for a patient from a set of ordinations. The user
 * edits its pharmacy, dose-card copy, delivery and notes, then saves, prints or previews it.
 * startFunction chooses one of three modes from its arguments: new from ordinations, clone of a
 * prescription, or edit or view of an existing one. It then creates the control, launches the
 * embedded preview function "M160C" into a panel, fills the controls and attaches the handlers.
 * Each edit reaches the preview by two routes: OnEnvironmentChange pushes a fresh snapshot object
 * to the preview UIP, and OnSavePrescription copies the controls into currPrescription and stores
 * it through the prescription data manager.
 */
using System;
using System.Windows.Forms;
using System.Collections;
using System.Reflection;

using log4net;

using NullableTypes;

using PrireRel.Interfaces;
using PrireRel.Data;

using PrireRel.CybeTor.Framework;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Drug.DL;
using PrireRel.CybeTor.Patient.DL;


namespace PrireRel.CybeTor.Medicine.UI.BuildPrescriptionOverview {

	/// <summary>
	/// Hosted as a tool context; the Apply, OK and Cancel menu items come from the base class, and
	/// most handlers here enable OK when Apply is disabled and Cancel when Apply is enabled.
	/// </summary>
	public class BuildPrescriptionOverviewUIP : ToolContextUIPBase {

		static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		//
		// Forms and UI widgets
		//
		internal ctrlBuildPrescriptionOverview userCtrl = null;

		//
		// Data-access layer initialisation
		//
		private Guid GUIDm160C;
		/// <summary>
		/// Preview UIP resolved from GUIDm160C once startFunction has launched it;
		/// OnEnvironmentChange and OnPrintPrescription call it, so they rely on startFunction
		/// having finished.
		/// </summary>
		private IUIProcess UIPm160C;

		//
		// DL-object associated with the form...
		//
		private IPatient currPatient = null;
		/// <summary>
		/// Ordinations tied to the prescription on its first save; taken from the arguments for a
		/// new prescription, or read from the data manager by prescription Id otherwise.
		/// </summary>
		private ArrayList selectedOrdinations = null;
		/// <summary>
		/// An Id of -1 marks a prescription that has not been stored yet; startFunction tests this
		/// before passing it to the preview.
		/// </summary>
		private PrescriptionObject currPrescription = null;

		//
		// Whether a prescription is being distributed for the first time
		//
		bool newlyCreated = false;
		/// <summary>
		/// Set only by "readOnlyMode" when an existing prescription is opened; it disables the edit
		/// controls and the content-change handler is never attached.
		/// </summary>
		bool readOnly = false;

		#region Constructor
		/// <summary>
		/// Constructor for function (name + id)
		/// </summary>
		public BuildPrescriptionOverviewUIP() {

			// Function identity reported to the framework; this id also prefixes the message key
			// used in OnCancelChanges.
			FunctionID = "M160B1";
			FunctionName = "Opbygning recept";

			// Initialize
			userCtrl = null;
			currPrescription = null;
			selectedOrdinations = null;
			newlyCreated = false;
		}
		#endregion

		#region Close
		public override void Close() {
			base.Close();
		}
		#endregion

		#region Dispose
		public override void Dispose() {
			base.Dispose(true);
		}
		#endregion

		#region QueryClose
		public override bool QueryClose() {

			// Never vetoes closing; the only prompt about unsaved changes is in OnCancelChanges.
			return true;
		}
		#endregion

		#region OnUIPActivated
		public override void OnUIPActivated() {
		}
		#endregion

		#region Dispose (bool)
		public override void Dispose(bool disposing) {
			base.Dispose(disposing);
		}
		#endregion

		#region StartFunction (abstract impl.)
		public override void startFunction() {
			// As this function cannot make sense without operating against a particular
			// patient, this overload will not really be used... (it has to be declared though)
			throw new NotSupportedException("Opbygning recept cannot be invoked without arguments");
		}
		#endregion

		#region initUserControl
		/// <summary>
		/// Fills the control from currPrescription, so it needs both userCtrl and currPrescription
		/// set; startFunction calls it after the preview is launched and before handlers are
		/// attached, so the initial population fires none of them.
		/// </summary>
		private void InitUserControl() {

			DataList l = DataManagerFactory.PharmacyDataManager.GetDataList();

			userCtrl.pharmacyComboBox.Bind(l, "PharmacyName");

			// New prescriptions have PharmacyId set to string.Empty, so no pharmacy is
			// preselected.
			if (currPrescription.PharmacyId != string.Empty) {
				userCtrl.pharmacyComboBox.SelectedItem = DataManagerFactory.PharmacyDataManager.GetObjectByID(currPrescription.PharmacyId);
			}

			// Only presence is tested; this screen writes true or null for the flag, so the
			// checkbox mirrors whether a value is stored.
			userCtrl.exsistingOrdinationsCheckBox.Checked = currPrescription.CopyOfDosisCardWanted.HasValue ? true : false;

			// Disables every edit control; SetupDeliveryMethod runs afterwards and sets the
			// address box state from the stored delivery address.
			if (readOnly) {
				userCtrl.pharmacyComboBox.Enabled = false;
				userCtrl.exsistingOrdinationsCheckBox.Enabled = false;
				userCtrl.postRadioButton.Enabled = false;
				userCtrl.budRadioButton.Enabled = false;
				userCtrl.patientAddrRadioButton.Enabled = false;
				userCtrl.altAddressRadioButton.Enabled = false;
				userCtrl.addressTextBox.Enabled = false;
				userCtrl.deliverCheckBox.Enabled = false;
			}

			SetupDeliveryMethod();

			userCtrl.extraInfoTextBox.Enabled = !readOnly;
			userCtrl.extraInfoTextBox.Text = currPrescription.Notes;

			// Enable 'Send via Medcom' button??
			//
			if (currPrescription.Approved.HasValue) {
				// Send and print become available only once the prescription carries an Approved
				// value; OnSavePrescription also enables them after a save.
				userCtrl.sendButton.Enabled = true;
				userCtrl.printButton.Enabled = true;
			} else {
				userCtrl.sendButton.Enabled = false;
				userCtrl.printButton.Enabled = false;
			}
		}

		/// <summary>
		/// Maps the two nullable delivery flags and the address onto the delivery checkbox and
		/// radio buttons.
		/// </summary>
		private void SetupDeliveryMethod() {

			// Both flags null means no delivery was chosen: the options are disabled and the
			// deliver checkbox is left unchecked.
			if (!currPrescription.DeliverByMail.HasValue && !currPrescription.DeliverByMessenger.HasValue) {
				userCtrl.postRadioButton.Enabled = false;
				userCtrl.budRadioButton.Enabled = false;
				userCtrl.patientAddrRadioButton.Enabled = false;
				userCtrl.altAddressRadioButton.Enabled = false;
				userCtrl.addressTextBox.Enabled = false;
				return;
			}

			userCtrl.deliverCheckBox.Checked = true;

			// Mail is tested first, so if both flags were true the post radio button wins.
			if (currPrescription.DeliverByMail.HasValue && currPrescription.DeliverByMail.Value) {
				userCtrl.postRadioButton.Checked = true;
				userCtrl.budRadioButton.Checked = false;
			} else if (currPrescription.DeliverByMessenger.HasValue && currPrescription.DeliverByMessenger.Value) {
				userCtrl.postRadioButton.Checked = false;
				userCtrl.budRadioButton.Checked = true;
			}

			// An empty address stands for the patient's own address; SyncUIandPrescription writes
			// string.Empty when that radio button is chosen.
			if (currPrescription.DeliveryAddress == string.Empty) {
				userCtrl.addressTextBox.Text = string.Empty;
				userCtrl.addressTextBox.Enabled = false;
				userCtrl.patientAddrRadioButton.Checked = true;
				userCtrl.altAddressRadioButton.Checked = false;
			} else {
				userCtrl.addressTextBox.Text = currPrescription.DeliveryAddress;
				userCtrl.addressTextBox.Enabled = true;
				userCtrl.patientAddrRadioButton.Checked = false;
				userCtrl.altAddressRadioButton.Checked = true;
			}
		}
		#endregion

		#region StartFunction (abstract impl.) with arguments
		/// <summary>
		/// Argument keys select the mode: "ordinationObjects" creates a new prescription;
		/// "prescriptionObject" with "cloneMode" copies one; "prescriptionObject" alone edits it,
		/// read-only if "readOnlyMode" is present. Both forms need "patientObject".
		/// </summary>
		public override void startFunction(FunctionArguments args) {

			// Checked first, so "ordinationObjects" wins if both keys are supplied.
			if (args.Contains("ordinationObjects")) {
				selectedOrdinations = args["ordinationObjects"] as ArrayList;
				currPatient = args["patientObject"] as IPatient;

				currPrescription = new PrescriptionObject();
				newlyCreated = true;

				// The -1 keeps the prescription out of the preview arguments until the first save
				// creates it.
				currPrescription.Id = -1;
				currPrescription.PatientId = currPatient.EntityId;
				currPrescription.PatientCpr = currPatient.PersonCpr;
				currPrescription.PatientName = currPatient.PersonFirstName + " " + currPatient.PersonLastName;

				currPrescription.PharmacyName = string.Empty;
				currPrescription.PharmacyAddress = string.Empty;
				currPrescription.PharmacyId = string.Empty;
				currPrescription.PharmacyZipCity = string.Empty;
				currPrescription.Notes = string.Empty;

				// A new prescription starts with Apply disabled; OnFormContentChange enables it
				// once the form is valid.
				MenuItemApply.Enabled = false;
			} else if (args.Contains("prescriptionObject")) {

				currPatient = args["patientObject"] as IPatient;


				// A clone gets a fresh object with Id -1 and the source's ordinations, pharmacy,
				// delivery and notes. The first save therefore creates a separate record linked to
				// the same ordinations, and other fields keep whatever a new PrescriptionObject
				// holds.
				if (args.Contains("cloneMode")) {
					PrescriptionObject currCapsule = args["prescriptionObject"] as PrescriptionObject;

					currPrescription = new PrescriptionObject();
					selectedOrdinations = DataManagerFactory.PrescriptionDataManager.FindPrescriptionsOrdinations(currCapsule.Id);
					newlyCreated = true;

				
					currPrescription.Id = -1;
					currPrescription.PatientId = currPatient.EntityId;
					currPrescription.PatientCpr = currPatient.PersonCpr;
					currPrescription.PatientName = currPatient.PersonFirstName + " " + currPatient.PersonLastName;

					currPrescription.PharmacyName = currCapsule.PharmacyName;
					currPrescription.PharmacyAddress = currCapsule.PharmacyAddress;
					currPrescription.PharmacyId = currCapsule.PharmacyId;
					currPrescription.PharmacyZipCity = currCapsule.PharmacyZipCity;

					currPrescription.CopyOfDosisCardWanted = currCapsule.CopyOfDosisCardWanted;
					currPrescription.DeliverByMail = currCapsule.DeliverByMail;
					currPrescription.DeliverByMessenger = currCapsule.DeliverByMessenger;
					currPrescription.DeliveryAddress = currCapsule.DeliveryAddress;
					currPrescription.Notes = currCapsule.Notes;

					// A clone can be saved at once without further edits.
					MenuItemApply.Enabled = true;
				} else {
					// The passed object itself is edited, so changes made by SyncUIandPrescription
					// are visible to whoever supplied it.
					currPrescription = args["prescriptionObject"] as PrescriptionObject;
					selectedOrdinations = DataManagerFactory.PrescriptionDataManager.FindPrescriptionsOrdinations(currPrescription.Id);
					newlyCreated = false;
					if (args.Contains("readOnlyMode")) {
						readOnly = true;
					}
					MenuItemApply.Enabled = false;
				}
			} else {
				throw new NotSupportedException("Opbygning recept cannot be invoked without ordinations or prescription");
			}

			// Call superclass implementation
			base.startFunction(args);

			IsDirty = false;
			// The control is created only after the mode branch, because InitUserControl reads
			// currPrescription.
			userCtrl = new ctrlBuildPrescriptionOverview();
			this.MainControl = userCtrl;

			setWrappingContext(enumUIPContext.Tool);

			//
			// Prepare to invoke preview prescription UI embedded in this form
			//

			LaunchFunctionEventAgrs e = new LaunchFunctionEventAgrs("M160C",
				false /* I dont want to override some existing Viewport */,
				null);

			// The preview always receives the patient and ordinations; new and cloned
			// prescriptions (Id -1) are sent without a prescription object.
			e.FuncArgs["patientObject"] = currPatient;
			if (currPrescription.Id != -1) {
				e.FuncArgs["prescriptionObject"] = currPrescription;
			} 
			e.FuncArgs["ordinationObjects"] = selectedOrdinations;
			e.ViewPort = userCtrl.panelM160CViewport;

			this.OnFunctionLaunchRequest(this, e);
			// The launch fills LaunchedGuid, which is then turned into the preview UIP handle.
			GUIDm160C = e.LaunchedGuid;

			UIPm160C = UIController.GetUIP(GUIDm160C);


			InitUserControl();

			if (!readOnly) {
				// In read-only mode content changes never re-evaluate Apply, so it stays disabled.
				userCtrl.guiWatcher.ContentChanged += new EventHandler(OnFormContentChange);
			}

			//
			// Binding UI events to methods
			//
			MenuItemApply.Click += new EventHandler(OnSavePrescription);

			// Add eventhandler for OK-click
			MenuItemOK.Click += new EventHandler(OnCloseForm);

			// Add eventhandler for cancel click
			MenuItemCancel.Click += new EventHandler(OnCancelChanges);

			        
			userCtrl.sendButton.Click += new EventHandler(OnSendViaMEDCOM);
			userCtrl.printButton.Click += new EventHandler(OnPrintPrescription);

			// Each change to pharmacy, delivery or notes pushes a snapshot to the preview; the
			// text boxes push on LostFocus, so they push once per edit and not on every keystroke.
			userCtrl.addressTextBox.LostFocus += new EventHandler(OnEnvironmentChange);
			userCtrl.altAddressRadioButton.Click += new EventHandler(OnEnvironmentChange);
			userCtrl.budRadioButton.Click += new EventHandler(OnEnvironmentChange);
			userCtrl.deliverCheckBox.Click += new EventHandler(OnEnvironmentChange);
			userCtrl.exsistingOrdinationsCheckBox.Click += new EventHandler(OnEnvironmentChange);
			userCtrl.extraInfoTextBox.LostFocus += new EventHandler(OnEnvironmentChange);
			userCtrl.pharmacyComboBox.SelectedIndexChanged += new EventHandler(OnEnvironmentChange);
			userCtrl.patientAddrRadioButton.Click += new EventHandler(OnEnvironmentChange);
			userCtrl.postRadioButton.Click += new EventHandler(OnEnvironmentChange);

			// Focus on the address or notes box sets disableSave, and leaving either box clears
			// it.
			userCtrl.addressTextBox.Leave += new EventHandler(WhenAlternativeAddressNotInFocus);
			userCtrl.addressTextBox.GotFocus += new EventHandler(WhenAlternativeAddressInFocus);
			userCtrl.extraInfoTextBox.Leave += new EventHandler(WhenExtraInfoNotInFocus);
			userCtrl.extraInfoTextBox.GotFocus += new EventHandler(WhenExtraInfoInFocus);
			userCtrl.addressTextBox.Leave += new EventHandler(WhenAlternativeAddressNotInFocus);

			userCtrl.addressTextBox.GotFocus += new EventHandler(WhenAlternativeAddressInFocus);
			userCtrl.extraInfoTextBox.Leave += new EventHandler(WhenExtraInfoNotInFocus);

			userCtrl.extraInfoTextBox.GotFocus += new EventHandler(WhenExtraInfoInFocus);

			// Starts the menus in step with Apply: a clone opens with Apply and Cancel enabled,
			// other modes with only OK.
			MenuItemOK.Enabled = !MenuItemApply.Enabled;
			MenuItemCancel.Enabled = MenuItemApply.Enabled;

			// Escape triggers Cancel and Enter triggers Apply.
			MenuItemEscapeKey = MenuItemCancel;
			MenuItemEnterKey = MenuItemApply;

		}
		#endregion

		#region SyncUIandPrescription
		/// <summary>
		/// Copies the control state into currPrescription, stamping DocumentedBy and Documented on
		/// every call. Unchecked options become null, not false. If delivery is checked but neither
		/// address radio button is, DeliveryAddress keeps its previous value.
		/// </summary>
		private void SyncUIandPrescription() {

			// With no pharmacy selected selPharmacy is null and the pharmacy fields are left
			// as they are.
			PharmacyObject selPharmacy = userCtrl.pharmacyComboBox.SelectedItem as PharmacyObject;

			if (selPharmacy != null) {
				currPrescription.PharmacyName = selPharmacy.PharmacyName;
				currPrescription.PharmacyAddress = selPharmacy.PharmacyAddress;
				currPrescription.PharmacyId = selPharmacy.Id.ToString();
				currPrescription.PharmacyZipCity = selPharmacy.PharmacyZip;
			}

			currPrescription.DocumentedBy = LoggedUserProfile.UserId;
			currPrescription.Documented = DateTime.Now;

			if (userCtrl.exsistingOrdinationsCheckBox.Checked) {
				currPrescription.CopyOfDosisCardWanted = true;
			} else {
				currPrescription.CopyOfDosisCardWanted = null;
			}

			if (userCtrl.deliverCheckBox.Checked) {
				if (userCtrl.postRadioButton.Checked)
					currPrescription.DeliverByMail = true;
				else
					currPrescription.DeliverByMail = null;

				if (userCtrl.budRadioButton.Checked)
					currPrescription.DeliverByMessenger = true;
				else
					currPrescription.DeliverByMessenger = null;

				if (userCtrl.patientAddrRadioButton.Checked)
					currPrescription.DeliveryAddress = string.Empty;
				else if (userCtrl.altAddressRadioButton.Checked)
					currPrescription.DeliveryAddress = userCtrl.addressTextBox.Text;
			} else {
				currPrescription.DeliverByMail = null;
				currPrescription.DeliverByMessenger = null;
				currPrescription.DeliveryAddress = string.Empty;
			}

			currPrescription.Notes = userCtrl.extraInfoTextBox.Text;

		}
		#endregion

		#region OnSavePrescription
		/// <summary>
		/// Ignored while disableSave is set. A new or cloned prescription is first created,
		/// replaced by the returned object carrying the stored Id, and linked to each ordination by
		/// that Id; every save then ends with an Update.
		/// </summary>
		private void OnSavePrescription(object sender, EventArgs e) {
			if (disableSave) {
				return;
			}
			MenuItemApply.Enabled = false;
			MenuItemCancel.Enabled = false;
			MenuItemOK.Enabled = true;

			SyncUIandPrescription();

			if (newlyCreated) {
				// Cleared before Create, so any later save goes straight to Update with the stored
				// Id.
				newlyCreated = false;
				currPrescription = (PrescriptionObject)DataManagerFactory.PrescriptionDataManager.Create(currPrescription);

				foreach (OrdinationObject co in selectedOrdinations) {
					DataManagerFactory.PrescriptionDataManager.AddOrdinationId(currPrescription.Id, co.Id);
				}
			}

			DataManagerFactory.PrescriptionDataManager.Update(currPrescription);
			userCtrl.sendButton.Enabled = true;
			userCtrl.printButton.Enabled = true;
			
		}
		#endregion

		#region OnFormContentChange
		/// <summary>
		/// Re-validates on each content change. Example: deliver checked, post chosen, alternative
		/// address chosen, box holding "  " trims to empty, so Apply is disabled; unchecking
		/// deliver disables all options, clears the address and leaves Apply enabled.
		/// </summary>
		private void OnFormContentChange(object sender, EventArgs e) {
			
			bool enableApply = true;

			if (userCtrl.deliverCheckBox.Checked) {
				userCtrl.postRadioButton.Enabled = true;
				userCtrl.budRadioButton.Enabled = true;
				userCtrl.patientAddrRadioButton.Enabled = true;
				userCtrl.altAddressRadioButton.Enabled = true;
				
				if ((!userCtrl.postRadioButton.Checked && !userCtrl.budRadioButton.Checked) ||
					(!userCtrl.patientAddrRadioButton.Checked && !userCtrl.altAddressRadioButton.Checked)) {
					enableApply = false;
				}

				if (userCtrl.altAddressRadioButton.Checked) {
					if (userCtrl.addressTextBox.Text.Trim() == string.Empty) {
						enableApply = false;
					}
					userCtrl.addressTextBox.Enabled = true;
				} else {
					userCtrl.addressTextBox.Enabled = false;
					userCtrl.addressTextBox.Text = string.Empty;
				}
			} else {

				userCtrl.postRadioButton.Enabled = false;
				userCtrl.budRadioButton.Enabled = false;
				userCtrl.patientAddrRadioButton.Enabled = false;
				userCtrl.altAddressRadioButton.Enabled = false;
				userCtrl.addressTextBox.Enabled = false;
				userCtrl.addressTextBox.Text = string.Empty;
			}

			MenuItemApply.Enabled = enableApply;
			MenuItemOK.Enabled = !MenuItemApply.Enabled;
			MenuItemCancel.Enabled = MenuItemApply.Enabled;
		}

		/// <summary>
		/// Same mapping as SyncUIandPrescription, but into a new object, so the preview sees the
		/// pending values while currPrescription is left unchanged; Id and patient fields stay at a
		/// new object's values.
		/// </summary>
		private PrescriptionObject SyncUIandPrescriptionForObjectPush() {
			PrescriptionObject newObj = new PrescriptionObject();

			// With no selection selPharmacy is null and the pharmacy fields keep their
			// defaults.
			PharmacyObject selPharmacy = userCtrl.pharmacyComboBox.SelectedItem as PharmacyObject;

			if (selPharmacy != null) {
				newObj.PharmacyName = selPharmacy.PharmacyName;
				newObj.PharmacyAddress = selPharmacy.PharmacyAddress;
				newObj.PharmacyId = selPharmacy.Id.ToString();
				newObj.PharmacyZipCity = selPharmacy.PharmacyZip;
			}

			newObj.DocumentedBy = LoggedUserProfile.UserId;
			newObj.Documented = DateTime.Now;

			if (userCtrl.exsistingOrdinationsCheckBox.Checked) {
				newObj.CopyOfDosisCardWanted = true;
			} else {
				newObj.CopyOfDosisCardWanted = null;
			}

			if (userCtrl.deliverCheckBox.Checked) {
				if (userCtrl.postRadioButton.Checked)
					newObj.DeliverByMail = true;
				else
					newObj.DeliverByMail = null;

				if (userCtrl.budRadioButton.Checked)
					newObj.DeliverByMessenger = true;
				else
					newObj.DeliverByMessenger = null;

				if (userCtrl.patientAddrRadioButton.Checked)
					newObj.DeliveryAddress = string.Empty;
				else if (userCtrl.altAddressRadioButton.Checked)
					newObj.DeliveryAddress = userCtrl.addressTextBox.Text;
			} else {
				newObj.DeliverByMail = null;
				newObj.DeliverByMessenger = null;
				newObj.DeliveryAddress = string.Empty;
			}

			newObj.Notes = userCtrl.extraInfoTextBox.Text;
			return newObj;
		}
		/// <summary>
		/// Sends the snapshot to the preview UIP under the "prescriptionObject" key.
		/// </summary>
		private void OnEnvironmentChange(object sender, EventArgs e) {
			FunctionArguments fa = new FunctionArguments();

			fa["prescriptionObject"] = SyncUIandPrescriptionForObjectPush();

			this.UIPm160C.NotifyEnvironmentChange(fa);
		}
		#endregion

		#region eventhandlers
		private void OnSendViaMEDCOM(object sender, EventArgs e) {
		}

		/// <summary>
		/// Stamps Printed and stores it before building the notes document, then triggers the
		/// preview's Enter menu item.
		/// </summary>
		private void OnPrintPrescription(object sender, EventArgs e) {
			currPrescription.Printed = DateTime.Now;
			DataManagerFactory.PrescriptionDataManager.Update(currPrescription);

			PrescriptionNotes xdoc = new PrescriptionNotes(this.currPatient, this.currPrescription);
			xdoc.populate();
			this.UIPm160C.MenuItemEnterKey.PerformClick();
		}

		private void OnCloseForm(object sender, EventArgs e) {
			this.Close();
		}

		/// <summary>
		/// With Apply enabled the user is asked: Yes closes without saving, Cancel stays on the
		/// form, and No saves through OnSavePrescription and then closes.
		/// </summary>
		private void OnCancelChanges(object sender, EventArgs e) {
			if (MenuItemApply.Enabled) { // There are unsaved changes so far...
				DialogResult r = DisplayUserMessage("M160B1.DiscardChanges", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning);
				if (r == DialogResult.Yes) {
					this.Close();
				} else if (r == DialogResult.Cancel) {
					return;
				} else {

					this.OnSavePrescription(null, null);
					this.Close();

				}
			} else {
				this.Close();
			}
		}

		/// <summary>
		/// While disableSave is set, OnSavePrescription returns at once.
		/// </summary>
		private void WhenAlternativeAddressInFocus(object sender, EventArgs e) {
			disableSave = true;
		}

		private void WhenExtraInfoInFocus(object sender, EventArgs e) {
			disableSave = true;
		}

		/// <summary>
		/// A non-blank address enables Apply; the menus are then brought back in step and saving is
		/// allowed again.
		/// </summary>
		private void WhenAlternativeAddressNotInFocus(object sender, EventArgs e) {
			if (userCtrl.addressTextBox.Text.Trim() != "") {
				this.MenuItemApply.Enabled = true;
			} else {
				this.MenuItemApply.Enabled = MenuItemApply.Enabled;
			}
			MenuItemOK.Enabled = !MenuItemApply.Enabled;
			MenuItemCancel.Enabled = MenuItemApply.Enabled;
			disableSave = false;
		}

		private void WhenExtraInfoNotInFocus(object sender, EventArgs e) {
			disableSave = false;
		}
		/// <summary>
		/// Shared by the focus handlers and OnSavePrescription; true while the address or notes box
		/// has focus.
		/// </summary>
		private bool disableSave = false;

		#endregion
	}
}
