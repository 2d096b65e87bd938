namespace PrireRel.ObdeRa.Journal.UI.ManageContinuation
{
    partial class ManageContinuationControl
    {
        private System.ComponentModel.IContainer components;

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.labelTitle = new System.Windows.Forms.Label();
            this.buttonPhrases = new PrireRel.ObdeRa.Controls.Button();
            this.groupBoxHistory = new PrireRel.ObdeRa.Controls.GroupBox();
            this.listViewContinuationHistory = new PrireRel.ObdeRa.Controls.ListView();
            this.columnHeaderTime = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderUser = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderContinuationStatus = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderConsentStatus = new System.Windows.Forms.ColumnHeader();
            this.label11 = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxType = new PrireRel.ObdeRa.Controls.ComboBox();
            this.groupBoxNotes = new PrireRel.ObdeRa.Controls.GroupBox();
            this.textBoxText = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelCharacterCountDown = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxBVL = new PrireRel.ObdeRa.Controls.CheckBox();
            this.buttonSaveAndSend = new PrireRel.ObdeRa.Controls.Button();
            this.buttonPrint = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
            this.groupBoxHistory.SuspendLayout();
            this.groupBoxNotes.SuspendLayout();
            this.SuspendLayout();
            // 
            // labelTitle
            // 
            this.labelTitle.BackColor = System.Drawing.Color.FromArgb(115, 204, 188);
            this.labelTitle.Dock = System.Windows.Forms.DockStyle.Top;
            this.labelTitle.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.labelTitle.ForeColor = System.Drawing.Color.White;
            this.labelTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitle.Location = new System.Drawing.Point(0, 0);
            this.labelTitle.Name = "labelTitle";
            this.labelTitle.Size = new System.Drawing.Size(740, 16);
            this.labelTitle.TabIndex = 633;
            this.labelTitle.Text = "Kontinuationsnotat";
            // 
            // buttonPhrases
            // 
            this.buttonPhrases.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.buttonPhrases.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonPhrases.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonPhrases.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonPhrases.Location = new System.Drawing.Point(673, 46);
            this.buttonPhrases.Name = "buttonPhrases";
            this.buttonPhrases.Size = new System.Drawing.Size(64, 20);
            this.buttonPhrases.TabIndex = 40;
            this.buttonPhrases.Text = "&Fraser";
            this.buttonPhrases.UseVisualStyleBackColor = false;
            this.buttonPhrases.Click += new System.EventHandler(this.buttonPhrases_Click);
            // 
            // groupBoxHistory
            // 
            this.groupBoxHistory.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.groupBoxHistory.BackColor = System.Drawing.Color.FromArgb(242, 248, 253);
            this.groupBoxHistory.Controls.Add(this.listViewContinuationHistory);
            this.groupBoxHistory.Location = new System.Drawing.Point(0, 256);
            this.groupBoxHistory.Name = "groupBoxHistory";
            this.groupBoxHistory.Size = new System.Drawing.Size(740, 109);
            this.groupBoxHistory.TabIndex = 60;
            this.groupBoxHistory.TabStop = false;
            this.groupBoxHistory.Text = "Historik";
            // 
            // listViewContinuationHistory
            // 
            this.listViewContinuationHistory.AllowColumnSort = true;
            this.listViewContinuationHistory.AllowColumnToggling = true;
            this.listViewContinuationHistory.AltColor1 = System.Drawing.Color.FromArgb(255, 255, 255);
            this.listViewContinuationHistory.AltColor2 = System.Drawing.Color.FromArgb(223, 242, 219);
            this.listViewContinuationHistory.CheckChangeOnDoubleClick = true;
            this.listViewContinuationHistory.CheckedDataObjects = new System.Collections.ArrayList();
            this.listViewContinuationHistory.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderTime,
            this.columnHeaderUser,
            this.columnHeaderContinuationStatus,
            this.columnHeaderConsentStatus});
            this.listViewContinuationHistory.ConfigName = "";
            this.listViewContinuationHistory.DataList = null;
            this.listViewContinuationHistory.DefaultSortedColumnIndex = 0;
            this.listViewContinuationHistory.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listViewContinuationHistory.EnableSearch = false;
            this.listViewContinuationHistory.FitToPage = false;
            this.listViewContinuationHistory.Font = new System.Drawing.Font("Verdana", 7F);
            this.listViewContinuationHistory.ForeColor = System.Drawing.Color.Black;
            this.listViewContinuationHistory.FullRowSelect = true;
            this.listViewContinuationHistory.GridLines = true;
            this.listViewContinuationHistory.HideSelection = false;
            this.listViewContinuationHistory.ListViewFormat = null;
            this.listViewContinuationHistory.Location = new System.Drawing.Point(4, 19);
            this.listViewContinuationHistory.Name = "listViewContinuationHistory";
            this.listViewContinuationHistory.SelectedDataObject = null;
            this.listViewContinuationHistory.SelectedDataObjects = new System.Collections.ArrayList();
            this.listViewContinuationHistory.Size = new System.Drawing.Size(732, 84);
            this.listViewContinuationHistory.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listViewContinuationHistory.StatusMessageHandler = null;
            this.listViewContinuationHistory.TabIndex = 65;
            this.listViewContinuationHistory.Title = "";
            this.listViewContinuationHistory.UseColoredList = false;
            this.listViewContinuationHistory.UseCompatibleStateImageBehavior = false;
            this.listViewContinuationHistory.View = System.Windows.Forms.View.Details;
            // 
            // columnHeaderTime
            // 
            this.columnHeaderTime.Text = "Dato";
            this.columnHeaderTime.Width = 140;
            // 
            // columnHeaderUser
            // 
            this.columnHeaderUser.Text = "Person";
            this.columnHeaderUser.Width = 180;
            // 
            // columnHeaderContinuationStatus
            // 
            this.columnHeaderContinuationStatus.Text = "Status";
            this.columnHeaderContinuationStatus.Width = 200;
            // 
            // columnHeaderConsentStatus
            // 
            this.columnHeaderConsentStatus.Text = "Samtykke";
            this.columnHeaderConsentStatus.Width = 140;
            // 
            // label11
            // 
            this.label11.BackColor = System.Drawing.Color.Transparent;
            this.label11.ForeColor = System.Drawing.Color.Black;
            this.label11.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label11.Location = new System.Drawing.Point(6, 25);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(112, 16);
            this.label11.TabIndex = 623;
            this.label11.Text = "Notattype";
            // 
            // comboBoxType
            // 
            this.comboBoxType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxType.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxType.ItemHeight = 12;
            this.comboBoxType.Location = new System.Drawing.Point(126, 23);
            this.comboBoxType.MaxDropDownItems = 25;
            this.comboBoxType.Name = "comboBoxType";
            this.comboBoxType.Size = new System.Drawing.Size(189, 19);
            this.comboBoxType.TabIndex = 10;
            this.comboBoxType.SelectedIndexChanged += new System.EventHandler(this.comboBoxType_SelectedIndexChanged);
            // 
            // groupBoxNotes
            // 
            this.groupBoxNotes.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.groupBoxNotes.BackColor = System.Drawing.Color.FromArgb(242, 248, 253);
            this.groupBoxNotes.Controls.Add(this.textBoxText);
            this.groupBoxNotes.Controls.Add(this.labelCharacterCountDown);
            this.groupBoxNotes.Location = new System.Drawing.Point(0, 55);
            this.groupBoxNotes.Name = "groupBoxNotes";
            this.groupBoxNotes.Size = new System.Drawing.Size(740, 219);
            this.groupBoxNotes.TabIndex = 50;
            this.groupBoxNotes.TabStop = false;
            this.groupBoxNotes.Text = "Notat";
            // 
            // textBoxText
            // 
            this.textBoxText.AcceptsReturn = true;
            this.textBoxText.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.textBoxText.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxText.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxText.Location = new System.Drawing.Point(9, 22);
            this.textBoxText.MaxLength = 3840;
            this.textBoxText.Multiline = true;
            this.textBoxText.Name = "textBoxText";
            this.textBoxText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.textBoxText.Size = new System.Drawing.Size(724, 160);
            this.textBoxText.TabIndex = 55;
            this.textBoxText.TextChanged += new System.EventHandler(this.textBoxText_TextChanged);
            this.textBoxText.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.textBoxText_KeyPress);
            // 
            // labelCharacterCountDown
            // 
            this.labelCharacterCountDown.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.labelCharacterCountDown.BackColor = System.Drawing.Color.Transparent;
            this.labelCharacterCountDown.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCharacterCountDown.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelCharacterCountDown.Location = new System.Drawing.Point(8, 185);
            this.labelCharacterCountDown.Name = "labelCharacterCountDown";
            this.labelCharacterCountDown.Size = new System.Drawing.Size(100, 24);
            this.labelCharacterCountDown.TabIndex = 630;
            this.labelCharacterCountDown.Text = "3840";
            // 
            // checkBoxBVL
            // 
            this.checkBoxBVL.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxBVL.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxBVL.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxBVL.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxBVL.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxBVL.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxBVL.Location = new System.Drawing.Point(330, 25);
            this.checkBoxBVL.Name = "checkBoxBVL";
            this.checkBoxBVL.Size = new System.Drawing.Size(62, 16);
            this.checkBoxBVL.TabIndex = 20;
            this.checkBoxBVL.Text = "&BVL";
            this.checkBoxBVL.UseVisualStyleBackColor = false;
            this.checkBoxBVL.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // buttonSaveAndSend
            // 
            this.buttonSaveAndSend.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.buttonSaveAndSend.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonSaveAndSend.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonSaveAndSend.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSaveAndSend.Location = new System.Drawing.Point(509, 371);
            this.buttonSaveAndSend.Name = "buttonSaveAndSend";
            this.buttonSaveAndSend.Size = new System.Drawing.Size(72, 20);
            this.buttonSaveAndSend.TabIndex = 80;
            this.buttonSaveAndSend.Text = "Gem && &Send";
            this.buttonSaveAndSend.UseVisualStyleBackColor = false;
            this.buttonSaveAndSend.Click += new System.EventHandler(this.ButtonSaveAndSend_Click);
            // 
            // buttonPrint
            // 
            this.buttonPrint.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.buttonPrint.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonPrint.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonPrint.Location = new System.Drawing.Point(431, 371);
            this.buttonPrint.Name = "buttonPrint";
            this.buttonPrint.Size = new System.Drawing.Size(72, 20);
            this.buttonPrint.TabIndex = 70;
            this.buttonPrint.Text = "&Print";
            this.buttonPrint.UseVisualStyleBackColor = false;
            this.buttonPrint.Click += new System.EventHandler(this.buttonPrint_Click);
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(667, 371);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(69, 20);
            this.buttonCancel.TabIndex = 100;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = true;
            this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
            // 
            // buttonSave
            // 
            this.buttonSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.buttonSave.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonSave.Location = new System.Drawing.Point(591, 371);
            this.buttonSave.Name = "buttonSave";
            this.buttonSave.Size = new System.Drawing.Size(69, 20);
            this.buttonSave.TabIndex = 90;
            this.buttonSave.Text = "&Gem";
            this.buttonSave.UseVisualStyleBackColor = true;
            this.buttonSave.Click += new System.EventHandler(this.buttonSave_Click);
            // 
            // ManageContinuationControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.labelTitle);
            this.Controls.Add(this.buttonPhrases);
            this.Controls.Add(this.groupBoxHistory);
            this.Controls.Add(this.label11);
            this.Controls.Add(this.comboBoxType);
            this.Controls.Add(this.groupBoxNotes);
            this.Controls.Add(this.checkBoxBVL);
            this.Controls.Add(this.buttonSaveAndSend);
            this.Controls.Add(this.buttonPrint);
            this.Controls.Add(this.buttonCancel);
            this.Controls.Add(this.buttonSave);
            this.Name = "ManageContinuationControl";
            this.Size = new System.Drawing.Size(740, 400);
            this.groupBoxHistory.ResumeLayout(false);
            this.groupBoxNotes.ResumeLayout(false);
            this.groupBoxNotes.PerformLayout();
            this.ResumeLayout(false);
        }

        private PrireRel.ObdeRa.Controls.Button buttonCancel;
        private PrireRel.ObdeRa.Controls.Button buttonSave;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxNotes;
        private PrireRel.ObdeRa.Controls.Label labelCharacterCountDown;
        internal PrireRel.ObdeRa.Controls.Label label11;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxBVL;
        public PrireRel.ObdeRa.Controls.Button buttonPhrases;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxText;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxType;
        private PrireRel.ObdeRa.Controls.Button buttonSaveAndSend;
        public PrireRel.ObdeRa.Controls.Button buttonPrint;
        private PrireRel.ObdeRa.Controls.ListView listViewContinuationHistory;
        private System.Windows.Forms.ColumnHeader columnHeaderTime;
        private System.Windows.Forms.ColumnHeader columnHeaderUser;
        private System.Windows.Forms.ColumnHeader columnHeaderContinuationStatus;
        private System.Windows.Forms.ColumnHeader columnHeaderConsentStatus;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxHistory;
        internal System.Windows.Forms.Label labelTitle;
    }
}
