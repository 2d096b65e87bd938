/*
 * The constructor builds the controls and then fills the document-type list from the keyword
 * manager. When the list has entries it selects the first one, so a type is preset. The Browse
 * button opens a file dialog that starts at the typed path and writes a path back only when the
 * user picks one.
 */
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.DocumentStore.UI
{
	/// <summary>
	/// Asks for the file to put in the document store, its document type (keyword
	/// DocumentStoreDocumentType), a description and whether it is privileged. Save and Cancel
	/// close the dialog with their DialogResult; DocumentStoreUIP reads the fields.
	/// </summary>
	public class UploadFile : Form
	{
		private PrireRel.ObdeRa.Controls.Label labelLocalFilePath;
		private PrireRel.ObdeRa.Controls.Label labelDocumentType;
		private PrireRel.ObdeRa.Controls.Label labelDescription;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxLocalFilePath;
		internal PrireRel.ObdeRa.Controls.Button buttonBrowse;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxDocumentType;
		internal RichTextBox richTextBoxDescription;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPriviledged;
		internal PrireRel.ObdeRa.Controls.Button buttonSave;
		internal PrireRel.ObdeRa.Controls.Button buttonCancel;

		public UploadFile()
		{
			InitializeComponent();
			DataManagerFactory.keywordManager.Populate("DocumentStoreDocumentType", comboBoxDocumentType, "");
			// Without this check, setting SelectedIndex to 0 on an empty list would throw
			// ArgumentOutOfRangeException, and the dialog would fail to open.
			if (comboBoxDocumentType.Items.Count > 0)
			{
				comboBoxDocumentType.SelectedIndex = 0;
			}
		}

		private void buttonBrowse_Click(object sender, EventArgs e)
		{
			// The using block disposes the file dialog once the choice has been read.
			using (OpenFileDialog dialog = new OpenFileDialog())
			{
				dialog.FileName = textBoxLocalFilePath.Text;
				// On cancel the typed path is left as it was.
				if (dialog.ShowDialog(this) == DialogResult.OK)
				{
					textBoxLocalFilePath.Text = dialog.FileName;
				}
			}
		}

		#region Windows Form Designer generated code
		private void InitializeComponent()
		{
			this.labelLocalFilePath = new PrireRel.ObdeRa.Controls.Label();
			this.labelDocumentType = new PrireRel.ObdeRa.Controls.Label();
			this.labelDescription = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxLocalFilePath = new PrireRel.ObdeRa.Controls.TextBox();
			this.buttonBrowse = new PrireRel.ObdeRa.Controls.Button();
			this.comboBoxDocumentType = new PrireRel.ObdeRa.Controls.ComboBox();
			this.richTextBoxDescription = new RichTextBox();
			this.checkBoxPriviledged = new PrireRel.ObdeRa.Controls.CheckBox();
			this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
			this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
			this.SuspendLayout();
			// 
			// labelLocalFilePath
			// 
			this.labelLocalFilePath.Location = new System.Drawing.Point(12, 15);
			this.labelLocalFilePath.Name = "labelLocalFilePath";
			this.labelLocalFilePath.Size = new System.Drawing.Size(90, 16);
			this.labelLocalFilePath.Text = "Fil";
			// 
			// textBoxLocalFilePath
			// 
			this.textBoxLocalFilePath.Location = new System.Drawing.Point(108, 12);
			this.textBoxLocalFilePath.Name = "textBoxLocalFilePath";
			this.textBoxLocalFilePath.Size = new System.Drawing.Size(260, 20);
			this.textBoxLocalFilePath.TabIndex = 0;
			// 
			// buttonBrowse
			// 
			this.buttonBrowse.Location = new System.Drawing.Point(374, 10);
			this.buttonBrowse.Name = "buttonBrowse";
			this.buttonBrowse.Size = new System.Drawing.Size(75, 23);
			this.buttonBrowse.TabIndex = 1;
			this.buttonBrowse.Text = "Gennemse";
			this.buttonBrowse.Click += new EventHandler(this.buttonBrowse_Click);
			// 
			// labelDocumentType
			// 
			this.labelDocumentType.Location = new System.Drawing.Point(12, 44);
			this.labelDocumentType.Name = "labelDocumentType";
			this.labelDocumentType.Size = new System.Drawing.Size(90, 16);
			this.labelDocumentType.Text = "Dokumenttype";
			// 
			// comboBoxDocumentType
			// 
			this.comboBoxDocumentType.DropDownStyle = ComboBoxStyle.DropDownList;
			this.comboBoxDocumentType.Location = new System.Drawing.Point(108, 41);
			this.comboBoxDocumentType.Name = "comboBoxDocumentType";
			this.comboBoxDocumentType.Size = new System.Drawing.Size(260, 21);
			this.comboBoxDocumentType.TabIndex = 2;
			// 
			// labelDescription
			// 
			this.labelDescription.Location = new System.Drawing.Point(12, 73);
			this.labelDescription.Name = "labelDescription";
			this.labelDescription.Size = new System.Drawing.Size(90, 16);
			this.labelDescription.Text = "Beskrivelse";
			// 
			// richTextBoxDescription
			// 
			this.richTextBoxDescription.Location = new System.Drawing.Point(108, 70);
			this.richTextBoxDescription.Name = "richTextBoxDescription";
			this.richTextBoxDescription.Size = new System.Drawing.Size(341, 80);
			this.richTextBoxDescription.TabIndex = 3;
			this.richTextBoxDescription.Text = "";
			// 
			// checkBoxPriviledged
			// 
			this.checkBoxPriviledged.Location = new System.Drawing.Point(108, 158);
			this.checkBoxPriviledged.Name = "checkBoxPriviledged";
			this.checkBoxPriviledged.Size = new System.Drawing.Size(200, 20);
			this.checkBoxPriviledged.TabIndex = 4;
			this.checkBoxPriviledged.Text = "Fortroligt";
			// 
			// buttonSave
			// 
			this.buttonSave.DialogResult = DialogResult.OK;
			this.buttonSave.Location = new System.Drawing.Point(293, 190);
			this.buttonSave.Name = "buttonSave";
			this.buttonSave.Size = new System.Drawing.Size(75, 23);
			this.buttonSave.TabIndex = 5;
			this.buttonSave.Text = "Gem";
			// 
			// buttonCancel
			// 
			this.buttonCancel.DialogResult = DialogResult.Cancel;
			this.buttonCancel.Location = new System.Drawing.Point(374, 190);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(75, 23);
			this.buttonCancel.TabIndex = 6;
			this.buttonCancel.Text = "Annuller";
			// 
			// UploadFile
			// 
			this.AcceptButton = this.buttonSave;
			this.CancelButton = this.buttonCancel;
			this.ClientSize = new System.Drawing.Size(463, 225);
			this.Controls.Add(this.labelLocalFilePath);
			this.Controls.Add(this.textBoxLocalFilePath);
			this.Controls.Add(this.buttonBrowse);
			this.Controls.Add(this.labelDocumentType);
			this.Controls.Add(this.comboBoxDocumentType);
			this.Controls.Add(this.labelDescription);
			this.Controls.Add(this.richTextBoxDescription);
			this.Controls.Add(this.checkBoxPriviledged);
			this.Controls.Add(this.buttonSave);
			this.Controls.Add(this.buttonCancel);
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "UploadFile";
			this.StartPosition = FormStartPosition.CenterParent;
			this.Text = "Tilføj dokument";
			this.ResumeLayout(false);
			this.PerformLayout();
		}
		#endregion
	}
}
