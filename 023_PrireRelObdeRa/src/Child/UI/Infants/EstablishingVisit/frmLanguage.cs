/*
 * Builds a modal dialog with a single language drop-down, preset from the child's details record
 * that the constructor loads by child id before the controls are created. Gem saves the chosen
 * language id through ChildDetailsDataManager and closes with OK.
 */
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Child.UI.Infants.EstablishingVisit
{
	/// <summary>
	/// Asks for the child's native language when the establishing visit is saved and writes it to
	/// the child's details record.
	/// </summary>
	public class frmLanguage : Form
	{
		internal PrireRel.ObdeRa.Controls.Label labelNativeLanguage;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxNativeLanguage;
		internal PrireRel.ObdeRa.Controls.Label labelValidation;
		internal System.Windows.Forms.Panel panelButtons;
		public PrireRel.ObdeRa.Controls.Button buttonSave;
		public PrireRel.ObdeRa.Controls.Button buttonCancel;

		/// <summary>
		/// Loaded in the constructor by the child's id, and replaced with the object Update returns
		/// after saving.
		/// </summary>
		private ChildDetailsObject childDetailsObject;

		public frmLanguage(ChildObject obj)
		{
			childDetailsObject = DataManagerFactory.ChildDetailsDataManager.GetObjectByID(obj.ChildId.ToString()) as ChildDetailsObject;
			InitializeComponent();
			Init();
		}

		private void Init()
		{
			// Throws when no details record was found for the child, before any list is loaded.
			if (childDetailsObject == null)
			{
				throw new Exception("Der mangler et gyldigt 'Child' objekt");
			}
			DataManagerFactory.languageDataManager.GetDataList().Populate(comboBoxNativeLanguage, "Name", "-");
			// A stored language of null selects "-1", which Save_Changes treats as no choice.
			comboBoxNativeLanguage.SelectedValue = childDetailsObject.NativeLanguage != null ? childDetailsObject.NativeLanguage.Value.ToString() : "-1";
		}

		private void Save_Changes(object sender, EventArgs e)
		{
			string selected = (string)comboBoxNativeLanguage.SelectedValue;
			if (selected == null || selected == "-1")
			{
				labelValidation.Text = "Der skal vælges et modersmål.";
				// None keeps the modal dialog open, so the red message shows and a language can
				// still be picked; Gem has no DialogResult of its own, so only this handler closes
				// the dialog.
				DialogResult = DialogResult.None;
				return;
			}
			childDetailsObject.NativeLanguage = int.Parse(selected);
			childDetailsObject = DataManagerFactory.ChildDetailsDataManager.Update(childDetailsObject) as ChildDetailsObject;
			DialogResult = DialogResult.OK;
		}

		private void InitializeComponent()
		{
			this.labelNativeLanguage = new PrireRel.ObdeRa.Controls.Label();
			this.comboBoxNativeLanguage = new PrireRel.ObdeRa.Controls.ComboBox();
			this.labelValidation = new PrireRel.ObdeRa.Controls.Label();
			this.panelButtons = new System.Windows.Forms.Panel();
			this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
			this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
			this.panelButtons.SuspendLayout();
			this.SuspendLayout();
			// 
			// labelNativeLanguage
			// 
			this.labelNativeLanguage.Location = new System.Drawing.Point(12, 20);
			this.labelNativeLanguage.Name = "labelNativeLanguage";
			this.labelNativeLanguage.Size = new System.Drawing.Size(120, 16);
			this.labelNativeLanguage.Text = "Modersmål";
			// 
			// comboBoxNativeLanguage
			// 
			this.comboBoxNativeLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxNativeLanguage.Location = new System.Drawing.Point(140, 17);
			this.comboBoxNativeLanguage.Name = "comboBoxNativeLanguage";
			this.comboBoxNativeLanguage.Size = new System.Drawing.Size(200, 21);
			this.comboBoxNativeLanguage.TabIndex = 0;
			// 
			// labelValidation
			// 
			this.labelValidation.ForeColor = System.Drawing.Color.Red;
			this.labelValidation.Location = new System.Drawing.Point(12, 50);
			this.labelValidation.Name = "labelValidation";
			this.labelValidation.Size = new System.Drawing.Size(328, 16);
			// 
			// panelButtons
			// 
			this.panelButtons.Controls.Add(this.buttonSave);
			this.panelButtons.Controls.Add(this.buttonCancel);
			this.panelButtons.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panelButtons.Name = "panelButtons";
			this.panelButtons.Size = new System.Drawing.Size(360, 40);
			// 
			// buttonSave
			// 
			this.buttonSave.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
			this.buttonSave.Location = new System.Drawing.Point(136, 10);
			this.buttonSave.Name = "buttonSave";
			this.buttonSave.Size = new System.Drawing.Size(96, 20);
			this.buttonSave.TabIndex = 1;
			this.buttonSave.Text = "&Gem";
			this.buttonSave.UseVisualStyleBackColor = false;
			this.buttonSave.Click += new System.EventHandler(this.Save_Changes);
			// 
			// buttonCancel
			// 
			this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.buttonCancel.Location = new System.Drawing.Point(244, 10);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(96, 20);
			this.buttonCancel.TabIndex = 2;
			this.buttonCancel.Text = "&Annuller";
			this.buttonCancel.UseVisualStyleBackColor = false;
			// 
			// frmLanguage
			// 
			this.AcceptButton = this.buttonSave;
			this.BackColor = System.Drawing.Color.White;
			this.CancelButton = this.buttonCancel;
			this.ClientSize = new System.Drawing.Size(360, 120);
			this.Controls.Add(this.labelNativeLanguage);
			this.Controls.Add(this.comboBoxNativeLanguage);
			this.Controls.Add(this.labelValidation);
			this.Controls.Add(this.panelButtons);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "frmLanguage";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Modersmål";
			this.panelButtons.ResumeLayout(false);
			this.ResumeLayout(false);
		}
	}
}
