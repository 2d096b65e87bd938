/*
 * Builds a fixed 360×200 white panel with five labelled text boxes and save and cancel buttons,
 * all created in InitializeComponent, which the constructor calls. The validator is given the
 * components container, and Dispose releases that container.
 */
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Parent.UI.CreateParent
{
	/// <summary>
	/// The form of "Opret ny relation": CPR number, first and last name, address and zip code.
	/// The save button follows the validator, which asks for a CPR number, both names and a
	/// numeric zip code.
	/// </summary>
	public class CreateParentControl : UserControl
	{
		private PrireRel.ObdeRa.Controls.Label labelId;
		private PrireRel.ObdeRa.Controls.Label labelFirstName;
		private PrireRel.ObdeRa.Controls.Label labelLastName;
		private PrireRel.ObdeRa.Controls.Label labelAddress;
		private PrireRel.ObdeRa.Controls.Label labelZip;
		/// <summary>
		/// These controls are internal, so other code in the assembly can read the entered values
		/// and wire up the buttons.
		/// </summary>
		internal PrireRel.ObdeRa.Controls.TextBox textBoxId;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxFirstName;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxLastName;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxAddress;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxZip;
		internal PrireRel.ObdeRa.Controls.Button buttonSave;
		internal PrireRel.ObdeRa.Controls.Button buttonCancel;
		internal PrireRel.Controls.GUIValidator guiValidator1;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		public CreateParentControl()
		{
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// When disposing is false, as in a finalizer pass, the container is left alone.
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code
		/// <summary>
		/// The address box has no validator settings, so it alone may stay blank. Input is capped
		/// at 11 characters for CPR and 4 for the zip code.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.labelId = new PrireRel.ObdeRa.Controls.Label();
			this.labelFirstName = new PrireRel.ObdeRa.Controls.Label();
			this.labelLastName = new PrireRel.ObdeRa.Controls.Label();
			this.labelAddress = new PrireRel.ObdeRa.Controls.Label();
			this.labelZip = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxId = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxFirstName = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxLastName = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxAddress = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxZip = new PrireRel.ObdeRa.Controls.TextBox();
			this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
			this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
			this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
			this.SuspendLayout();
			// 
			// labelId
			// 
			this.labelId.Location = new System.Drawing.Point(16, 19);
			this.labelId.Name = "labelId";
			this.labelId.Size = new System.Drawing.Size(90, 16);
			this.labelId.Text = "CPR-nr.";
			// 
			// textBoxId
			// 
			this.textBoxId.Location = new System.Drawing.Point(112, 16);
			this.textBoxId.MaxLength = 11;
			this.textBoxId.Name = "textBoxId";
			this.textBoxId.Size = new System.Drawing.Size(120, 20);
			this.textBoxId.TabIndex = 0;
			this.guiValidator1.SetHandleTextChanged(this.textBoxId, true);
			this.guiValidator1.SetIsBlankAllowed(this.textBoxId, false);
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
			// labelAddress
			// 
			this.labelAddress.Location = new System.Drawing.Point(16, 103);
			this.labelAddress.Name = "labelAddress";
			this.labelAddress.Size = new System.Drawing.Size(90, 16);
			this.labelAddress.Text = "Adresse";
			// 
			// textBoxAddress
			// 
			this.textBoxAddress.Location = new System.Drawing.Point(112, 100);
			this.textBoxAddress.Name = "textBoxAddress";
			this.textBoxAddress.Size = new System.Drawing.Size(220, 20);
			this.textBoxAddress.TabIndex = 3;
			// 
			// labelZip
			// 
			this.labelZip.Location = new System.Drawing.Point(16, 131);
			this.labelZip.Name = "labelZip";
			this.labelZip.Size = new System.Drawing.Size(90, 16);
			this.labelZip.Text = "Postnr.";
			// 
			// textBoxZip
			// 
			this.textBoxZip.Location = new System.Drawing.Point(112, 128);
			this.textBoxZip.MaxLength = 4;
			this.textBoxZip.Name = "textBoxZip";
			this.textBoxZip.Size = new System.Drawing.Size(60, 20);
			this.textBoxZip.TabIndex = 4;
			this.guiValidator1.SetHandleTextChanged(this.textBoxZip, true);
			this.guiValidator1.SetIsBlankAllowed(this.textBoxZip, false);
			this.guiValidator1.SetIsZIP(this.textBoxZip, true);
			// 
			// buttonSave
			// 
			this.buttonSave.Location = new System.Drawing.Point(112, 164);
			this.buttonSave.Name = "buttonSave";
			this.buttonSave.Size = new System.Drawing.Size(100, 22);
			this.buttonSave.TabIndex = 5;
			this.buttonSave.Text = "Gem";
			// 
			// buttonCancel
			// 
			this.buttonCancel.Location = new System.Drawing.Point(232, 164);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(100, 22);
			this.buttonCancel.TabIndex = 6;
			this.buttonCancel.Text = "Annuller";
			// 
			// guiValidator1
			// 
			this.guiValidator1.CurrentState = false;
			this.guiValidator1.SetFocusOnError = false;
			// 
			// CreateParentControl
			// 
			this.BackColor = System.Drawing.Color.White;
			this.Controls.Add(this.labelId);
			this.Controls.Add(this.textBoxId);
			this.Controls.Add(this.labelFirstName);
			this.Controls.Add(this.textBoxFirstName);
			this.Controls.Add(this.labelLastName);
			this.Controls.Add(this.textBoxLastName);
			this.Controls.Add(this.labelAddress);
			this.Controls.Add(this.textBoxAddress);
			this.Controls.Add(this.labelZip);
			this.Controls.Add(this.textBoxZip);
			this.Controls.Add(this.buttonSave);
			this.Controls.Add(this.buttonCancel);
			this.Name = "CreateParentControl";
			this.Size = new System.Drawing.Size(360, 200);
			this.ResumeLayout(false);
		}
		#endregion
	}
}
