using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.MedCom.UI.Messages
{
    public class MedComAttachmentControl : UserControl
    {
        internal PrireRel.ObdeRa.Controls.Button buttonCancel;
        private IContainer components;
        internal PrireRel.ObdeRa.Controls.Button buttonSup;
        internal PrireRel.ObdeRa.Controls.Button buttonUrl;
        internal PrireRel.ObdeRa.Controls.Button buttonFil;
        internal PrireRel.ObdeRa.Controls.Button buttonJournal;
  
        public MedComAttachmentControl()
        {
            InitializeComponent();



        }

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
            this.buttonSup = new PrireRel.ObdeRa.Controls.Button();
            this.buttonUrl = new PrireRel.ObdeRa.Controls.Button();
            this.buttonFil = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.buttonJournal = new PrireRel.ObdeRa.Controls.Button();
            this.SuspendLayout();
            // 
            // buttonSup
            // 
            this.buttonSup.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonSup.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSup.Location = new System.Drawing.Point(35, 40);
            this.buttonSup.Name = "buttonSup";
            this.buttonSup.Size = new System.Drawing.Size(90, 20);
            this.buttonSup.TabIndex = 0;
            this.buttonSup.Text = "&Sup";
            this.buttonSup.UseVisualStyleBackColor = true;
            // 
            // buttonUrl
            // 
            this.buttonUrl.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonUrl.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonUrl.Location = new System.Drawing.Point(155, 40);
            this.buttonUrl.Name = "buttonUrl";
            this.buttonUrl.Size = new System.Drawing.Size(90, 20);
            this.buttonUrl.TabIndex = 1;
            this.buttonUrl.Text = "&Url";
            this.buttonUrl.UseVisualStyleBackColor = true;
            // 
            // buttonFil
            // 
            this.buttonFil.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonFil.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonFil.Location = new System.Drawing.Point(275, 40);
            this.buttonFil.Name = "buttonFil";
            this.buttonFil.Size = new System.Drawing.Size(90, 20);
            this.buttonFil.TabIndex = 2;
            this.buttonFil.Text = "&Fil";
            this.buttonFil.UseVisualStyleBackColor = true;
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(442, 77);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(69, 20);
            this.buttonCancel.TabIndex = 601;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = true;
            // 
            // buttonJournal
            // 
            this.buttonJournal.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonJournal.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonJournal.Location = new System.Drawing.Point(393, 40);
            this.buttonJournal.Name = "buttonJournal";
            this.buttonJournal.Size = new System.Drawing.Size(90, 20);
            this.buttonJournal.TabIndex = 3;
            this.buttonJournal.Text = "&Journal";
            this.buttonJournal.UseVisualStyleBackColor = true;
            // 
            // MedComAttachmentControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.buttonJournal);
            this.Controls.Add(this.buttonCancel);
            this.Controls.Add(this.buttonFil);
            this.Controls.Add(this.buttonUrl);
            this.Controls.Add(this.buttonSup);
            this.Name = "MedComAttachmentControl";
            this.Size = new System.Drawing.Size(514, 100);
            this.ResumeLayout(false);
        }

    }
}
