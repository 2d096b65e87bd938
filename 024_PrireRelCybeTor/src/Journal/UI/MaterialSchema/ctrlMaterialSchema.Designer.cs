namespace PrireRel.CybeTor.Journal.UI.MaterialSchema
{
    partial class ctrlMaterialSchema
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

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
            this.grpQuestions = new PrireRel.Controls.GroupBox();
            this.gridQuestions = new PrireRel.Controls.Grid();
            this.grpQuestions.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpQuestions
            // 
            this.grpQuestions.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.grpQuestions.Controls.Add(this.gridQuestions);
            this.grpQuestions.Location = new System.Drawing.Point(3, 3);
            this.grpQuestions.Name = "grpQuestions";
            this.grpQuestions.Size = new System.Drawing.Size(834, 546);
            this.grpQuestions.TabIndex = 4;
            this.grpQuestions.TabStop = false;
            this.grpQuestions.Text = "Orto Materialeoversigt";
            // 
            // gridQuestions
            // 
            this.gridQuestions.Location = new System.Drawing.Point(7, 22);
            this.gridQuestions.Name = "gridQuestions";
            this.gridQuestions.Size = new System.Drawing.Size(820, 379);
            this.gridQuestions.TabIndex = 7;
            this.gridQuestions.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left;
            // 
            // ctrlMaterialSchema
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.grpQuestions);
            this.Name = "ctrlMaterialSchema";
            this.Size = new System.Drawing.Size(842, 552);
            this.grpQuestions.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        internal PrireRel.Controls.GroupBox grpQuestions;
        private PrireRel.Controls.Grid gridQuestions;
    }
}
