/*
 * A screen for creating a new child record. The no-argument startFunction builds the control,
 * wires its buttons and validator, and fills the local-area combo, preselecting a clinic when the
 * configuration names a default chair. The overload that takes arguments throws, so that overload
 * cannot start the screen. On Create, createChild first rewrites the CPR box through the
 * generator, then copies the form into a ChildObject. It stops with a message on a duplicate CPR
 * or a missing local area; otherwise it stores the child, reports success and closes.
 */
using System;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.District;
using PrireRel.ObdeRa.District.DL;
using PrireRel.ObdeRa.TemporaryCprNumber;


namespace PrireRel.ObdeRa.Child.UI.CreateChild
{
	public class CreateChildUIP : BaseUIP
	{
        /// <summary>
        /// Loaded once for the class and shared by every instance; startFunction reads
        /// DefaultChairId from it.
        /// </summary>
        static GeneralConfig generalConfig = ConfigFactory.configuration(GeneralConfig.ConfigID) as GeneralConfig;
		/// <summary>
		/// Created in startFunction; every handler below reads it, so they rely on startFunction
		/// having run first.
		/// </summary>
		private ctrlCreateChild _createChildCtrl;
		
		public CreateChildUIP() : base()
		{
			this.FunctionID = "F1000";
			this.FunctionName = "Opret nyt barn";
		}

		private void createChild(object sender, EventArgs e)
		{
			// This runs before anything is read, so the Cpr stored and the duplicate check both
			// see the generator's output in the text box, not what was typed.
			this.GenerateTempCpr();

			ChildObject childObject = new ChildObject();
			// Dashes and surrounding spaces are removed, e.g. " 010203-1234" becomes "0102031234".
			childObject.Cpr = _createChildCtrl.textBoxCpr.Text.Replace("-", "").Trim();
			childObject.FirstName = _createChildCtrl.textBoxFirstName.Text;
			childObject.LastName = _createChildCtrl.textBoxLastName.Text;
			childObject.Archived = false;
			childObject.Passive = false;
			// Boy checked gives 1; any other state, including neither radio button checked, gives
			// 0.
			childObject.Gender = ( _createChildCtrl.radioButtonGenderBoy.Checked  ? 1 : 0);
			childObject.AddressProtection = false;
			childObject.IsPhoneNumberSecret = false;
			childObject.HasNemSMS = false;
			childObject.HasDigitalPost = false;

			//Tjek for duplicate cpr
			SingleFieldFilter cprDuplicateFilter = new SingleFieldFilter("cpr", _createChildCtrl.textBoxCpr.Text.Replace("-", "").Trim());
			// The filter uses the same normalisation as the Cpr above, so "010203-1234" matches a
			// stored "0102031234".
			if (DataManagerFactory.childDataManager.GetDataList(cprDuplicateFilter).Count > 0)
			{
				MessageBox.Show(this._createChildCtrl, "CPR already exist!");
				return;
			}

			// This checks that the list has items and that one is selected. SelectedValue is
			// read below as a number.
			if (this._createChildCtrl.comboBoxLocalArea.Items.Count == 0 || this._createChildCtrl.comboBoxLocalArea.SelectedValue == null)
			{
				MessageBox.Show("A local area has to be selected");
				return;
			}

			// The selected value is parsed as an int; non-numeric text would throw FormatException
			// here.
			childObject.localArea = Int32.Parse(_createChildCtrl.comboBoxLocalArea.SelectedValue.ToString());
			PrireRel.Data.DataObject result = DataManagerFactory.childDataManager.Create(childObject);

			// When Create returns null nothing is reported and the screen stays open.
			if (result != null)
			{
				// The created child is handed back only when a caller has asked for a callback.
				// Completion is reported in both cases, so the manager closes the screen's tab.
				FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
				args.CompletionStatus = enumFunctionCompletionStatus.Successful;
				if (this.IsCallbackRequired)
				{
					args.ReturnValues["childObject"] = result;
				}
				this.OnFunctionCompletion(this, args);
				this.Close();
			}
		}

		public override void startFunction(FunctionArguments args)
		{
			// Only the parameterless overload can start this screen.
			throw new NotSupportedException();
		}

		public override void startFunction()
		{
			this._createChildCtrl = new ctrlCreateChild();
			this.MainControl = _createChildCtrl;
			_createChildCtrl.buttonCreateChild.Click += new EventHandler(this.createChild);
			_createChildCtrl.buttonCancel.Click += new EventHandler(this.buttonCancel_Click);

			//comboBoxLocalArea
			DataManagerFactory.localAreaDataManager.GetDataList().Populate(this._createChildCtrl.comboBoxLocalArea, "Name", null);
			// DefaultChairId is nullable. When it has a value, that district's ClinicId is set as
			// the combo's selected value, as a string, so the form opens with that local area
			// chosen.
			if (generalConfig.DefaultChairId != null)
			{
				DistrictDataManager districtDataManager = DataManagerFactory.districtDataManager as DistrictDataManager;
				DistrictObject districtObject = districtDataManager.GetObjectByID(generalConfig.DefaultChairId.Value.ToString()) as DistrictObject;
				this._createChildCtrl.comboBoxLocalArea.SelectedValue = districtObject.ClinicId.ToString();
			}

			// The create button's enabled state follows the validator from this point on.
			this._createChildCtrl.guiValidator1.StatusChanged += new System.EventHandler(this.guiValidator1_StatusChanged);
		}

		private void buttonCancel_Click(object sender, EventArgs e)
		{
			FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
			args.CompletionStatus = enumFunctionCompletionStatus.Canceled;
			// Cancel reports Canceled but does not call Close itself, unlike the success path.
			this.OnFunctionCompletion(this, args);
		}

		private void guiValidator1_StatusChanged(object sender, EventArgs e)
		{
			this._createChildCtrl.buttonCreateChild.Enabled = this._createChildCtrl.guiValidator1.IsValid(false, true);
		}

		private void GenerateTempCpr()
		{
			// The generator gets the normalised text and whether Girl is checked; its return value
			// replaces the text box contents.
			_createChildCtrl.textBoxCpr.Text = new TemporaryCprNumber.CprGenerator().Generate(_createChildCtrl.textBoxCpr.Text.Replace("-", "").Trim(), _createChildCtrl.radioButtonGenderGirl.Checked);
		}
	}
}
