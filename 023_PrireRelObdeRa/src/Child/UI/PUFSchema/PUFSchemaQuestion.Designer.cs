namespace PrireRel.ObdeRa.Child.UI.PUFSchema
{
    partial class PUFSchemaQuestion
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private PrireRel.ObdeRa.Controls.Panel panelDescription;
        private PrireRel.ObdeRa.Controls.Panel panelTitle;
        private PrireRel.ObdeRa.Controls.Label labelValidation;
        private PrireRel.ObdeRa.Controls.Label labelTitle;
        private System.Windows.Forms.ErrorProvider errorProvider1;
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        private PrireRel.ObdeRa.Controls.Label labelDescription;
        private PrireRel.ObdeRa.Controls.CheckBoxYesNo checkBoxYesNo;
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
            components = new System.ComponentModel.Container();
            errorProvider1 = new System.Windows.Forms.ErrorProvider(components);
            checkBoxYesNo = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            panelDescription = new PrireRel.ObdeRa.Controls.Panel();
            labelDescription = new PrireRel.ObdeRa.Controls.Label();
            panelTitle = new PrireRel.ObdeRa.Controls.Panel();
            labelValidation = new PrireRel.ObdeRa.Controls.Label();
            labelTitle = new PrireRel.ObdeRa.Controls.Label();
            guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(components);
            ((System.ComponentModel.ISupportInitialize)errorProvider1).BeginInit();
            panelDescription.SuspendLayout();
            panelTitle.SuspendLayout();
            SuspendLayout();
            // 
            // errorProvider1
            // 
            errorProvider1.ContainerControl = this;
            // 
            // checkBoxYesNo
            // 
            checkBoxYesNo.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            checkBoxYesNo.BackColor = System.Drawing.Color.Transparent;
            checkBoxYesNo.Location = new System.Drawing.Point(617, 8);
            checkBoxYesNo.Name = "checkBoxYesNo";
            guiWatcher1.SetNotifyOnChange(checkBoxYesNo, true);
            checkBoxYesNo.NullableBoolean = null;
            checkBoxYesNo.NullableValue = null;
            checkBoxYesNo.Size = new System.Drawing.Size(88, 24);
            checkBoxYesNo.TabIndex = 3;
            checkBoxYesNo.UseMorFarLabels = false;
            checkBoxYesNo.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            checkBoxYesNo.Load += new System.EventHandler(this.CheckBoxYesNo_Load);
            // 
            // panelDescription
            // 
            panelDescription.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            panelDescription.BackColor = System.Drawing.Color.Transparent;
            panelDescription.BackColor2 = System.Drawing.Color.White;
            panelDescription.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panelDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panelDescription.Controls.Add(labelDescription);
            panelDescription.Location = new System.Drawing.Point(170, 0);
            panelDescription.Name = "panelDescription";
            panelDescription.Size = new System.Drawing.Size(440, 35);
            panelDescription.TabIndex = 9;
            // 
            // labelDescription
            // 
            labelDescription.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            labelDescription.BackColor = System.Drawing.Color.Transparent;
            labelDescription.Font = new System.Drawing.Font("Verdana", 7F);
            labelDescription.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelDescription.Location = new System.Drawing.Point(5, 4);
            labelDescription.Name = "labelDescription";
            labelDescription.Size = new System.Drawing.Size(431, 26);
            labelDescription.TabIndex = 1;
            // 
            // panelTitle
            // 
            panelTitle.BackColor = System.Drawing.Color.Transparent;
            panelTitle.BackColor2 = System.Drawing.Color.White;
            panelTitle.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panelTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panelTitle.Controls.Add(labelValidation);
            panelTitle.Controls.Add(labelTitle);
            panelTitle.Location = new System.Drawing.Point(0, 0);
            panelTitle.Name = "panelTitle";
            panelTitle.Size = new System.Drawing.Size(170, 35);
            panelTitle.TabIndex = 8;
            // 
            // labelValidation
            // 
            labelValidation.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            labelValidation.BackColor = System.Drawing.Color.Transparent;
            labelValidation.Font = new System.Drawing.Font("Verdana", 7F);
            labelValidation.ForeColor = System.Drawing.Color.Black;
            labelValidation.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelValidation.Location = new System.Drawing.Point(152, 18);
            labelValidation.Name = "labelValidation";
            labelValidation.Size = new System.Drawing.Size(10, 16);
            labelValidation.TabIndex = 17;
            labelValidation.Text = "A";
            // 
            // labelTitle
            // 
            labelTitle.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            labelTitle.BackColor = System.Drawing.Color.Transparent;
            labelTitle.Font = new System.Drawing.Font("Verdana", 7F);
            labelTitle.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelTitle.Location = new System.Drawing.Point(2, 5);
            labelTitle.Name = "labelTitle";
            labelTitle.Size = new System.Drawing.Size(165, 26);
            labelTitle.TabIndex = 0;
            // 
            // guiWatcher1
            // 
            guiWatcher1.ContentChanged += new System.EventHandler(guiWatcher1_ContentChanged);
            // 
            // PUFSchemaQuestion
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            BackColor = System.Drawing.Color.White;
            Controls.Add(checkBoxYesNo);
            Controls.Add(panelDescription);
            Controls.Add(panelTitle);
            Name = "PUFSchemaQuestion";
            Size = new System.Drawing.Size(710, 35);
            ((System.ComponentModel.ISupportInitialize)errorProvider1).EndInit();
            panelDescription.ResumeLayout(false);
            panelTitle.ResumeLayout(false);
            ResumeLayout(false);
        }

        #endregion
    }
}
