using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.MedCom.UI.Address
{
    public class MedComAddressImportControl : System.Windows.Forms.UserControl
    {
        #region Fields (19)

        internal PrireRel.Controls.GUIValidator guiValidatorMain;

        internal PrireRel.ObdeRa.Controls.Button buttonCancel;
        internal PrireRel.ObdeRa.Controls.Button buttonSelectFile;
        internal PrireRel.ObdeRa.Controls.Button buttonStart;
        internal PrireRel.ObdeRa.Controls.Label labelCreatedValue;
        internal PrireRel.ObdeRa.Controls.Label labelRemovedValue;
        internal PrireRel.ObdeRa.Controls.Label labelSelectedFileName;
        internal PrireRel.ObdeRa.Controls.Label labelSkippedValue;
        internal PrireRel.ObdeRa.Controls.Label labelStatusValue;
        internal PrireRel.ObdeRa.Controls.Label labelUpdatedValue;

        internal PrireRel.ObdeRa.Controls.GUIWatcher guiWatcherMain;

        private PrireRel.ObdeRa.Controls.Label labelCreated;

        private PrireRel.ObdeRa.Controls.Label labelImportStatus;

        private PrireRel.ObdeRa.Controls.Label labelRemoved;

        private PrireRel.ObdeRa.Controls.Label labelSelectedFile;

        private PrireRel.ObdeRa.Controls.Label labelSkipped;

        private PrireRel.ObdeRa.Controls.Label labelUpdated;

        private PrireRel.ObdeRa.Controls.GroupBox groupBoxImport;

        private IContainer components;

        #endregion Fields

        public MedComAddressImportControl()
        {
            this.InitializeComponent();
        }

        #region Methods

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new Container();
            this.guiValidatorMain = new PrireRel.Controls.GUIValidator(this.components);
            this.groupBoxImport = new PrireRel.ObdeRa.Controls.GroupBox();
            this.labelSelectedFile = new PrireRel.ObdeRa.Controls.Label();
            this.labelSkippedValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelSelectedFileName = new PrireRel.ObdeRa.Controls.Label();
            this.labelSkipped = new PrireRel.ObdeRa.Controls.Label();
            this.labelImportStatus = new PrireRel.ObdeRa.Controls.Label();
            this.labelUpdatedValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelStatusValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelUpdated = new PrireRel.ObdeRa.Controls.Label();
            this.labelCreated = new PrireRel.ObdeRa.Controls.Label();
            this.labelRemovedValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelCreatedValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelRemoved = new PrireRel.ObdeRa.Controls.Label();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.buttonSelectFile = new PrireRel.ObdeRa.Controls.Button();
            this.buttonStart = new PrireRel.ObdeRa.Controls.Button();
            this.guiWatcherMain = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.groupBoxImport.SuspendLayout();
            this.SuspendLayout();
            //
            // guiValidatorMain
            //
            this.guiValidatorMain.CurrentState = true;
            this.guiValidatorMain.SetFocusOnError = false;
            //
            // groupBoxImport
            //
            this.groupBoxImport.Anchor = ((AnchorStyles)((((AnchorStyles.Top | AnchorStyles.Bottom)
                        | AnchorStyles.Left)
                        | AnchorStyles.Right)));
            this.groupBoxImport.BackColor = System.Drawing.Color.FromArgb(242, 248, 253);
            this.groupBoxImport.Controls.Add(this.labelSelectedFile);
            this.groupBoxImport.Controls.Add(this.labelSkippedValue);
            this.groupBoxImport.Controls.Add(this.labelSelectedFileName);
            this.groupBoxImport.Controls.Add(this.labelSkipped);
            this.groupBoxImport.Controls.Add(this.labelImportStatus);
            this.groupBoxImport.Controls.Add(this.labelUpdatedValue);
            this.groupBoxImport.Controls.Add(this.labelStatusValue);
            this.groupBoxImport.Controls.Add(this.labelUpdated);
            this.groupBoxImport.Controls.Add(this.labelCreated);
            this.groupBoxImport.Controls.Add(this.labelRemovedValue);
            this.groupBoxImport.Controls.Add(this.labelCreatedValue);
            this.groupBoxImport.Controls.Add(this.labelRemoved);
            this.groupBoxImport.Location = new System.Drawing.Point(0, 0);
            this.groupBoxImport.Name = "groupBoxImport";
            this.groupBoxImport.Size = new System.Drawing.Size(231, 176);
            this.groupBoxImport.TabIndex = 701;
            this.groupBoxImport.TabStop = false;
            this.groupBoxImport.Text = "Status";
            //
            // labelSelectedFile
            //
            this.labelSelectedFile.BackColor = System.Drawing.Color.Transparent;
            this.labelSelectedFile.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSelectedFile.Location = new System.Drawing.Point(7, 28);
            this.labelSelectedFile.Name = "labelSelectedFile";
            this.labelSelectedFile.Size = new System.Drawing.Size(58, 20);
            this.labelSelectedFile.TabIndex = 7;
            this.labelSelectedFile.Text = "Filnavn";
            //
            // labelSkippedValue
            //
            this.labelSkippedValue.BackColor = System.Drawing.Color.Transparent;
            this.labelSkippedValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSkippedValue.Location = new System.Drawing.Point(108, 154);
            this.labelSkippedValue.Name = "labelSkippedValue";
            this.labelSkippedValue.Size = new System.Drawing.Size(75, 20);
            this.labelSkippedValue.TabIndex = 611;
            this.labelSkippedValue.Text = "-";
            //
            // labelSelectedFileName
            //
            this.labelSelectedFileName.BackColor = System.Drawing.Color.Transparent;
            this.labelSelectedFileName.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSelectedFileName.Location = new System.Drawing.Point(108, 28);
            this.labelSelectedFileName.Name = "labelSelectedFileName";
            this.labelSelectedFileName.Size = new System.Drawing.Size(75, 20);
            this.labelSelectedFileName.TabIndex = 602;
            this.labelSelectedFileName.Text = "-";
            //
            // labelSkipped
            //
            this.labelSkipped.BackColor = System.Drawing.Color.Transparent;
            this.labelSkipped.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSkipped.Location = new System.Drawing.Point(7, 154);
            this.labelSkipped.Name = "labelSkipped";
            this.labelSkipped.Size = new System.Drawing.Size(58, 20);
            this.labelSkipped.TabIndex = 611;
            this.labelSkipped.Text = "Undladt";
            //
            // labelImportStatus
            //
            this.labelImportStatus.BackColor = System.Drawing.Color.Transparent;
            this.labelImportStatus.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelImportStatus.Location = new System.Drawing.Point(7, 63);
            this.labelImportStatus.Name = "labelImportStatus";
            this.labelImportStatus.Size = new System.Drawing.Size(58, 20);
            this.labelImportStatus.TabIndex = 604;
            this.labelImportStatus.Text = "Status";
            //
            // labelUpdatedValue
            //
            this.labelUpdatedValue.BackColor = System.Drawing.Color.Transparent;
            this.labelUpdatedValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelUpdatedValue.Location = new System.Drawing.Point(108, 134);
            this.labelUpdatedValue.Name = "labelUpdatedValue";
            this.labelUpdatedValue.Size = new System.Drawing.Size(75, 20);
            this.labelUpdatedValue.TabIndex = 611;
            this.labelUpdatedValue.Text = "-";
            //
            // labelStatusValue
            //
            this.labelStatusValue.BackColor = System.Drawing.Color.Transparent;
            this.labelStatusValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelStatusValue.Location = new System.Drawing.Point(108, 63);
            this.labelStatusValue.Name = "labelStatusValue";
            this.labelStatusValue.Size = new System.Drawing.Size(75, 20);
            this.labelStatusValue.TabIndex = 604;
            this.labelStatusValue.Text = "-";
            //
            // labelUpdated
            //
            this.labelUpdated.BackColor = System.Drawing.Color.Transparent;
            this.labelUpdated.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelUpdated.Location = new System.Drawing.Point(7, 134);
            this.labelUpdated.Name = "labelUpdated";
            this.labelUpdated.Size = new System.Drawing.Size(58, 20);
            this.labelUpdated.TabIndex = 611;
            this.labelUpdated.Text = "Opdateret";
            //
            // labelCreated
            //
            this.labelCreated.BackColor = System.Drawing.Color.Transparent;
            this.labelCreated.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreated.Location = new System.Drawing.Point(7, 94);
            this.labelCreated.Name = "labelCreated";
            this.labelCreated.Size = new System.Drawing.Size(58, 20);
            this.labelCreated.TabIndex = 606;
            this.labelCreated.Text = "Oprettet";
            //
            // labelRemovedValue
            //
            this.labelRemovedValue.BackColor = System.Drawing.Color.Transparent;
            this.labelRemovedValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelRemovedValue.Location = new System.Drawing.Point(108, 114);
            this.labelRemovedValue.Name = "labelRemovedValue";
            this.labelRemovedValue.Size = new System.Drawing.Size(75, 20);
            this.labelRemovedValue.TabIndex = 608;
            this.labelRemovedValue.Text = "-";
            //
            // labelCreatedValue
            //
            this.labelCreatedValue.BackColor = System.Drawing.Color.Transparent;
            this.labelCreatedValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreatedValue.Location = new System.Drawing.Point(108, 94);
            this.labelCreatedValue.Name = "labelCreatedValue";
            this.labelCreatedValue.Size = new System.Drawing.Size(75, 20);
            this.labelCreatedValue.TabIndex = 606;
            this.labelCreatedValue.Text = "-";
            //
            // labelRemoved
            //
            this.labelRemoved.BackColor = System.Drawing.Color.Transparent;
            this.labelRemoved.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelRemoved.Location = new System.Drawing.Point(7, 114);
            this.labelRemoved.Name = "labelRemoved";
            this.labelRemoved.Size = new System.Drawing.Size(58, 20);
            this.labelRemoved.TabIndex = 608;
            this.labelRemoved.Text = "Fjernet";
            //
            // buttonCancel
            //
            this.buttonCancel.Anchor = ((AnchorStyles)((AnchorStyles.Bottom | AnchorStyles.Right)));
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(156, 183);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(69, 20);
            this.buttonCancel.TabIndex = 700;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = true;
            //
            // buttonSelectFile
            //
            this.buttonSelectFile.Anchor = ((AnchorStyles)((AnchorStyles.Bottom | AnchorStyles.Right)));
            this.buttonSelectFile.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonSelectFile.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSelectFile.Location = new System.Drawing.Point(6, 183);
            this.buttonSelectFile.Name = "buttonSelectFile";
            this.buttonSelectFile.Size = new System.Drawing.Size(69, 20);
            this.buttonSelectFile.TabIndex = 500;
            this.buttonSelectFile.Text = "Vælg";
            this.buttonSelectFile.UseVisualStyleBackColor = true;
            //
            // buttonStart
            //
            this.buttonStart.Anchor = ((AnchorStyles)((AnchorStyles.Bottom | AnchorStyles.Right)));
            this.buttonStart.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonStart.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonStart.Location = new System.Drawing.Point(81, 183);
            this.buttonStart.Name = "buttonStart";
            this.buttonStart.Size = new System.Drawing.Size(69, 20);
            this.buttonStart.TabIndex = 600;
            this.buttonStart.Text = "Start";
            this.buttonStart.UseVisualStyleBackColor = true;
            //
            // MedComAddressImportControl
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.groupBoxImport);
            this.Controls.Add(this.buttonCancel);
            this.Controls.Add(this.buttonSelectFile);
            this.Controls.Add(this.buttonStart);
            this.Name = "MedComAddressImportControl";
            this.Size = new System.Drawing.Size(231, 209);
            this.groupBoxImport.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion Methods
    }
}
