namespace PrireRel.CybeTor.Journal.UI.MultipleJournal
{
    partial class MultipleJournalControl
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.ButtonGetFromClip = new PrireRel.Controls.Button();
            this.PanelContent = new System.Windows.Forms.Panel();
            this.Label1 = new PrireRel.Controls.Label();
            this.GroupBox1 = new PrireRel.Controls.GroupBox();
            this.ComboBoxPatient = new PrireRel.Controls.ComboBox();
            this.patientMiniSearch1 = new PrireRel.CybeTor.Patient.UI.PatientMiniSearchControl();
            this.GroupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // ButtonGetFromClip
            // 
            this.ButtonGetFromClip.BackColor = System.Drawing.Color.FromArgb(231, 243, 255);
            this.ButtonGetFromClip.DialogResult = System.Windows.Forms.DialogResult.None;
            this.ButtonGetFromClip.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.ButtonGetFromClip.Location = new System.Drawing.Point(432, 25);
            this.ButtonGetFromClip.Name = "ButtonGetFromClip";
            this.ButtonGetFromClip.Size = new System.Drawing.Size(128, 20);
            this.ButtonGetFromClip.TabIndex = 15;
            this.ButtonGetFromClip.Text = "&Hent fra klippebord";
            this.ButtonGetFromClip.UseVisualStyleBackColor = false;
            // 
            // PanelContent
            // 
            this.PanelContent.AutoScroll = true;
            this.PanelContent.AutoScrollMinSize = new System.Drawing.Size(848, 623);
            this.PanelContent.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PanelContent.Location = new System.Drawing.Point(0, 54);
            this.PanelContent.Name = "PanelContent";
            this.PanelContent.Size = new System.Drawing.Size(887, 364);
            this.PanelContent.TabIndex = 4;
            // 
            // Label1
            // 
            this.Label1.BackColor = System.Drawing.Color.FromArgb(242, 248, 253);
            this.Label1.Font = new System.Drawing.Font("Verdana", 8F);
            this.Label1.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.Label1.Location = new System.Drawing.Point(568, 27);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(109, 16);
            this.Label1.TabIndex = 2;
            this.Label1.Text = "Arbejder nu med:";
            // 
            // GroupBox1
            // 
            this.GroupBox1.BackColor = System.Drawing.Color.FromArgb(192, 192, 255);
            this.GroupBox1.Controls.Add(this.patientMiniSearch1);
            this.GroupBox1.Controls.Add(this.ButtonGetFromClip);
            this.GroupBox1.Controls.Add(this.Label1);
            this.GroupBox1.Controls.Add(this.ComboBoxPatient);
            this.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top;
            this.GroupBox1.Location = new System.Drawing.Point(0, 0);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(887, 54);
            this.GroupBox1.TabIndex = 3;
            this.GroupBox1.TabStop = false;
            this.GroupBox1.Text = "Patient";
            // 
            // ComboBoxPatient
            // 
            this.ComboBoxPatient.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.ComboBoxPatient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxPatient.Font = new System.Drawing.Font("Verdana", 8F);
            this.ComboBoxPatient.Location = new System.Drawing.Point(680, 24);
            this.ComboBoxPatient.MaxDropDownItems = 50;
            this.ComboBoxPatient.Name = "ComboBoxPatient";
            this.ComboBoxPatient.Size = new System.Drawing.Size(198, 21);
            this.ComboBoxPatient.TabIndex = 1;
            // 
            // patientMiniSearch1
            // 
            this.patientMiniSearch1.BackColor = System.Drawing.Color.FromArgb(242, 248, 253);
            this.patientMiniSearch1.Dock = System.Windows.Forms.DockStyle.Left;
            this.patientMiniSearch1.FocusOnSearch = false;
            this.patientMiniSearch1.Location = new System.Drawing.Point(4, 19);
            this.patientMiniSearch1.Name = "patientMiniSearch1";
            this.patientMiniSearch1.SelectMultiple = false;
            this.patientMiniSearch1.Size = new System.Drawing.Size(416, 29);
            this.patientMiniSearch1.TabIndex = 16;
            // 
            // MultipleJournalControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.FromArgb(231, 243, 255);
            this.Controls.Add(this.PanelContent);
            this.Controls.Add(this.GroupBox1);
            this.Name = "MultipleJournalControl";
            this.Size = new System.Drawing.Size(887, 418);
            this.GroupBox1.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        internal PrireRel.Controls.Button ButtonGetFromClip;
        internal System.Windows.Forms.Panel PanelContent;
        internal PrireRel.Controls.Label Label1;
        internal PrireRel.Controls.GroupBox GroupBox1;
        internal PrireRel.Controls.ComboBox ComboBoxPatient;
        internal PrireRel.CybeTor.Patient.UI.PatientMiniSearchControl patientMiniSearch1;
    }
}
