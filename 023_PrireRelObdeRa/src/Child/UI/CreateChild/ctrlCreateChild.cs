/*
 * Lays out the create-child form and attaches the CPR field and both name fields to a validator
 * that refuses blanks; apart from that, the control only builds and disposes its parts. The create
 * button starts disabled and the validator starts in a false state. The boy option starts checked,
 * and the CPR field takes at most 11 characters.
 */
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Child.UI.CreateChild
{
	/// <summary>
	/// The form of "Opret nyt barn": CPR number (or the birth date ddmmyy, from which a temporary
	/// number is made), first and last name, gender and local area. The create button follows the
	/// validator, which asks for the CPR field and both names.
	/// </summary>
	public class ctrlCreateChild : UserControl
	{
		private PrireRel.ObdeRa.Controls.Label labelCpr;
		private PrireRel.ObdeRa.Controls.Label labelFirstName;
		private PrireRel.ObdeRa.Controls.Label labelLastName;
		private PrireRel.ObdeRa.Controls.Label labelGender;
		private PrireRel.ObdeRa.Controls.Label labelLocalArea;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxCpr;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxFirstName;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxLastName;
		internal PrireRel.ObdeRa.Controls.RadioButton radioButtonGenderBoy;
		internal PrireRel.ObdeRa.Controls.RadioButton radioButtonGenderGirl;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxLocalArea;
		internal PrireRel.ObdeRa.Controls.Button buttonCreateChild;
		internal PrireRel.ObdeRa.Controls.Button buttonCancel;
		/// <summary>
		/// Built on the components container, which Dispose releases when disposing is true.
		/// </summary>
		internal PrireRel.Controls.GUIValidator guiValidator1;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		public ctrlCreateChild()
		{
			// Must run before any field is used, because every control and the validator stay null
			// until it returns.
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
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.labelCpr = new PrireRel.ObdeRa.Controls.Label();
			this.labelFirstName = new PrireRel.ObdeRa.Controls.Label();
			this.labelLastName = new PrireRel.ObdeRa.Controls.Label();
			this.labelGender = new PrireRel.ObdeRa.Controls.Label();
			this.labelLocalArea = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxCpr = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxFirstName = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxLastName = new PrireRel.ObdeRa.Controls.TextBox();
			this.radioButtonGenderBoy = new PrireRel.ObdeRa.Controls.RadioButton();
			this.radioButtonGenderGirl = new PrireRel.ObdeRa.Controls.RadioButton();
			this.comboBoxLocalArea = new PrireRel.ObdeRa.Controls.ComboBox();
			this.buttonCreateChild = new PrireRel.ObdeRa.Controls.Button();
			this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
			this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
			this.SuspendLayout();
			// 
			// labelCpr
			// 
			this.labelCpr.Location = new System.Drawing.Point(16, 19);
			this.labelCpr.Name = "labelCpr";
			this.labelCpr.Size = new System.Drawing.Size(90, 16);
			this.labelCpr.Text = "CPR-nr.";
			// 
			// textBoxCpr
			// 
			this.textBoxCpr.Location = new System.Drawing.Point(112, 16);
			this.textBoxCpr.MaxLength = 11;
			this.textBoxCpr.Name = "textBoxCpr";
			this.textBoxCpr.Size = new System.Drawing.Size(120, 20);
			this.textBoxCpr.TabIndex = 0;
			this.guiValidator1.SetHandleTextChanged(this.textBoxCpr, true);
			this.guiValidator1.SetIsBlankAllowed(this.textBoxCpr, false);
			// 
			// labelFirstName
			// 
			this.labelFirstName.Location = new System.Drawing.Point(16, 47);
			this.labelFirstName.Name = "labelFirstName";
			this.labelFirstName.Size = new System.Drawing.Size(90, 16);
			this.labelFirstName.Text = "Fornavn";
			// 
			// textBoxFirstName
			// 
			this.textBoxFirstName.Location = new System.Drawing.Point(112, 44);
			this.textBoxFirstName.Name = "textBoxFirstName";
			this.textBoxFirstName.Size = new System.Drawing.Size(220, 20);
			this.textBoxFirstName.TabIndex = 1;
			this.guiValidator1.SetHandleTextChanged(this.textBoxFirstName, true);
			this.guiValidator1.SetIsBlankAllowed(this.textBoxFirstName, false);
			// 
			// labelLastName
			// 
			this.labelLastName.Location = new System.Drawing.Point(16, 75);
			this.labelLastName.Name = "labelLastName";
			this.labelLastName.Size = new System.Drawing.Size(90, 16);
			this.labelLastName.Text = "Efternavn";
			// 
			// textBoxLastName
			// 
			this.textBoxLastName.Location = new System.Drawing.Point(112, 72);
			this.textBoxLastName.Name = "textBoxLastName";
			this.textBoxLastName.Size = new System.Drawing.Size(220, 20);
			this.textBoxLastName.TabIndex = 2;
			this.guiValidator1.SetHandleTextChanged(this.textBoxLastName, true);
			this.guiValidator1.SetIsBlankAllowed(this.textBoxLastName, false);
			// 
			// labelGender
			// 
			this.labelGender.Location = new System.Drawing.Point(16, 103);
			this.labelGender.Name = "labelGender";
			this.labelGender.Size = new System.Drawing.Size(90, 16);
			this.labelGender.Text = "Køn";
			// 
			// radioButtonGenderBoy
			// 
			this.radioButtonGenderBoy.Checked = true;
			this.radioButtonGenderBoy.Location = new System.Drawing.Point(112, 100);
			this.radioButtonGenderBoy.Name = "radioButtonGenderBoy";
			this.radioButtonGenderBoy.Size = new System.Drawing.Size(60, 20);
			this.radioButtonGenderBoy.TabIndex = 3;
			this.radioButtonGenderBoy.TabStop = true;
			this.radioButtonGenderBoy.Text = "Dreng";
			// 
			// radioButtonGenderGirl
			// 
			this.radioButtonGenderGirl.Location = new System.Drawing.Point(180, 100);
			this.radioButtonGenderGirl.Name = "radioButtonGenderGirl";
			this.radioButtonGenderGirl.Size = new System.Drawing.Size(60, 20);
			this.radioButtonGenderGirl.TabIndex = 4;
			this.radioButtonGenderGirl.Text = "Pige";
			// 
			// labelLocalArea
			// 
			this.labelLocalArea.Location = new System.Drawing.Point(16, 131);
			this.labelLocalArea.Name = "labelLocalArea";
			this.labelLocalArea.Size = new System.Drawing.Size(90, 16);
			this.labelLocalArea.Text = "Lokalområde";
			// 
			// comboBoxLocalArea
			// 
			this.comboBoxLocalArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxLocalArea.Location = new System.Drawing.Point(112, 128);
			this.comboBoxLocalArea.Name = "comboBoxLocalArea";
			this.comboBoxLocalArea.Size = new System.Drawing.Size(220, 21);
			this.comboBoxLocalArea.TabIndex = 5;
			// 
			// buttonCreateChild
			// 
			this.buttonCreateChild.Enabled = false;
			this.buttonCreateChild.Location = new System.Drawing.Point(112, 164);
			this.buttonCreateChild.Name = "buttonCreateChild";
			this.buttonCreateChild.Size = new System.Drawing.Size(100, 22);
			this.buttonCreateChild.TabIndex = 6;
			this.buttonCreateChild.Text = "Opret";
			// 
			// buttonCancel
			// 
			this.buttonCancel.Location = new System.Drawing.Point(232, 164);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(100, 22);
			this.buttonCancel.TabIndex = 7;
			this.buttonCancel.Text = "Annuller";
			// 
			// guiValidator1
			// 
			this.guiValidator1.CurrentState = false;
			this.guiValidator1.SetFocusOnError = false;
			// 
			// ctrlCreateChild
			// 
			this.BackColor = System.Drawing.Color.White;
			this.Controls.Add(this.labelCpr);
			this.Controls.Add(this.textBoxCpr);
			this.Controls.Add(this.labelFirstName);
			this.Controls.Add(this.textBoxFirstName);
			this.Controls.Add(this.labelLastName);
			this.Controls.Add(this.textBoxLastName);
			this.Controls.Add(this.labelGender);
			this.Controls.Add(this.radioButtonGenderBoy);
			this.Controls.Add(this.radioButtonGenderGirl);
			this.Controls.Add(this.labelLocalArea);
			this.Controls.Add(this.comboBoxLocalArea);
			this.Controls.Add(this.buttonCreateChild);
			this.Controls.Add(this.buttonCancel);
			this.Name = "ctrlCreateChild";
			this.Size = new System.Drawing.Size(360, 200);
			this.ResumeLayout(false);
		}
		#endregion
	}
}
