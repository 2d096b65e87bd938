/*
 * Edits one relation's type and note in a fixed dialog: the constructor fills the type list from
 * the "relationType" keyword, and callers set Type and Note, show the dialog, and read both back
 * after OK.
 */
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa
{
	/// <summary>
	/// Dialog for the type (from the "relationType" keyword) and note of one parent-child relation.
	/// </summary>
	public class FormEditParentRelation : System.Windows.Forms.Form
	{
		public FormEditParentRelation()
		{
			InitializeComponent();
			DataManagerFactory.keywordManager.GetKeyword("relationType").Populate(this.comboBoxType, null);
		}

		public ParentType Type
		{
			// Values are integer strings, so "2" gives ParentType 2; with nothing selected,
			// int.Parse gets null and throws.
			get { return (ParentType)int.Parse((string)this.comboBoxType.SelectedValue); }
			set { this.comboBoxType.SelectedValue = ((int)value).ToString(); }
		}

		public string Note
		{
			get { return this.textBoxNote.Text; }
			set { this.textBoxNote.Text = value; }
		}

		#region Windows Form Designer generated code
		private System.Windows.Forms.Label labelType;
		private System.Windows.Forms.ComboBox comboBoxType;
		private System.Windows.Forms.Label labelNote;
		private System.Windows.Forms.TextBox textBoxNote;
		private System.Windows.Forms.Button buttonOK;
		private System.Windows.Forms.Button buttonCancel;

		private void InitializeComponent()
		{
			this.labelType = new System.Windows.Forms.Label();
			this.comboBoxType = new System.Windows.Forms.ComboBox();
			this.labelNote = new System.Windows.Forms.Label();
			this.textBoxNote = new System.Windows.Forms.TextBox();
			this.buttonOK = new System.Windows.Forms.Button();
			this.buttonCancel = new System.Windows.Forms.Button();
			this.SuspendLayout();
			//
			// labelType
			//
			this.labelType.Location = new System.Drawing.Point(12, 15);
			this.labelType.Name = "labelType";
			this.labelType.Size = new System.Drawing.Size(60, 20);
			this.labelType.Text = "Relation:";
			//
			// comboBoxType
			//
			this.comboBoxType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxType.Location = new System.Drawing.Point(78, 12);
			this.comboBoxType.Name = "comboBoxType";
			this.comboBoxType.Size = new System.Drawing.Size(200, 21);
			this.comboBoxType.TabIndex = 0;
			//
			// labelNote
			//
			this.labelNote.Location = new System.Drawing.Point(12, 42);
			this.labelNote.Name = "labelNote";
			this.labelNote.Size = new System.Drawing.Size(60, 20);
			this.labelNote.Text = "Note:";
			//
			// textBoxNote
			//
			this.textBoxNote.Location = new System.Drawing.Point(78, 39);
			this.textBoxNote.Multiline = true;
			this.textBoxNote.Name = "textBoxNote";
			this.textBoxNote.Size = new System.Drawing.Size(200, 60);
			this.textBoxNote.TabIndex = 1;
			//
			// buttonOK
			//
			this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.buttonOK.Location = new System.Drawing.Point(122, 108);
			this.buttonOK.Name = "buttonOK";
			this.buttonOK.Size = new System.Drawing.Size(75, 23);
			this.buttonOK.TabIndex = 2;
			this.buttonOK.Text = "OK";
			//
			// buttonCancel
			//
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.buttonCancel.Location = new System.Drawing.Point(203, 108);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(75, 23);
			this.buttonCancel.TabIndex = 3;
			this.buttonCancel.Text = "Annuller";
			//
			// FormEditParentRelation
			//
			this.AcceptButton = this.buttonOK;
			this.CancelButton = this.buttonCancel;
			this.ClientSize = new System.Drawing.Size(290, 143);
			this.Controls.Add(this.labelType);
			this.Controls.Add(this.comboBoxType);
			this.Controls.Add(this.labelNote);
			this.Controls.Add(this.textBoxNote);
			this.Controls.Add(this.buttonOK);
			this.Controls.Add(this.buttonCancel);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FormEditParentRelation";
			this.Text = "Relation";
			this.ResumeLayout(false);
			this.PerformLayout();
		}
		#endregion
	}
}
