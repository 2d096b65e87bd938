/*
 * Lays out a fixed form of eleven label and input pairs for one MedCom address, with Save and
 * Cancel buttons that get no click handlers in this class. Every input is registered with
 * guiWatcherMain to notify on change. Only EAN id and id are registered with guiValidatorMain, as
 * not allowed to be blank.
 */
using System.Windows.Forms;

namespace PrireRel.ObdeRa.MedCom.UI.Address
{
	/// <summary>
	/// One MedCom address for MedComManageAddressUIP: EAN, id and code, the organisation, its
	/// department and unit, the street address and the phone number. EAN and id may not be blank.
	/// </summary>
	public class MedComManageAddressControl : UserControl
	{
		private PrireRel.ObdeRa.Controls.Label labelEANId;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxEANId;
		private PrireRel.ObdeRa.Controls.Label labelId;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxId;
		private PrireRel.ObdeRa.Controls.Label labelCode;
		/// <summary>
		/// A drop-down list, so the code can only be one of the items put into it. No items are
		/// added in this class.
		/// </summary>
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxCode;
		private PrireRel.ObdeRa.Controls.Label labelOrganizationName;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxOrganizationName;
		private PrireRel.ObdeRa.Controls.Label labelDepartment;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxDepartment;
		private PrireRel.ObdeRa.Controls.Label labelName;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxName;
		private PrireRel.ObdeRa.Controls.Label labelAddress;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxAddress;
		private PrireRel.ObdeRa.Controls.Label labelZipCode;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxZipCode;
		private PrireRel.ObdeRa.Controls.Label labelCity;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxCity;
		private PrireRel.ObdeRa.Controls.Label labelSuburb;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxSuburb;
		private PrireRel.ObdeRa.Controls.Label labelPhone;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxPhone;
		internal PrireRel.ObdeRa.Controls.Button buttonSave;
		internal PrireRel.ObdeRa.Controls.Button buttonCancel;
		internal PrireRel.Controls.GUIValidator guiValidatorMain;
		internal PrireRel.ObdeRa.Controls.GUIWatcher guiWatcherMain;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		public MedComManageAddressControl()
		{
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code
		/// <summary>
		/// components is created before the validator and watcher so that both are placed in it and
		/// disposed by Dispose along with the control.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.guiValidatorMain = new PrireRel.Controls.GUIValidator(this.components);
			this.guiWatcherMain = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
			this.labelEANId = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxEANId = new PrireRel.ObdeRa.Controls.TextBox();
			this.labelId = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxId = new PrireRel.ObdeRa.Controls.TextBox();
			this.labelCode = new PrireRel.ObdeRa.Controls.Label();
			this.comboBoxCode = new PrireRel.ObdeRa.Controls.ComboBox();
			this.labelOrganizationName = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxOrganizationName = new PrireRel.ObdeRa.Controls.TextBox();
			this.labelDepartment = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxDepartment = new PrireRel.ObdeRa.Controls.TextBox();
			this.labelName = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxName = new PrireRel.ObdeRa.Controls.TextBox();
			this.labelAddress = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxAddress = new PrireRel.ObdeRa.Controls.TextBox();
			this.labelZipCode = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxZipCode = new PrireRel.ObdeRa.Controls.TextBox();
			this.labelCity = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxCity = new PrireRel.ObdeRa.Controls.TextBox();
			this.labelSuburb = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxSuburb = new PrireRel.ObdeRa.Controls.TextBox();
			this.labelPhone = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxPhone = new PrireRel.ObdeRa.Controls.TextBox();
			this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
			this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
			this.SuspendLayout();
			// 
			// guiValidatorMain
			// 
			this.guiValidatorMain.CurrentState = true;
			this.guiValidatorMain.SetFocusOnError = false;
			// 
			// labelEANId
			// 
			this.labelEANId.Location = new System.Drawing.Point(16, 19);
			this.labelEANId.Name = "labelEANId";
			this.labelEANId.Size = new System.Drawing.Size(90, 16);
			this.labelEANId.Text = "EAN id";
			// 
			// textBoxEANId
			// 
			this.textBoxEANId.Location = new System.Drawing.Point(112, 16);
			this.textBoxEANId.Name = "textBoxEANId";
			this.textBoxEANId.Size = new System.Drawing.Size(260, 20);
			this.textBoxEANId.TabIndex = 0;
			this.guiWatcherMain.SetNotifyOnChange(this.textBoxEANId, true);
			this.guiValidatorMain.SetIsBlankAllowed(this.textBoxEANId, false);
			// 
			// labelId
			// 
			this.labelId.Location = new System.Drawing.Point(16, 47);
			this.labelId.Name = "labelId";
			this.labelId.Size = new System.Drawing.Size(90, 16);
			this.labelId.Text = "Id";
			// 
			// textBoxId
			// 
			this.textBoxId.Location = new System.Drawing.Point(112, 44);
			this.textBoxId.Name = "textBoxId";
			this.textBoxId.Size = new System.Drawing.Size(260, 20);
			this.textBoxId.TabIndex = 1;
			this.guiWatcherMain.SetNotifyOnChange(this.textBoxId, true);
			this.guiValidatorMain.SetIsBlankAllowed(this.textBoxId, false);
			// 
			// labelCode
			// 
			this.labelCode.Location = new System.Drawing.Point(16, 75);
			this.labelCode.Name = "labelCode";
			this.labelCode.Size = new System.Drawing.Size(90, 16);
			this.labelCode.Text = "Kode";
			// 
			// comboBoxCode
			// 
			this.comboBoxCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxCode.Location = new System.Drawing.Point(112, 72);
			this.comboBoxCode.Name = "comboBoxCode";
			this.comboBoxCode.Size = new System.Drawing.Size(120, 21);
			this.comboBoxCode.TabIndex = 2;
			this.guiWatcherMain.SetNotifyOnChange(this.comboBoxCode, true);
			// 
			// labelOrganizationName
			// 
			this.labelOrganizationName.Location = new System.Drawing.Point(16, 103);
			this.labelOrganizationName.Name = "labelOrganizationName";
			this.labelOrganizationName.Size = new System.Drawing.Size(90, 16);
			this.labelOrganizationName.Text = "Org. navn";
			// 
			// textBoxOrganizationName
			// 
			this.textBoxOrganizationName.Location = new System.Drawing.Point(112, 100);
			this.textBoxOrganizationName.Name = "textBoxOrganizationName";
			this.textBoxOrganizationName.Size = new System.Drawing.Size(260, 20);
			this.textBoxOrganizationName.TabIndex = 3;
			this.guiWatcherMain.SetNotifyOnChange(this.textBoxOrganizationName, true);
			// 
			// labelDepartment
			// 
			this.labelDepartment.Location = new System.Drawing.Point(16, 131);
			this.labelDepartment.Name = "labelDepartment";
			this.labelDepartment.Size = new System.Drawing.Size(90, 16);
			this.labelDepartment.Text = "Afdeling";
			// 
			// textBoxDepartment
			// 
			this.textBoxDepartment.Location = new System.Drawing.Point(112, 128);
			this.textBoxDepartment.Name = "textBoxDepartment";
			this.textBoxDepartment.Size = new System.Drawing.Size(260, 20);
			this.textBoxDepartment.TabIndex = 4;
			this.guiWatcherMain.SetNotifyOnChange(this.textBoxDepartment, true);
			// 
			// labelName
			// 
			this.labelName.Location = new System.Drawing.Point(16, 159);
			this.labelName.Name = "labelName";
			this.labelName.Size = new System.Drawing.Size(90, 16);
			this.labelName.Text = "Navn";
			// 
			// textBoxName
			// 
			this.textBoxName.Location = new System.Drawing.Point(112, 156);
			this.textBoxName.Name = "textBoxName";
			this.textBoxName.Size = new System.Drawing.Size(260, 20);
			this.textBoxName.TabIndex = 5;
			this.guiWatcherMain.SetNotifyOnChange(this.textBoxName, true);
			// 
			// labelAddress
			// 
			this.labelAddress.Location = new System.Drawing.Point(16, 187);
			this.labelAddress.Name = "labelAddress";
			this.labelAddress.Size = new System.Drawing.Size(90, 16);
			this.labelAddress.Text = "Adresse";
			// 
			// textBoxAddress
			// 
			this.textBoxAddress.Location = new System.Drawing.Point(112, 184);
			this.textBoxAddress.Name = "textBoxAddress";
			this.textBoxAddress.Size = new System.Drawing.Size(260, 20);
			this.textBoxAddress.TabIndex = 6;
			this.guiWatcherMain.SetNotifyOnChange(this.textBoxAddress, true);
			// 
			// labelZipCode
			// 
			this.labelZipCode.Location = new System.Drawing.Point(16, 215);
			this.labelZipCode.Name = "labelZipCode";
			this.labelZipCode.Size = new System.Drawing.Size(90, 16);
			this.labelZipCode.Text = "Postnr.";
			// 
			// textBoxZipCode
			// 
			this.textBoxZipCode.Location = new System.Drawing.Point(112, 212);
			this.textBoxZipCode.Name = "textBoxZipCode";
			this.textBoxZipCode.Size = new System.Drawing.Size(260, 20);
			this.textBoxZipCode.TabIndex = 7;
			this.guiWatcherMain.SetNotifyOnChange(this.textBoxZipCode, true);
			// 
			// labelCity
			// 
			this.labelCity.Location = new System.Drawing.Point(16, 243);
			this.labelCity.Name = "labelCity";
			this.labelCity.Size = new System.Drawing.Size(90, 16);
			this.labelCity.Text = "By";
			// 
			// textBoxCity
			// 
			this.textBoxCity.Location = new System.Drawing.Point(112, 240);
			this.textBoxCity.Name = "textBoxCity";
			this.textBoxCity.Size = new System.Drawing.Size(260, 20);
			this.textBoxCity.TabIndex = 8;
			this.guiWatcherMain.SetNotifyOnChange(this.textBoxCity, true);
			// 
			// labelSuburb
			// 
			this.labelSuburb.Location = new System.Drawing.Point(16, 271);
			this.labelSuburb.Name = "labelSuburb";
			this.labelSuburb.Size = new System.Drawing.Size(90, 16);
			this.labelSuburb.Text = "Bydel";
			// 
			// textBoxSuburb
			// 
			this.textBoxSuburb.Location = new System.Drawing.Point(112, 268);
			this.textBoxSuburb.Name = "textBoxSuburb";
			this.textBoxSuburb.Size = new System.Drawing.Size(260, 20);
			this.textBoxSuburb.TabIndex = 9;
			this.guiWatcherMain.SetNotifyOnChange(this.textBoxSuburb, true);
			// 
			// labelPhone
			// 
			this.labelPhone.Location = new System.Drawing.Point(16, 299);
			this.labelPhone.Name = "labelPhone";
			this.labelPhone.Size = new System.Drawing.Size(90, 16);
			this.labelPhone.Text = "Telefon";
			// 
			// textBoxPhone
			// 
			this.textBoxPhone.Location = new System.Drawing.Point(112, 296);
			this.textBoxPhone.Name = "textBoxPhone";
			this.textBoxPhone.Size = new System.Drawing.Size(260, 20);
			this.textBoxPhone.TabIndex = 10;
			this.guiWatcherMain.SetNotifyOnChange(this.textBoxPhone, true);
			// 
			// buttonSave
			// 
			this.buttonSave.Location = new System.Drawing.Point(196, 332);
			this.buttonSave.Name = "buttonSave";
			this.buttonSave.Size = new System.Drawing.Size(85, 23);
			this.buttonSave.TabIndex = 11;
			this.buttonSave.Text = "Gem";
			// 
			// buttonCancel
			// 
			this.buttonCancel.Location = new System.Drawing.Point(287, 332);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(85, 23);
			this.buttonCancel.TabIndex = 12;
			this.buttonCancel.Text = "Annuller";
			// 
			// MedComManageAddressControl
			// 
			this.Controls.Add(this.labelEANId);
			this.Controls.Add(this.textBoxEANId);
			this.Controls.Add(this.labelId);
			this.Controls.Add(this.textBoxId);
			this.Controls.Add(this.labelCode);
			this.Controls.Add(this.comboBoxCode);
			this.Controls.Add(this.labelOrganizationName);
			this.Controls.Add(this.textBoxOrganizationName);
			this.Controls.Add(this.labelDepartment);
			this.Controls.Add(this.textBoxDepartment);
			this.Controls.Add(this.labelName);
			this.Controls.Add(this.textBoxName);
			this.Controls.Add(this.labelAddress);
			this.Controls.Add(this.textBoxAddress);
			this.Controls.Add(this.labelZipCode);
			this.Controls.Add(this.textBoxZipCode);
			this.Controls.Add(this.labelCity);
			this.Controls.Add(this.textBoxCity);
			this.Controls.Add(this.labelSuburb);
			this.Controls.Add(this.textBoxSuburb);
			this.Controls.Add(this.labelPhone);
			this.Controls.Add(this.textBoxPhone);
			this.Controls.Add(this.buttonSave);
			this.Controls.Add(this.buttonCancel);
			this.Name = "MedComManageAddressControl";
			this.Size = new System.Drawing.Size(392, 372);
			this.ResumeLayout(false);
			this.PerformLayout();
		}
		#endregion
	}
}
