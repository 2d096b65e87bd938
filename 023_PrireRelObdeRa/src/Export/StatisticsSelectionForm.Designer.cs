using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Export
{
    partial class StatisticsSelectionForm
    {
        private IContainer components = null;
        private Label labelHeadline;
        internal PrireRel.ObdeRa.Controls.Button buttonInfants;
        internal PrireRel.ObdeRa.Controls.Button buttonPreSchool;
        internal PrireRel.ObdeRa.Controls.Button buttonCancel;
        internal PrireRel.ObdeRa.Controls.Button buttonLeavingSchool;

        protected override void Dispose(bool disposing)
        {
            if (disposing && this.components != null)
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.labelHeadline = new Label();
            this.buttonInfants = new PrireRel.ObdeRa.Controls.Button();
            this.buttonPreSchool = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.buttonLeavingSchool = new PrireRel.ObdeRa.Controls.Button();
            this.SuspendLayout();
            this.labelHeadline.BackColor = Color.FromArgb(115, 204, 188);
            this.labelHeadline.Dock = DockStyle.Top;
            this.labelHeadline.Font = new Font("Verdana", 8.25f, FontStyle.Bold);
            this.labelHeadline.ForeColor = Color.White;
            this.labelHeadline.ImeMode = ImeMode.NoControl;
            this.labelHeadline.Location = new Point(0, 0);
            this.labelHeadline.Margin = new Padding(2, 0, 2, 0);
            this.labelHeadline.Name = "labelHeadline";
            this.labelHeadline.Size = new Size(379, 15);
            this.labelHeadline.TabIndex = 5;
            this.labelHeadline.Text = "Hvilket udtræk ønsker du";
            this.buttonInfants.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonInfants.DialogResult = DialogResult.None;
            this.buttonInfants.ImeMode = ImeMode.NoControl;
            this.buttonInfants.Location = new Point(13, 26);
            this.buttonInfants.Margin = new Padding(2);
            this.buttonInfants.Name = "buttonInfants";
            this.buttonInfants.Size = new Size(72, 20);
            this.buttonInfants.TabIndex = 8;
            this.buttonInfants.Text = "&Spædbørn";
            this.buttonInfants.UseVisualStyleBackColor = false;
            this.buttonInfants.Click += new System.EventHandler(this.buttonClose_Click);
            this.buttonPreSchool.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonPreSchool.DialogResult = DialogResult.None;
            this.buttonPreSchool.ImeMode = ImeMode.NoControl;
            this.buttonPreSchool.Location = new Point(103, 26);
            this.buttonPreSchool.Margin = new Padding(2);
            this.buttonPreSchool.Name = "buttonPreSchool";
            this.buttonPreSchool.Size = new Size(72, 20);
            this.buttonPreSchool.TabIndex = 9;
            this.buttonPreSchool.Text = "&Indskoling";
            this.buttonPreSchool.UseVisualStyleBackColor = false;
            this.buttonPreSchool.Click += new System.EventHandler(this.button1_Click);
            this.buttonCancel.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.buttonCancel.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonCancel.DialogResult = DialogResult.None;
            this.buttonCancel.ImeMode = ImeMode.NoControl;
            this.buttonCancel.Location = new Point(299, 26);
            this.buttonCancel.Margin = new Padding(2);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new Size(72, 20);
            this.buttonCancel.TabIndex = 99;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = false;
            this.buttonCancel.Click += new System.EventHandler(this.button2_Click);
            this.buttonLeavingSchool.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonLeavingSchool.DialogResult = DialogResult.None;
            this.buttonLeavingSchool.ImeMode = ImeMode.NoControl;
            this.buttonLeavingSchool.Location = new Point(191, 26);
            this.buttonLeavingSchool.Margin = new Padding(2);
            this.buttonLeavingSchool.Name = "buttonLeavingSchool";
            this.buttonLeavingSchool.Size = new Size(72, 20);
            this.buttonLeavingSchool.TabIndex = 11;
            this.buttonLeavingSchool.Text = "&Udskoling";
            this.buttonLeavingSchool.UseVisualStyleBackColor = false;
            this.buttonLeavingSchool.Click += new System.EventHandler(this.buttonPostSchool_Click);
            this.AutoScaleDimensions = new SizeF(6f, 13f);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.BackColor = Color.White;
            this.ClientSize = new Size(379, 54);
            this.Controls.Add(this.buttonLeavingSchool);
            this.Controls.Add(this.buttonCancel);
            this.Controls.Add(this.buttonPreSchool);
            this.Controls.Add(this.buttonInfants);
            this.Controls.Add(this.labelHeadline);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.Margin = new Padding(2);
            this.MaximizeBox = false;
            this.Name = "StatisticsSelectionForm";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Vælg statistik udtræk";
            this.ResumeLayout(false);
        }
    }
}
