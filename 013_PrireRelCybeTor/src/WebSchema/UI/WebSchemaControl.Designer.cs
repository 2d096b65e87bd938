using CefSharp.WinForms;
using PrireRel.Controls;

namespace PrireRel.CybeTor.WebSchema.UI {
    partial class WebSchemaControl {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            this.schemaGroupBox = new PrireRel.Controls.GroupBox();
            this.buttonManualRequest = new PrireRel.Controls.Button();
            this.SuspendLayout();
            // 
            // schemaGroupBox
            // 
            this.schemaGroupBox.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.schemaGroupBox.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.schemaGroupBox.Location = new System.Drawing.Point(0, 10);
            this.schemaGroupBox.Margin = new System.Windows.Forms.Padding(2);
            this.schemaGroupBox.Name = "schemaGroupBox";
            this.schemaGroupBox.Padding = new System.Windows.Forms.Padding(2);
            this.schemaGroupBox.Size = new System.Drawing.Size(427, 380);
            this.schemaGroupBox.TabIndex = 0;
            this.schemaGroupBox.TabStop = false;
            this.schemaGroupBox.Text = "SchemaGroupBoxText";
            this.schemaGroupBox.MouseHover += new System.EventHandler(this.ShowDeveloperTools);
            // 
            // buttonManualRequest
            // 
            this.buttonManualRequest.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonManualRequest.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.buttonManualRequest.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonManualRequest.Location = new System.Drawing.Point(182, 4);
            this.buttonManualRequest.Name = "buttonManualRequest";
            this.buttonManualRequest.Size = new System.Drawing.Size(241, 20);
            this.buttonManualRequest.TabIndex = 2;
            this.buttonManualRequest.Text = "Anmod om helbredsskema udfyldelse";
            this.buttonManualRequest.UseVisualStyleBackColor = false;
            // 
            // WebSchemaControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.buttonManualRequest);
            this.Controls.Add(this.schemaGroupBox);
            this.Margin = new System.Windows.Forms.Padding(2);
            this.Name = "WebSchemaControl";
            this.Size = new System.Drawing.Size(427, 390);
            this.Load += new System.EventHandler(this.HealthSchemaControl_Load);
            this.ResumeLayout(false);

        }

        #endregion

        private GroupBox schemaGroupBox;
        internal Button buttonManualRequest;
    }
}
