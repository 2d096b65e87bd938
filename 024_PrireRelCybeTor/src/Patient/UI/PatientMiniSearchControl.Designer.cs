using PrireRel.Controls;

namespace PrireRel.CybeTor.Patient.UI
{
    partial class PatientMiniSearchControl
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        internal PrireRel.Controls.Button ButtonSearch;
        internal PrireRel.Controls.Label Label1;
        internal PrireRel.Controls.TextBox TextBoxPatientName;
        internal PrireRel.Controls.Label Label2;
        internal PrireRel.Controls.TextBox TextBoxCpr;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.ButtonSearch = new PrireRel.Controls.Button();
            this.Label1 = new PrireRel.Controls.Label();
            this.TextBoxPatientName = new PrireRel.Controls.TextBox();
            this.Label2 = new PrireRel.Controls.Label();
            this.TextBoxCpr = new PrireRel.Controls.TextBox();
            this.SuspendLayout();
            // 
            // ButtonSearch
            // 
            this.ButtonSearch.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.ButtonSearch.DialogResult = System.Windows.Forms.DialogResult.None;
            this.ButtonSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.ButtonSearch.Location = new System.Drawing.Point(359, 6);
            this.ButtonSearch.Name = "ButtonSearch";
            this.ButtonSearch.Size = new System.Drawing.Size(40, 20);
            this.ButtonSearch.TabIndex = 19;
            this.ButtonSearch.Text = "S&øg";
            this.ButtonSearch.UseVisualStyleBackColor = false;
            // 
            // Label1
            // 
            this.Label1.BackColor = System.Drawing.Color.Transparent;
            this.Label1.Font = new System.Drawing.Font("Verdana", 8F);
            this.Label1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.Label1.Location = new System.Drawing.Point(141, 9);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(36, 16);
            this.Label1.TabIndex = 18;
            this.Label1.Text = "Navn";
            // 
            // TextBoxPatientName
            // 
            this.TextBoxPatientName.Font = new System.Drawing.Font("Verdana", 8F);
            this.TextBoxPatientName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.TextBoxPatientName.Location = new System.Drawing.Point(179, 6);
            this.TextBoxPatientName.Name = "TextBoxPatientName";
            this.TextBoxPatientName.Size = new System.Drawing.Size(176, 20);
            this.TextBoxPatientName.TabIndex = 17;
            // 
            // Label2
            // 
            this.Label2.BackColor = System.Drawing.Color.Transparent;
            this.Label2.Font = new System.Drawing.Font("Verdana", 8F);
            this.Label2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.Label2.Location = new System.Drawing.Point(3, 9);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(31, 16);
            this.Label2.TabIndex = 16;
            this.Label2.Text = "Cpr";
            // 
            // TextBoxCpr
            // 
            this.TextBoxCpr.Font = new System.Drawing.Font("Verdana", 8F);
            this.TextBoxCpr.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.TextBoxCpr.Location = new System.Drawing.Point(34, 6);
            this.TextBoxCpr.Name = "TextBoxCpr";
            this.TextBoxCpr.Size = new System.Drawing.Size(96, 20);
            this.TextBoxCpr.TabIndex = 15;
            // 
            // PatientMiniSearchControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.Controls.Add(this.ButtonSearch);
            this.Controls.Add(this.Label1);
            this.Controls.Add(this.TextBoxPatientName);
            this.Controls.Add(this.Label2);
            this.Controls.Add(this.TextBoxCpr);
            this.Name = "PatientMiniSearchControl";
            this.Size = new System.Drawing.Size(406, 33);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
