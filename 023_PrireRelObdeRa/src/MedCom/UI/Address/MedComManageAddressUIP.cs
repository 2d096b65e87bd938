/*
 * Runs the form that creates or edits one MedCom address. An address passed in the arguments puts
 * the form in edit mode and fills the fields, while no address means a new one. Save stays
 * disabled until an edit makes the validator pass. On save, the entered EAN and identifier are
 * checked for duplicates, the fields are copied into the object, and the data manager creates or
 * updates it. The function then ends with the object in its return values. FillGUI and FillObject
 * map the same fields in opposite directions, and neither touches AddressId or Favorite.
 */
using System;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General.MedCom.XML.ClinicalEmail;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.MedCom.DL;

namespace PrireRel.ObdeRa.MedCom.UI.Address
{
	/// <summary>
	/// Summary description for MedComManageAddressUIP.
	/// </summary>
	public class MedComManageAddressUIP : BaseUIP
	{
		private MedComManageAddressControl ctrl;
		private MedComAddressObject medComAddressObject;

		public MedComManageAddressUIP()
			: base()
		{
			this.FunctionID = "F80040";
			this.FunctionName = "Adresse";
		}

		public override void startFunction()
		{
			this.startFunction(null);
		}

		public override void startFunction(FunctionArguments args)
		{
			ctrl = new MedComManageAddressControl();
			MainControl = ctrl;

			// Lists the IdentifierCodeType enum values in the code combo box. FillGUI later
			// selects one by setting its Text to the stored IdentifierCode.
			ctrl.comboBoxCode.DataSource = Enum.GetValues(typeof(IdentifierCodeType));

			ctrl.buttonCancel.Click += new EventHandler(buttonCancel_Click);
			ctrl.buttonSave.Click += new EventHandler(buttonSave_Click);

			ctrl.Enabled = true;
			if (args != null)
			{
				// A missing key and a null value both leave the form in create mode.
				if (args.Contains("medComAddressObject") && args["medComAddressObject"] != null)
				{
					medComAddressObject = (MedComAddressObject)args["medComAddressObject"];
					FillGUI(this.ctrl, medComAddressObject);
				}
			}

			// The content-changed handler is subscribed after FillGUI has run, so the initial fill
			// cannot turn save on. Save starts disabled in both modes.
			ctrl.Load += new EventHandler(ctrl_Load);
			ctrl.buttonSave.Enabled = false;
			ctrl.guiWatcherMain.ContentChanged += new EventHandler(guiWatcherMain_ContentChanged);
		}

		void guiWatcherMain_ContentChanged(object sender, EventArgs e)
		{
			// Enables save only while the validator passes, so each edit re-checks the whole form.
			ctrl.buttonSave.Enabled = ctrl.guiValidatorMain.IsValid(false, true);
		}

		/// <summary>
		/// Focuses cancel when editing an existing address, and the EAN field when creating a new
		/// one.
		/// </summary>
		private void ctrl_Load(object sender, EventArgs e)
		{
			if (this.medComAddressObject != null)
				this.ctrl.buttonCancel.Select();
			else
				this.ctrl.textBoxEANId.Select();
		}

		/// <summary>
		/// Copies fields to controls under different names: UnitName to textBoxName, StreetName to
		/// textBoxAddress, DistrictName to textBoxCity, PostCodeIdentifier to textBoxZipCode.
		/// </summary>
		public static void FillGUI(MedComManageAddressControl medComManageAddressControl, MedComAddressObject medComAddressObject)
		{
			medComManageAddressControl.textBoxEANId.Text = medComAddressObject.EANIdentifier;
			medComManageAddressControl.textBoxId.Text = medComAddressObject.Identifier;
			medComManageAddressControl.comboBoxCode.Text = medComAddressObject.IdentifierCode;
			medComManageAddressControl.textBoxOrganizationName.Text = medComAddressObject.OrganizationName;
			medComManageAddressControl.textBoxDepartment.Text = medComAddressObject.DepartmentName;
			medComManageAddressControl.textBoxName.Text = medComAddressObject.UnitName;
			medComManageAddressControl.textBoxAddress.Text = medComAddressObject.StreetName;
			medComManageAddressControl.textBoxZipCode.Text = medComAddressObject.PostCodeIdentifier;
			medComManageAddressControl.textBoxCity.Text = medComAddressObject.DistrictName;
			medComManageAddressControl.textBoxSuburb.Text = medComAddressObject.SuburbName;
			medComManageAddressControl.textBoxPhone.Text = medComAddressObject.TelephoneSubscriberIdentifier;
		}

		/// <summary>
		/// Reverses FillGUI field by field. The new address is therefore fully set from the form
		/// before Create, while AddressId and Favorite are never set here.
		/// </summary>
		public static void FillObject(MedComManageAddressControl medComManageAddressControl, MedComAddressObject medComAddressObject)
		{
			medComAddressObject.EANIdentifier = medComManageAddressControl.textBoxEANId.Text;
			medComAddressObject.Identifier = medComManageAddressControl.textBoxId.Text;
			medComAddressObject.IdentifierCode = medComManageAddressControl.comboBoxCode.Text;
			medComAddressObject.OrganizationName = medComManageAddressControl.textBoxOrganizationName.Text;
			medComAddressObject.DepartmentName = medComManageAddressControl.textBoxDepartment.Text;
			medComAddressObject.UnitName = medComManageAddressControl.textBoxName.Text;
			medComAddressObject.StreetName = medComManageAddressControl.textBoxAddress.Text;
			medComAddressObject.PostCodeIdentifier = medComManageAddressControl.textBoxZipCode.Text;
			medComAddressObject.DistrictName = medComManageAddressControl.textBoxCity.Text;
			medComAddressObject.SuburbName = medComManageAddressControl.textBoxSuburb.Text;
			medComAddressObject.TelephoneSubscriberIdentifier = medComManageAddressControl.textBoxPhone.Text;
		}

		private void buttonSave_Click(object sender, EventArgs e)
		{
			{
				// Searches existing addresses with the entered EAN and identifier. A match blocks
				// a new address, but is allowed when editing only if the first match is the
				// address being edited.
				DataFilterList builder = new DataFilterList();
				builder.Add(new SingleFieldFilter(MedComAddressObject.ITEM_EAN_IDENTIFIER, ctrl.textBoxEANId.Text));
				builder.Add(new SingleFieldFilter(MedComAddressObject.ITEM_IDENTIFIER, ctrl.textBoxId.Text));
				var dataList = DataManagerFactory.MedComAddressDataManager.GetDataList(builder);
				if (dataList.Count > 0)
				{
					if (medComAddressObject == null)
					{
						System.Windows.Forms.MessageBox.Show(
							"Kombinationen af EAN og id findes allerede, ret og prøv igen.",
							"Gem",
							System.Windows.Forms.MessageBoxButtons.OK,
							System.Windows.Forms.MessageBoxIcon.Warning);

						return;
					}
					else
					{
						// Only the first match is compared. Editing address 7 proceeds if that
						// match is 7, and shows the warning and returns if it is 12.
						var emailAddress = (MedComAddressObject)dataList.First;
						if (!medComAddressObject.AddressId.Equals(emailAddress.AddressId))
						{
							System.Windows.Forms.MessageBox.Show(
								"Kombinationen af EAN og id findes allerede, ret og prøv igen.",
								"Gem",
								System.Windows.Forms.MessageBoxButtons.OK,
								System.Windows.Forms.MessageBoxIcon.Warning);

							return;
						}
					}
				}
			}

			// The duplicate check has already passed here. In the create branch, the new object is
			// assigned to the field before it is filled and saved.
			if (medComAddressObject == null)
			{
				// Create
				medComAddressObject = new MedComAddressObject();
				FillObject(ctrl, medComAddressObject);
				DataManagerFactory.MedComAddressDataManager.Create(medComAddressObject);
			}
			else
			{
				// update
				FillObject(ctrl, medComAddressObject);
				DataManagerFactory.MedComAddressDataManager.Update(medComAddressObject);
			}

			// Returns the saved object under "medComAddressObject", the same key the caller uses
			// to pass an address in.
			FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
			args.CompletionStatus = enumFunctionCompletionStatus.Successful;
			args.ReturnValues["medComAddressObject"] = medComAddressObject;
			OnFunctionCompletion(this, args);
		}

		private void buttonCancel_Click(object sender, EventArgs e)
		{
			FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
			args.CompletionStatus = enumFunctionCompletionStatus.Canceled;
			OnFunctionCompletion(this, args);
		}
	}
}
