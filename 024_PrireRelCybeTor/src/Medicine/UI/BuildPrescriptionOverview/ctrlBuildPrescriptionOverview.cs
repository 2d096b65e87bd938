/*
 * Lays out the prescription overview: the preview viewport fills the left, and a 320-pixel panel
 * docked right holds pharmacy, copy, delivery, address and note fields and the send and print
 * buttons. Each input field is registered with guiWatcher for change notification; the two buttons
 * are not. Because radio buttons group by their parent container, post/bud and patient/other
 * address sit in separate panels and are chosen independently.
 */
using System.Drawing;

namespace PrireRel.CybeTor.Medicine.UI.BuildPrescriptionOverview
{
	/// <summary>
	/// Pharmacy, delivery and notes of a prescription beside the viewport that holds its preview
	/// (M160C). The delivery method and the address choice are two separate radio button groups.
	/// </summary>
	public class ctrlBuildPrescriptionOverview : System.Windows.Forms.UserControl
	{
		#region Fields
		internal PrireRel.Controls.Panel panelM160CViewport;
		private PrireRel.Controls.Panel panelFields;
		internal PrireRel.Controls.ComboBox pharmacyComboBox;
		internal PrireRel.Controls.CheckBox exsistingOrdinationsCheckBox;
		internal PrireRel.Controls.CheckBox deliverCheckBox;
		private PrireRel.Controls.Panel panelDeliveryMethod;
		internal PrireRel.Controls.RadioButton postRadioButton;
		internal PrireRel.Controls.RadioButton budRadioButton;
		private PrireRel.Controls.Panel panelDeliveryAddress;
		internal PrireRel.Controls.RadioButton patientAddrRadioButton;
		internal PrireRel.Controls.RadioButton altAddressRadioButton;
		internal PrireRel.Controls.TextBox addressTextBox;
		internal PrireRel.Controls.TextBox extraInfoTextBox;
		internal PrireRel.Controls.Button sendButton;
		internal PrireRel.Controls.Button printButton;
		internal PrireRel.Controls.GUIWatcher guiWatcher;
		private System.ComponentModel.IContainer components;
		#endregion

		#region Constructors
		public ctrlBuildPrescriptionOverview()
		{
			InitializeComponent();
		}
		#endregion

		#region Dispose
		/// <summary>
		/// Disposes the components container, which guiWatcher was created with.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		#endregion

		#region InitializeComponent
		/// <summary>
		/// Layout is suspended on every panel while children are added, then resumed inner panels
		/// first.
		/// </summary>
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
			panelM160CViewport = new PrireRel.Controls.Panel();
			panelFields = new PrireRel.Controls.Panel();
			pharmacyComboBox = new PrireRel.Controls.ComboBox();
			exsistingOrdinationsCheckBox = new PrireRel.Controls.CheckBox();
			deliverCheckBox = new PrireRel.Controls.CheckBox();
			panelDeliveryMethod = new PrireRel.Controls.Panel();
			postRadioButton = new PrireRel.Controls.RadioButton();
			budRadioButton = new PrireRel.Controls.RadioButton();
			panelDeliveryAddress = new PrireRel.Controls.Panel();
			patientAddrRadioButton = new PrireRel.Controls.RadioButton();
			altAddressRadioButton = new PrireRel.Controls.RadioButton();
			addressTextBox = new PrireRel.Controls.TextBox();
			extraInfoTextBox = new PrireRel.Controls.TextBox();
			sendButton = new PrireRel.Controls.Button();
			printButton = new PrireRel.Controls.Button();
			guiWatcher = new PrireRel.Controls.GUIWatcher(components);
			this.panelFields.SuspendLayout();
			this.panelDeliveryMethod.SuspendLayout();
			this.panelDeliveryAddress.SuspendLayout();
			this.SuspendLayout();
			// 
			// panelM160CViewport
			// 
			this.panelM160CViewport.AutoScroll = true;
			this.panelM160CViewport.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelM160CViewport.Location = new System.Drawing.Point(0, 0);
			this.panelM160CViewport.Name = "panelM160CViewport";
			this.panelM160CViewport.Size = new System.Drawing.Size(704, 480);
			this.panelM160CViewport.TabIndex = 0;
			// 
			// panelFields
			// 
			this.panelFields.Controls.Add(this.pharmacyComboBox);
			this.panelFields.Controls.Add(this.exsistingOrdinationsCheckBox);
			this.panelFields.Controls.Add(this.deliverCheckBox);
			this.panelFields.Controls.Add(this.panelDeliveryMethod);
			this.panelFields.Controls.Add(this.panelDeliveryAddress);
			this.panelFields.Controls.Add(this.extraInfoTextBox);
			this.panelFields.Controls.Add(this.sendButton);
			this.panelFields.Controls.Add(this.printButton);
			this.panelFields.Dock = System.Windows.Forms.DockStyle.Right;
			this.panelFields.Location = new System.Drawing.Point(704, 0);
			this.panelFields.Name = "panelFields";
			this.panelFields.Size = new System.Drawing.Size(320, 480);
			this.panelFields.TabIndex = 1;
			// 
			// pharmacyComboBox
			// 
			this.pharmacyComboBox.Location = new System.Drawing.Point(8, 8);
			this.pharmacyComboBox.Name = "pharmacyComboBox";
			this.guiWatcher.SetNotifyOnChange(this.pharmacyComboBox, true);
			this.pharmacyComboBox.Size = new System.Drawing.Size(300, 21);
			this.pharmacyComboBox.TabIndex = 0;
			// 
			// exsistingOrdinationsCheckBox
			// 
			this.exsistingOrdinationsCheckBox.Location = new System.Drawing.Point(8, 36);
			this.exsistingOrdinationsCheckBox.Name = "exsistingOrdinationsCheckBox";
			this.guiWatcher.SetNotifyOnChange(this.exsistingOrdinationsCheckBox, true);
			this.exsistingOrdinationsCheckBox.Size = new System.Drawing.Size(300, 18);
			this.exsistingOrdinationsCheckBox.TabIndex = 1;
			this.exsistingOrdinationsCheckBox.Text = "Kopi af doseringskort";
			// 
			// deliverCheckBox
			// 
			this.deliverCheckBox.Location = new System.Drawing.Point(8, 60);
			this.deliverCheckBox.Name = "deliverCheckBox";
			this.guiWatcher.SetNotifyOnChange(this.deliverCheckBox, true);
			this.deliverCheckBox.Size = new System.Drawing.Size(300, 18);
			this.deliverCheckBox.TabIndex = 2;
			this.deliverCheckBox.Text = "Levering";
			// 
			// panelDeliveryMethod
			// 
			this.panelDeliveryMethod.Controls.Add(this.postRadioButton);
			this.panelDeliveryMethod.Controls.Add(this.budRadioButton);
			this.panelDeliveryMethod.Location = new System.Drawing.Point(8, 84);
			this.panelDeliveryMethod.Name = "panelDeliveryMethod";
			this.panelDeliveryMethod.Size = new System.Drawing.Size(300, 24);
			this.panelDeliveryMethod.TabIndex = 3;
			// 
			// postRadioButton
			// 
			this.postRadioButton.Location = new System.Drawing.Point(16, 2);
			this.postRadioButton.Name = "postRadioButton";
			this.guiWatcher.SetNotifyOnChange(this.postRadioButton, true);
			this.postRadioButton.Size = new System.Drawing.Size(120, 18);
			this.postRadioButton.TabIndex = 0;
			this.postRadioButton.Text = "Post";
			// 
			// budRadioButton
			// 
			this.budRadioButton.Location = new System.Drawing.Point(144, 2);
			this.budRadioButton.Name = "budRadioButton";
			this.guiWatcher.SetNotifyOnChange(this.budRadioButton, true);
			this.budRadioButton.Size = new System.Drawing.Size(120, 18);
			this.budRadioButton.TabIndex = 1;
			this.budRadioButton.Text = "Bud";
			// 
			// panelDeliveryAddress
			// 
			this.panelDeliveryAddress.Controls.Add(this.patientAddrRadioButton);
			this.panelDeliveryAddress.Controls.Add(this.altAddressRadioButton);
			this.panelDeliveryAddress.Controls.Add(this.addressTextBox);
			this.panelDeliveryAddress.Location = new System.Drawing.Point(8, 112);
			this.panelDeliveryAddress.Name = "panelDeliveryAddress";
			this.panelDeliveryAddress.Size = new System.Drawing.Size(300, 76);
			this.panelDeliveryAddress.TabIndex = 4;
			// 
			// patientAddrRadioButton
			// 
			this.patientAddrRadioButton.Location = new System.Drawing.Point(16, 2);
			this.patientAddrRadioButton.Name = "patientAddrRadioButton";
			this.guiWatcher.SetNotifyOnChange(this.patientAddrRadioButton, true);
			this.patientAddrRadioButton.Size = new System.Drawing.Size(260, 18);
			this.patientAddrRadioButton.TabIndex = 0;
			this.patientAddrRadioButton.Text = "Patientens adresse";
			// 
			// altAddressRadioButton
			// 
			this.altAddressRadioButton.Location = new System.Drawing.Point(16, 24);
			this.altAddressRadioButton.Name = "altAddressRadioButton";
			this.guiWatcher.SetNotifyOnChange(this.altAddressRadioButton, true);
			this.altAddressRadioButton.Size = new System.Drawing.Size(260, 18);
			this.altAddressRadioButton.TabIndex = 1;
			this.altAddressRadioButton.Text = "Anden adresse";
			// 
			// addressTextBox
			// 
			this.addressTextBox.Font = new System.Drawing.Font("Verdana", 8f);
			this.addressTextBox.Location = new System.Drawing.Point(32, 48);
			this.addressTextBox.Name = "addressTextBox";
			this.guiWatcher.SetNotifyOnChange(this.addressTextBox, true);
			this.addressTextBox.Size = new System.Drawing.Size(260, 20);
			this.addressTextBox.TabIndex = 2;
			// 
			// extraInfoTextBox
			// 
			this.extraInfoTextBox.Font = new System.Drawing.Font("Verdana", 8f);
			this.extraInfoTextBox.Location = new System.Drawing.Point(8, 196);
			this.extraInfoTextBox.Multiline = true;
			this.extraInfoTextBox.Name = "extraInfoTextBox";
			this.guiWatcher.SetNotifyOnChange(this.extraInfoTextBox, true);
			this.extraInfoTextBox.Size = new System.Drawing.Size(300, 80);
			this.extraInfoTextBox.TabIndex = 5;
			// 
			// sendButton
			// 
			this.sendButton.BackColor = Color.FromArgb(231, 243, 255);
			this.sendButton.DialogResult = System.Windows.Forms.DialogResult.None;
			this.sendButton.Location = new System.Drawing.Point(8, 288);
			this.sendButton.Name = "sendButton";
			this.sendButton.Size = new System.Drawing.Size(120, 20);
			this.sendButton.TabIndex = 6;
			this.sendButton.Text = "&Send via MedCom";
			this.sendButton.UseVisualStyleBackColor = false;
			// 
			// printButton
			// 
			this.printButton.BackColor = Color.FromArgb(231, 243, 255);
			this.printButton.DialogResult = System.Windows.Forms.DialogResult.None;
			this.printButton.Location = new System.Drawing.Point(136, 288);
			this.printButton.Name = "printButton";
			this.printButton.Size = new System.Drawing.Size(120, 20);
			this.printButton.TabIndex = 7;
			this.printButton.Text = "&Udskriv";
			this.printButton.UseVisualStyleBackColor = false;
			// 
			// ctrlBuildPrescriptionOverview
			// 
			this.BackColor = Color.FromArgb(242, 248, 253);
			this.Controls.Add(this.panelM160CViewport);
			this.Controls.Add(this.panelFields);
			this.Name = "ctrlBuildPrescriptionOverview";
			this.Size = new System.Drawing.Size(1024, 480);
			this.panelDeliveryAddress.ResumeLayout(false);
			this.panelDeliveryAddress.PerformLayout();
			this.panelDeliveryMethod.ResumeLayout(false);
			this.panelFields.ResumeLayout(false);
			this.panelFields.PerformLayout();
			this.ResumeLayout(false);
		}
		#endregion
	}
}
