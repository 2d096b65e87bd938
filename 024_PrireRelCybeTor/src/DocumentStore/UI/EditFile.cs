/*
 * Dialog that edits a document's type and description. The constructor fills the type combo box
 * from the document-type keywords and selects the entry matching the given type, or else the
 * first. It then shows the given description. Save and Cancel close the form through DialogResult,
 * so the caller can read both controls afterwards.
 */
namespace PrireRel.CybeTor.DocumentStore.UI
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;
    using PrireRel.CybeTor.Data;
    
    /// <summary>
    /// Save and Cancel close the dialog only through their DialogResult values, so the edited type
    /// and description are left in the internal combo box and rich text box fields.
    /// </summary>
    public class EditFile : System.Windows.Forms.Form
    {

        #region Constructor

        public EditFile(String DocumentType, String Description)
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
            // Fills the combo box with the keywords of the DocumentStoreDocumentType category.
            DataManagerFactory.KeywordDataManager.Populate("DocumentStoreDocumentType", comboBoxDocumentType, "");
            // Selects the first keyword as the fallback when no item matches DocumentType. This
            // assignment throws if Populate added no items.
            comboBoxDocumentType.SelectedIndex = 0;

            // foreach gives no index, so i counts the items to turn a match into a SelectedIndex.
            int i = 0;
            // Every item must be a KeywordItem, or the cast throws.
            foreach (PrireRel.General.KeywordItem keyWordItem in comboBoxDocumentType.Items)
            {
                // The match is exact and case-sensitive, and the first matching item wins.
                if (keyWordItem.Text == DocumentType)
                {
                    comboBoxDocumentType.SelectedIndex = i;
                    break;
                }
                i++;
            }

            richTextBoxDescription.Text = Description;
        }

        #endregion

        #region Clean up

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // components is never assigned in InitializeComponent, so it stays null and only
            // base.Dispose releases the controls.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #endregion

        #region Windows Form Designer generated code

        internal System.Windows.Forms.Label label1;
        private PrireRel.Controls.Label label3;
        private PrireRel.Controls.Label label2;
        /// <summary>
        /// Internal, so code in the same assembly can read the chosen type after the dialog closes.
        /// </summary>
        internal PrireRel.Controls.ComboBox comboBoxDocumentType;
        internal System.Windows.Forms.RichTextBox richTextBoxDescription;
        private PrireRel.Controls.Button buttonCancel;
        
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components;
        private PrireRel.Controls.Button buttonSave;

        /// <summary>
        /// Save and Cancel carry DialogResult OK and Cancel and serve as AcceptButton and
        /// CancelButton, so Enter and Esc also close the form. DropDownList limits the type to
        /// listed keywords.
        /// </summary>
        private void InitializeComponent()
        {
            label1 = new System.Windows.Forms.Label();
            label3 = new PrireRel.Controls.Label();
            label2 = new PrireRel.Controls.Label();
            comboBoxDocumentType = new PrireRel.Controls.ComboBox();
            richTextBoxDescription = new System.Windows.Forms.RichTextBox();
            buttonCancel = new PrireRel.Controls.Button();
            buttonSave = new PrireRel.Controls.Button();
            SuspendLayout();
            // 
            // label1
            // 
            label1.BackColor = Color.FromArgb(115, 204, 188);
            label1.Font = new Font("Verdana", (float)8.25, FontStyle.Bold, GraphicsUnit.Point, (byte)0);
            label1.ForeColor = Color.White;
            label1.Location = new Point(0, 0);
            label1.Name = "label1";
            label1.Size = new Size(448, 18);
            label1.TabIndex = 72;
            label1.Text = "    REDIGER DOKUMENT INFO";
            label1.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // label3
            // 
            label3.BackColor = Color.Transparent;
            label3.ForeColor = Color.FromArgb(85, 85, 85);
            label3.Location = new Point(8, 64);
            label3.Name = "label3";
            label3.Size = new Size(96, 16);
            label3.TabIndex = 73;
            label3.Text = "Beskrivelse:";
            // 
            // label2
            // 
            label2.BackColor = Color.Transparent;
            label2.ForeColor = Color.FromArgb(85, 85, 85);
            label2.Location = new Point(8, 32);
            label2.Name = "label2";
            label2.Size = new Size(96, 16);
            label2.TabIndex = 75;
            label2.Text = "Dokument type:";
            // 
            // comboBoxDocumentType
            // 
            comboBoxDocumentType.DropDownStyle = ComboBoxStyle.DropDownList;
            comboBoxDocumentType.Font = new Font("Verdana", (float)7);
            comboBoxDocumentType.Location = new Point(104, 32);
            comboBoxDocumentType.MaxDropDownItems = 25;
            comboBoxDocumentType.Name = "comboBoxDocumentType";
            comboBoxDocumentType.Size = new Size(328, 19);
            comboBoxDocumentType.TabIndex = 76;
            // 
            // richTextBoxDescription
            // 
            richTextBoxDescription.AcceptsTab = true;
            richTextBoxDescription.Location = new Point(104, 64);
            richTextBoxDescription.MaxLength = 200;
            richTextBoxDescription.Name = "richTextBoxDescription";
            richTextBoxDescription.Size = new Size(328, 72);
            richTextBoxDescription.TabIndex = 77;
            richTextBoxDescription.Text = "";
            // 
            // buttonCancel
            // 
            buttonCancel.BackColor = Color.FromArgb(230, 248, 227);
            buttonCancel.DialogResult = DialogResult.Cancel;
            buttonCancel.Location = new Point(344, 149);
            buttonCancel.Name = "buttonCancel";
            buttonCancel.Size = new Size(88, 20);
            buttonCancel.TabIndex = 80;
            buttonCancel.Text = "&Annuller";
            buttonCancel.UseVisualStyleBackColor = false;
            // 
            // buttonSave
            // 
            buttonSave.BackColor = Color.FromArgb(230, 248, 227);
            buttonSave.DialogResult = DialogResult.OK;
            buttonSave.Location = new Point(250, 149);
            buttonSave.Name = "buttonSave";
            buttonSave.Size = new Size(88, 20);
            buttonSave.TabIndex = 78;
            buttonSave.Text = "&Gem";
            buttonSave.UseVisualStyleBackColor = false;
            // 
            // EditFile
            // 
            AcceptButton = buttonSave;
            AutoScaleBaseSize = new Size(5, 13);
            BackColor = Color.White;
            CancelButton = buttonCancel;
            ClientSize = new Size(448, 181);
            Controls.Add(buttonCancel);
            Controls.Add(buttonSave);
            Controls.Add(richTextBoxDescription);
            Controls.Add(comboBoxDocumentType);
            Controls.Add(label2);
            Controls.Add(label3);
            Controls.Add(label1);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            KeyPreview = true;
            MaximizeBox = false;
            Name = "EditFile";
            StartPosition = FormStartPosition.CenterParent;
            ResumeLayout(false);

        }
        #endregion

    }

}
