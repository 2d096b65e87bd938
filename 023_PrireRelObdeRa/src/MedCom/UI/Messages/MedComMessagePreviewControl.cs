using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;


namespace PrireRel.ObdeRa.MedCom.UI.Messages
{
    public class MedComMessagePreviewControl : UserControl
    {
        private IContainer components;
        internal System.Windows.Forms.WebBrowser webBrowser1;
        private PrireRel.ObdeRa.Controls.GroupBoxPanel groupBoxPanel1;
        internal PrireRel.ObdeRa.Controls.Button buttonClose;
        internal PrireRel.ObdeRa.Controls.Button buttonCreateJournal;
        private PrireRel.ObdeRa.Controls.Panel panel1;

        public MedComMessagePreviewControl()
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
            this.webBrowser1 = new System.Windows.Forms.WebBrowser();
            this.panel1 = new PrireRel.ObdeRa.Controls.Panel();
            this.buttonClose = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCreateJournal = new PrireRel.ObdeRa.Controls.Button();
            this.groupBoxPanel1 = new PrireRel.ObdeRa.Controls.GroupBoxPanel();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // webBrowser1
            // 
            this.webBrowser1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.webBrowser1.Location = new System.Drawing.Point(0, 0);
            this.webBrowser1.Name = "webBrowser1";
            this.webBrowser1.Size = new System.Drawing.Size(770, 456);
            this.webBrowser1.TabIndex = 0;
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.buttonClose);
            this.panel1.Controls.Add(this.buttonCreateJournal);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(0, 456);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(770, 39);
            this.panel1.TabIndex = 6;
            // 
            // buttonClose
            // 
            this.buttonClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonClose.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonClose.Location = new System.Drawing.Point(674, 11);
            this.buttonClose.Name = "buttonClose";
            this.buttonClose.Size = new System.Drawing.Size(88, 20);
            this.buttonClose.TabIndex = 4;
            this.buttonClose.Text = "&Annuller";
            this.buttonClose.UseVisualStyleBackColor = false;
            // 
            // buttonCreateJournal
            // 
            this.buttonCreateJournal.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCreateJournal.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonCreateJournal.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonCreateJournal.Location = new System.Drawing.Point(579, 11);
            this.buttonCreateJournal.Name = "buttonCreateJournal";
            this.buttonCreateJournal.Size = new System.Drawing.Size(88, 20);
            this.buttonCreateJournal.TabIndex = 5;
            this.buttonCreateJournal.Text = "&Opret journal";
            this.buttonCreateJournal.UseVisualStyleBackColor = false;
            // 
            // groupBoxPanel1
            // 
            this.groupBoxPanel1.AutoSize = true;
            this.groupBoxPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.groupBoxPanel1.BackColor = System.Drawing.Color.Transparent;
            this.groupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.groupBoxPanel1.Font = new System.Drawing.Font("Verdana", 8F);
            this.groupBoxPanel1.Location = new System.Drawing.Point(0, 495);
            this.groupBoxPanel1.Name = "groupBoxPanel1";
            this.groupBoxPanel1.Size = new System.Drawing.Size(770, 0);
            this.groupBoxPanel1.TabIndex = 3;
            // 
            // MedComMessagePreviewControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.webBrowser1);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.groupBoxPanel1);
            this.MinimumSize = new System.Drawing.Size(50, 50);
            this.Name = "MedComViewXDIS32Control";
            this.Size = new System.Drawing.Size(770, 495);
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
