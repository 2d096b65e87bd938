/*
 * Runs the ordination dialog. startFunction reads the arguments and builds the working ordination,
 * which is either new, a clone, or the given object itself. It then launches the prescription
 * preview M160C into the control's viewport and fills the controls from that ordination. Every
 * later edit copies the controls back into the same object, checks again whether Apply may be
 * used, and sends the ordination to the preview. Apply saves through the ordination data manager,
 * with Create the first time and Update afterwards; OK applies and closes. The drug search M160A2
 * answers through a callback that swaps the drug and reloads the dosage and indication lists.
 */
using System;
using System.Collections;
using System.Windows.Forms;

using PrireRel.Controls;
using PrireRel.Data.Drug;
using PrireRel.Interfaces;

using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Drug.DL;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Medicine.UI.CreateEditOrdination
{
	/// <summary>
	/// Creates or edits one ordination of a patient. Launched by the ordination history with the
	/// patient alone (new), with an ordination and "cloneOrdination" (new from a copy), or with an
	/// ordination (edit; "readOnlyMode" shows it without editing). The prescription preview (M160C)
	/// shows the ordination as it is filled in.
	/// </summary>
	public class CreateEditOrdinationUIP : ToolContextUIPBase
	{
		private ctrlCreateEditOrdination userCtrl;
		private IPatient currPatient;
		/// <summary>
		/// The one object the controls are copied into and the preview shows. In edit mode it is
		/// the caller's own object; after the first Apply of a new ordination it is the object
		/// Create returned.
		/// </summary>
		private OrdinationObject currOrdination;
		/// <summary>
		/// True until the first Apply of a new or cloned ordination; it decides between Create and
		/// Update.
		/// </summary>
		private bool newOrdination;
		private bool readOnly;
		/// <summary>
		/// Set in startFunction before any change handler is attached, since OnFormContentChange
		/// sends every change to it.
		/// </summary>
		private IUIProcess UIPm160C;

		public CreateEditOrdinationUIP()
		{
			FunctionID = "M160A1";
			FunctionName = "Ordination";
			userCtrl = null;
		}

		/// <summary>
		/// Closing is never held back, so unsaved changes are dropped without a question.
		/// </summary>
		public override bool QueryClose()
		{
			return true;
		}

		public override void Dispose()
		{
			base.Dispose(true);
		}

		public override void OnUIPActivated()
		{
		}

		public override void startFunction()
		{
			// An ordination always belongs to a patient, so the function needs its arguments.
			throw new NotSupportedException("Ordination cannot be invoked without arguments");
		}

		public override void startFunction(FunctionArguments args)
		{
			base.startFunction(args);

			currPatient = (IPatient)args["patientObject"];
			// A value that is not an OrdinationObject counts as no ordination.
			OrdinationObject given = args.Contains("ordinationObject") ? args["ordinationObject"] as OrdinationObject : null;
			// A clone is saved as a new ordination too; only the presence of cloneOrdination
			// matters, its value is not read.
			newOrdination = given == null || args.Contains("cloneOrdination");
			// readOnlyMode must be both present and true.
			readOnly = args.Contains("readOnlyMode") && (bool)args["readOnlyMode"];
			if (given == null)
			{
				currOrdination = new OrdinationObject();
				currOrdination.PatientId = currPatient.EntityId;
			}
			else if (newOrdination)
			{
				currOrdination = (OrdinationObject)given.Clone();
				// The copy starts without the source's Seponated and approval values.
				currOrdination.Seponated = null;
				currOrdination.Approved = null;
				currOrdination.ApprovedBy = null;
			}
			else
			{
				currOrdination = given;
			}

			userCtrl = new ctrlCreateEditOrdination();
			MainControl = userCtrl;
			setWrappingContext(enumUIPContext.Tool);

			// The list position is what gets stored: SyncUIandOrdination saves SelectedIndex into
			// DurationUnits and RepeatDispensingUnits, and FillControls turns those back into an
			// index, so the order of these entries fixes what the stored numbers mean.
			userCtrl.durationUnitsComboBox.DataSource = new ArrayList(new string[] { "Dage", "Uger", "Måneder" });
			userCtrl.periodUnitsComboBox.DataSource = new ArrayList(new string[] { "Dage", "Uger", "Måneder" });

			// The preview gets the same ordination object inside a list and draws into the
			// control's viewport; its UIP is then looked up by the Guid the launch filled in.
			LaunchFunctionEventAgrs e = new LaunchFunctionEventAgrs("M160C", false, null);
			e.FuncArgs["patientObject"] = currPatient;
			e.FuncArgs["ordinationObjects"] = new ArrayList(new object[] { currOrdination });
			e.ViewPort = userCtrl.m160Cviewport;
			OnFunctionLaunchRequest(this, e);
			UIPm160C = UIController.GetUIP(e.LaunchedGuid);

			// The lists must be filled before FillControls, because SelectByCode can only select
			// rows that exist; otherwise the stored dosage and indication would end up in the
			// free-text boxes.
			if (currOrdination.Items[OrdinationObject.ITEM_DRUG_ID] != null)
				FillDrugLists(currOrdination.DrugId);
			FillControls();

			// Apply starts disabled and only OnFormContentChange enables it.
			MenuItemApply.Enabled = false;
			MenuItemOK.Click += new EventHandler(OnOK);
			MenuItemCancel.Click += new EventHandler(OnCancel);
			// Escape acts as Cancel and closes without saving.
			MenuItemEscapeKey = MenuItemCancel;
			userCtrl.infoButton.Click += new EventHandler(OnInfoButtonClick);
			if (readOnly)
			{
				// Everything but the preview is shown without editing.
				foreach (Control control in userCtrl.Controls)
				{
					// Top-level controls that hold the preview viewport stay enabled, so the
					// preview can still be used.
					if (!control.Contains(userCtrl.m160Cviewport))
						control.Enabled = false;
				}
				// Returning here leaves Apply disabled and the change handlers unattached, so OK
				// only closes: OnApply stops at its Enabled check.
				return;
			}
			MenuItemApply.Click += new EventHandler(OnApply);
			userCtrl.searchButton.Click += new EventHandler(OnSearchButtonClick);
			// Each edit copies the controls into the ordination, checks Apply again and refreshes
			// the preview.
			userCtrl.guiWatcher.ContentChanged += new EventHandler(OnFormContentChange);
			userCtrl.dosageCLV.SelectedIndexChanged += new EventHandler(OnFormContentChange);
			userCtrl.indicationCLV.SelectedIndexChanged += new EventHandler(OnFormContentChange);
			userCtrl.fromSimpleDateTimePicker.ValueChanged += new EventHandler(OnFormContentChange);
			userCtrl.toSimpleDateTimePicker.ValueChanged += new EventHandler(OnFormContentChange);
		}

		/// <summary>
		/// One format serves both lists: a row's Tag is a dosage object or, failing that, an
		/// indication object, and its text is passed as both arguments of Populate.
		/// </summary>
		private class TextCLVFormat : ListViewFormat
		{
			public override void Populate(CleverListViewItem CLVI)
			{
				DrugDescriptorDosisObject dosage = CLVI.Tag as DrugDescriptorDosisObject;
				string text = dosage != null ? dosage.String : ((DrugDescriptorIndicationObject)CLVI.Tag).String;
				CLVI.Populate(new ArrayList(new object[] { text }), new ArrayList(new object[] { text }));
			}
		}

		/// <summary>
		/// Fills the dosage and indication lists with those the drug allows, and enables the
		/// dispensing choices the drug is valid for.
		/// </summary>
		private void FillDrugLists(int sku)
		{
			DrugObject drug = DataManagerFactory.DrugDataManager.GetLMSDrug(sku);
			// An unknown SKU leaves the lists and check boxes as they were.
			if (drug == null)
				return;
			userCtrl.dosageCLV.Populate(drug.ValidDosis, new TextCLVFormat());
			userCtrl.indicationCLV.Populate(drug.ValidIndications, new TextCLVFormat());
			userCtrl.dispensingCheckBox.Enabled = drug.ValidForDosisDispensing;
			userCtrl.customPeriodCheckBox.Enabled = drug.ValidForRepeatDispensing;
		}

		private void FillControls()
		{
			OrdinationObject o = currOrdination;
			userCtrl.drugNameTextbox.Text = (string)o.Items[OrdinationObject.ITEM_DRUG_NAME];
			userCtrl.packageSizeTextbox.Text = (string)o.Items[OrdinationObject.ITEM_PACKAGE_SIZE];
			// A missing package count shows as 1.
			userCtrl.multiplierTextBox.Text = (o.NumPackages ?? 1).ToString();
			userCtrl.ejsCheckBox.Checked = o.NoSubstitution == 1;
			userCtrl.pnCheckBox.Checked = o.ProNecessare == true;
			// When the stored code matches a row, that row is selected and the free text is
			// emptied; otherwise the stored name goes into the free text. For example, code "4"
			// with a row of Code 4 selects the row and gives "", while a null code matches no row.
			userCtrl.altDosageTextBox.Text = SelectByCode(userCtrl.dosageCLV, (string)o.Items[OrdinationObject.ITEM_DOSAGE_CODE]) ? "" : (string)o.Items[OrdinationObject.ITEM_DOSAGE_NAME];
			userCtrl.altIndicationTextBox.Text = SelectByCode(userCtrl.indicationCLV, (string)o.Items[OrdinationObject.ITEM_INDICATION_CODE]) ? "" : (string)o.Items[OrdinationObject.ITEM_INDICATION_NAME];
			userCtrl.customDurationCheckBox.Checked = o.UseNonDefaultDuration == true;
			userCtrl.durationTextBox.Text = o.DurationAmount.ToString();
			// Null units select the first entry.
			userCtrl.durationUnitsComboBox.SelectedIndex = o.DurationUnits ?? 0;
			userCtrl.dispensingCheckBox.Checked = o.UseDosisDispensing == true;
			// A null date leaves its picker at the current value.
			if (o.DosisDispensingStart.HasValue)
				userCtrl.fromSimpleDateTimePicker.Value = o.DosisDispensingStart.Value;
			if (o.DosisDispensingEnd.HasValue)
				userCtrl.toSimpleDateTimePicker.Value = o.DosisDispensingEnd.Value;
			userCtrl.customPeriodCheckBox.Checked = o.UseRepeatDispensing == true;
			userCtrl.drugAmountTextBox.Text = o.RepeatDispensingAmount.ToString();
			userCtrl.periodTextBox.Text = o.RepeatDispensingDelay.ToString();
			userCtrl.periodUnitsComboBox.SelectedIndex = o.RepeatDispensingUnits ?? 0;
		}

		/// <summary>
		/// Selects the row whose code is the given one; false when none has it.
		/// </summary>
		private static bool SelectByCode(PrireRel.Controls.ListView list, string code)
		{
			foreach (CleverListViewItem item in list.Items)
			{
				DrugDescriptorDosisObject dosage = item.Tag as DrugDescriptorDosisObject;
				// Codes are compared as text because the ordination stores them as strings; the
				// first match wins, and other rows' selection is not cleared.
				int itemCode = dosage != null ? dosage.Code : ((DrugDescriptorIndicationObject)item.Tag).Code;
				if (itemCode.ToString() == code)
				{
					item.Selected = true;
					return true;
				}
			}
			return false;
		}

		/// <summary>
		/// Copies the controls into the ordination. A chosen row of a list wins over the free text.
		/// </summary>
		private void SyncUIandOrdination()
		{
			OrdinationObject o = currOrdination;
			o.PackageSize = userCtrl.packageSizeTextbox.Text;
			o.NumPackages = ToNullableInt(userCtrl.multiplierTextBox.Text);
			o.NoSubstitution = userCtrl.ejsCheckBox.Checked ? 1 : 0;
			o.ProNecessare = userCtrl.pnCheckBox.Checked;
			// With a selected row, its code and text are stored; with none, the code is empty and
			// the free text becomes the name.
			DrugDescriptorDosisObject dosage = userCtrl.dosageCLV.SelectedDataObject as DrugDescriptorDosisObject;
			o.DosageCode = dosage != null ? dosage.Code.ToString() : "";
			o.DosageName = dosage != null ? dosage.String : userCtrl.altDosageTextBox.Text;
			DrugDescriptorIndicationObject indication = userCtrl.indicationCLV.SelectedDataObject as DrugDescriptorIndicationObject;
			o.IndicationCode = indication != null ? indication.Code.ToString() : "";
			o.IndicationName = indication != null ? indication.String : userCtrl.altIndicationTextBox.Text;
			o.UseNonDefaultDuration = userCtrl.customDurationCheckBox.Checked;
			o.DurationAmount = ToNullableInt(userCtrl.durationTextBox.Text);
			o.DurationUnits = userCtrl.durationUnitsComboBox.SelectedIndex;
			o.UseDosisDispensing = userCtrl.dispensingCheckBox.Checked;
			// The dates are stored even when dosis dispensing is off.
			o.DosisDispensingStart = userCtrl.fromSimpleDateTimePicker.Value;
			o.DosisDispensingEnd = userCtrl.toSimpleDateTimePicker.Value;
			o.UseRepeatDispensing = userCtrl.customPeriodCheckBox.Checked;
			o.RepeatDispensingAmount = ToNullableInt(userCtrl.drugAmountTextBox.Text);
			o.RepeatDispensingDelay = ToNullableInt(userCtrl.periodTextBox.Text);
			o.RepeatDispensingUnits = userCtrl.periodUnitsComboBox.SelectedIndex;
		}

		private static int? ToNullableInt(string text)
		{
			int value;
			// Empty or non-numeric text gives null: "12" gives 12, "" gives null.
			return int.TryParse(text, out value) ? value : (int?)null;
		}

		/// <summary>
		/// Apply is possible once a drug is chosen and the fields in use are valid: the duration
		/// only with its own check box, the repeat dispensing only with its own.
		/// </summary>
		private void OnFormContentChange(object sender, EventArgs e)
		{
			// Fields follow their check boxes: the duration fields follow the custom duration box,
			// amount and period follow the custom period box, and the dates follow the dispensing
			// box.
			userCtrl.durationTextBox.Enabled = userCtrl.durationUnitsComboBox.Enabled = userCtrl.customDurationCheckBox.Checked;
			userCtrl.drugAmountTextBox.Enabled = userCtrl.periodTextBox.Enabled = userCtrl.periodUnitsComboBox.Enabled = userCtrl.customPeriodCheckBox.Checked;
			userCtrl.fromSimpleDateTimePicker.Enabled = userCtrl.toSimpleDateTimePicker.Enabled = userCtrl.dispensingCheckBox.Checked;

			SyncUIandOrdination();
			// Without a drug there is no Apply; the duration and period validators only count when
			// their check boxes are on.
			MenuItemApply.Enabled = currOrdination.Items[OrdinationObject.ITEM_DRUG_ID] != null
				&& userCtrl.guiValidator.IsValid(false, true)
				&& (!userCtrl.customDurationCheckBox.Checked || userCtrl.guiValidatorD.IsValid(false, true))
				&& (!userCtrl.customPeriodCheckBox.Checked || userCtrl.guiValidatorP.IsValid(false, true));

			// The preview gets a fresh list holding the same ordination each time.
			FunctionArguments fa = new FunctionArguments();
			fa["ordinationObjects"] = new ArrayList(new object[] { currOrdination });
			UIPm160C.NotifyEnvironmentChange(fa);
		}

		private void OnSearchButtonClick(object sender, EventArgs e)
		{
			// The chosen drug comes back through M160A2_Response.
			LaunchFunctionEventAgrs launchArgs = new LaunchFunctionEventAgrs("M160A2", true, this.M160A2_Response);
			launchArgs.FuncArgs["Catalog"] = "0";
			OnFunctionLaunchRequest(this, launchArgs);
		}

		/// <summary>
		/// The chosen drug replaces the ordination's drug; its dosage and indication lists are
		/// fetched anew.
		/// </summary>
		private void M160A2_Response(FunctionCompleteEventArgs M160A2)
		{
			DrugDescriptorObject drugDescriptor = M160A2.ReturnValues["drugDescriptorObject"] as DrugDescriptorObject;
			// A cancelled or failed search, or one without a drug descriptor, changes nothing.
			if (M160A2.CompletionStatus != enumFunctionCompletionStatus.Successful || drugDescriptor == null)
				return;
			DrugObject drug = DataManagerFactory.DrugDataManager.GetLMSDrug(drugDescriptor.SKU);
			currOrdination.DrugId = drugDescriptor.SKU;
			currOrdination.DrugName = drugDescriptor.Name;
			currOrdination.PackageSize = drugDescriptor.PackageSize;
			currOrdination.Manufactorer = drugDescriptor.DistributerName;
			// The ATC code is taken from the LMS drug when found, else from the descriptor;
			// strength and form are only set when the LMS drug is found.
			currOrdination.ATCCode = drug != null ? drug.ATCCode : drugDescriptor.ATCCode;
			if (drug != null)
			{
				currOrdination.DrugStrength = drug.DrugStrength;
				currOrdination.DrugForm = drug.DrugForm;
			}
			userCtrl.drugNameTextbox.Text = drugDescriptor.Name;
			userCtrl.packageSizeTextbox.Text = drugDescriptor.PackageSize;
			FillDrugLists(drugDescriptor.SKU);
			// Calls the change handler directly so the ordination, the Apply state and the preview
			// follow the new drug.
			OnFormContentChange(null, null);
		}

		private void OnInfoButtonClick(object sender, EventArgs e)
		{
			// As in the drug search: only the part of the name before the first comma is searched.
			try
			{
				string drugName = userCtrl.drugNameTextbox.Text;
				// For example, "Abc, 10 mg" searches for "Abc".
				if (drugName.IndexOf(",") >= 0)
					drugName = drugName.Substring(0, drugName.IndexOf(","));
				System.Diagnostics.Process.Start(string.Format("http://www.medicin.dk/Show.aspx?docid=search_all&action=search&SearchString={0}", Uri.EscapeDataString(drugName)));
			}
			catch (System.ComponentModel.Win32Exception)
			{
			}
		}

		private void OnApply(object sender, EventArgs e)
		{
			// OK calls this too, so a disabled Apply (invalid form or read-only mode) saves
			// nothing.
			if (!MenuItemApply.Enabled)
				return;
			SyncUIandOrdination();
			currOrdination.Documented = DateTime.Now;
			currOrdination.DocumentedBy = LoggedUserProfile.UserId;
			if (newOrdination)
			{
				// Create returns the stored object, which replaces the working one; newOrdination
				// turns false so later Applies update it.
				currOrdination = (OrdinationObject)DataManagerFactory.OrdinationDataManager.Create(currOrdination);
				newOrdination = false;
			}
			else
			{
				DataManagerFactory.OrdinationDataManager.Update(currOrdination);
			}
			// Apply stays disabled until the next change.
			MenuItemApply.Enabled = false;
		}

		private void OnOK(object sender, EventArgs e)
		{
			OnApply(sender, e);
			Close();
		}

		private void OnCancel(object sender, EventArgs e)
		{
			Close();
		}
	}
}
