/*
 * Builds a fixed-size dialog and fills its document type list from the keyword data manager. The
 * browse button copies a picked path into the path text box. Save and Cancel close the dialog
 * through their DialogResult values, and AcceptButton and CancelButton map Enter and Escape to
 * them. The caller then reads the internal fields.
 */
namespace PrireRel.CybeTor.DocumentStore.UI
{
    using System;
    using System.Drawing;
    using System.Windows.Forms;
    using PrireRel.CybeTor.Data;

    /// <summary>
    /// Asks for the file to store in the document store, its document type, a description and
    /// whether it is privileged. Save and Cancel close the dialog through their DialogResult
    /// values; the caller reads the fields.
    /// </summary>
    public class UploadFile : System.Windows.Forms.Form
    {
        public UploadFile()
        {
            InitializeComponent();
            // Populate needs the combo box that InitializeComponent creates, so this call must
            // come after it.
            DataManagerFactory.KeywordDataManager.Populate("DocumentStoreDocumentType", comboBoxDocumentType, "");
            // With no keyword rows the list stays empty and nothing is selected, so the caller can
            // find no selected type.
            if (comboBoxDocumentType.Items.Count > 0)
            {
                comboBoxDocumentType.SelectedIndex = 0;
            }
        }

        private void buttonBrowse_Click(object sender, EventArgs e)
        {
            using (OpenFileDialog dialog = new OpenFileDialog())
            {
                // Seeding FileName with the typed path opens the picker on the current choice.
                // Cancelling leaves the text box unchanged.
                dialog.FileName = textBoxLocalFilePath.Text;
                if (dialog.ShowDialog(this) == DialogResult.OK)
                {
                    textBoxLocalFilePath.Text = dialog.FileName;
                }
            }
        }

        internal System.Windows.Forms.Label label1;
        private PrireRel.Controls.Label labelFile;
        private PrireRel.Controls.Label labelType;
        private PrireRel.Controls.Label labelDescription;
        internal System.Windows.Forms.TextBox textBoxLocalFilePath;
        private PrireRel.Controls.Button buttonBrowse;
        internal PrireRel.Controls.ComboBox comboBoxDocumentType;
        internal System.Windows.Forms.RichTextBox richTextBoxDescription;
        internal System.Windows.Forms.CheckBox checkBoxPriviledged;
        private PrireRel.Controls.Button buttonCancel;
        private PrireRel.Controls.Button buttonSave;

        private void InitializeComponent()
        {
            label1 = new System.Windows.Forms.Label();
            labelFile = new PrireRel.Controls.Label();
            labelType = new PrireRel.Controls.Label();
            labelDescription = new PrireRel.Controls.Label();
            textBoxLocalFilePath = new System.Windows.Forms.TextBox();
            buttonBrowse = new PrireRel.Controls.Button();
            comboBoxDocumentType = new PrireRel.Controls.ComboBox();
            richTextBoxDescription = new System.Windows.Forms.RichTextBox();
            checkBoxPriviledged = new System.Windows.Forms.CheckBox();
            buttonCancel = new PrireRel.Controls.Button();
            buttonSave = new PrireRel.Controls.Button();
            SuspendLayout();

            label1.BackColor = Color.FromArgb(115, 204, 188);
            label1.Font = new Font("Verdana", (float)8.25, FontStyle.Bold, GraphicsUnit.Point, (byte)0);
            label1.ForeColor = Color.White;
            label1.Location = new Point(0, 0);
            label1.Size = new Size(448, 18);
            label1.Text = "    GEM DOKUMENT";
            label1.TextAlign = ContentAlignment.MiddleLeft;

            labelFile.BackColor = Color.Transparent;
            labelFile.ForeColor = Color.FromArgb(85, 85, 85);
            labelFile.Location = new Point(8, 32);
            labelFile.Size = new Size(96, 16);
            labelFile.Text = "Fil:";

            textBoxLocalFilePath.Location = new Point(104, 30);
            textBoxLocalFilePath.Size = new Size(296, 20);
            textBoxLocalFilePath.TabIndex = 0;

            buttonBrowse.BackColor = Color.FromArgb(230, 248, 227);
            buttonBrowse.Location = new Point(404, 30);
            buttonBrowse.Size = new Size(28, 20);
            buttonBrowse.TabIndex = 1;
            buttonBrowse.Text = "...";
            buttonBrowse.Click += new EventHandler(buttonBrowse_Click);

            labelType.BackColor = Color.Transparent;
            labelType.ForeColor = Color.FromArgb(85, 85, 85);
            labelType.Location = new Point(8, 62);
            labelType.Size = new Size(96, 16);
            labelType.Text = "Dokument type:";

            comboBoxDocumentType.DropDownStyle = ComboBoxStyle.DropDownList;
            comboBoxDocumentType.Font = new Font("Verdana", (float)7);
            comboBoxDocumentType.Location = new Point(104, 62);
            comboBoxDocumentType.MaxDropDownItems = 25;
            comboBoxDocumentType.Size = new Size(328, 19);
            comboBoxDocumentType.TabIndex = 2;

            labelDescription.BackColor = Color.Transparent;
            labelDescription.ForeColor = Color.FromArgb(85, 85, 85);
            labelDescription.Location = new Point(8, 94);
            labelDescription.Size = new Size(96, 16);
            labelDescription.Text = "Beskrivelse:";

            richTextBoxDescription.AcceptsTab = true;
            richTextBoxDescription.Location = new Point(104, 94);
            richTextBoxDescription.MaxLength = 200;
            richTextBoxDescription.Size = new Size(328, 72);
            richTextBoxDescription.TabIndex = 3;

            checkBoxPriviledged.Location = new Point(104, 172);
            checkBoxPriviledged.Size = new Size(200, 20);
            checkBoxPriviledged.TabIndex = 4;
            checkBoxPriviledged.Text = "Fortroligt dokument";

            buttonCancel.BackColor = Color.FromArgb(230, 248, 227);
            buttonCancel.DialogResult = DialogResult.Cancel;
            buttonCancel.Location = new Point(344, 200);
            buttonCancel.Size = new Size(88, 20);
            buttonCancel.TabIndex = 6;
            buttonCancel.Text = "&Annuller";

            buttonSave.BackColor = Color.FromArgb(230, 248, 227);
            buttonSave.DialogResult = DialogResult.OK;
            buttonSave.Location = new Point(250, 200);
            buttonSave.Size = new Size(88, 20);
            buttonSave.TabIndex = 5;
            buttonSave.Text = "&Gem";

            AcceptButton = buttonSave;
            BackColor = Color.White;
            CancelButton = buttonCancel;
            ClientSize = new Size(448, 232);
            Controls.AddRange(new Control[] { buttonCancel, buttonSave, checkBoxPriviledged, richTextBoxDescription, labelDescription, comboBoxDocumentType, labelType, buttonBrowse, textBoxLocalFilePath, labelFile, label1 });
            FormBorderStyle = FormBorderStyle.FixedDialog;
            KeyPreview = true;
            MaximizeBox = false;
            Name = "UploadFile";
            StartPosition = FormStartPosition.CenterParent;
            ResumeLayout(false);
        }
    }
}
