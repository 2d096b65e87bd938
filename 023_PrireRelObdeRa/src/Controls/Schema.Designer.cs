namespace PrireRel.ObdeRa.Controls
{
    public class Schema : System.Windows.Forms.UserControl
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        public Schema()
        {
            InitializeComponent();
        }



        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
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
        /// The minimum required method for the Designer support - 
        /// do not modify the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.flowLayoutPanel1 = new System.Windows.Forms.FlowLayoutPanel();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.schemaTitle1 = new PrireRel.ObdeRa.Controls.SchemaTitle();
            this.schemaQuestions1 = new PrireRel.ObdeRa.Controls.SchemaQuestions();
            this.schemaQuestions2 = new PrireRel.ObdeRa.Controls.SchemaQuestions();
            this.flowLayoutPanel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.Controls.Add(this.schemaTitle1);
            this.flowLayoutPanel1.Controls.Add(this.schemaQuestions1);
            this.flowLayoutPanel1.Controls.Add(this.schemaQuestions2);
            this.flowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown;
            this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 0);
            this.flowLayoutPanel1.Margin = new System.Windows.Forms.Padding(0);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(680, 200);
            this.flowLayoutPanel1.TabIndex = 0;
            // 
            // schemaTitle1
            // 
            this.schemaTitle1.Location = new System.Drawing.Point(0, 0);
            this.schemaTitle1.Margin = new System.Windows.Forms.Padding(0);
            this.schemaTitle1.Name = "schemaTitle1";
            this.schemaTitle1.Size = new System.Drawing.Size(680, 16);
            this.schemaTitle1.TabIndex = 0;
            // 
            // schemaQuestions1
            // 
            this.schemaQuestions1.BackgroundColor = PrireRel.ObdeRa.Controls.SchemaQuestions.BackgroundColors.Green;
            this.schemaQuestions1.Comments = "";
            this.schemaQuestions1.Location = new System.Drawing.Point(0, 16);
            this.schemaQuestions1.Margin = new System.Windows.Forms.Padding(0);
            this.schemaQuestions1.MaximumSize = new System.Drawing.Size(0, 122);
            this.schemaQuestions1.MinimumSize = new System.Drawing.Size(680, 84);
            this.schemaQuestions1.Name = "schemaQuestions1";
            this.schemaQuestions1.NoComments = false;
            this.schemaQuestions1.NotDiscussed = false;
            this.schemaQuestions1.Referred = false;
            this.schemaQuestions1.Size = new System.Drawing.Size(680, 84);
            this.schemaQuestions1.TabIndex = 1;
            this.schemaQuestions1.Title = "Title";
            // 
            // schemaQuestions2
            // 
            this.schemaQuestions2.BackgroundColor = PrireRel.ObdeRa.Controls.SchemaQuestions.BackgroundColors.Green;
            this.schemaQuestions2.Comments = "";
            this.schemaQuestions2.Location = new System.Drawing.Point(0, 100);
            this.schemaQuestions2.Margin = new System.Windows.Forms.Padding(0);
            this.schemaQuestions2.MaximumSize = new System.Drawing.Size(0, 122);
            this.schemaQuestions2.MinimumSize = new System.Drawing.Size(680, 84);
            this.schemaQuestions2.Name = "schemaQuestions2";
            this.schemaQuestions2.NoComments = false;
            this.schemaQuestions2.NotDiscussed = false;
            this.schemaQuestions2.Referred = false;
            this.schemaQuestions2.Size = new System.Drawing.Size(680, 84);
            this.schemaQuestions2.TabIndex = 2;
            this.schemaQuestions2.Title = "Title";
            // 
            // Schema
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.flowLayoutPanel1);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "Schema";
            this.Size = new System.Drawing.Size(680, 200);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.FlowLayoutPanel flowLayoutPanel1;
        private GUIWatcher guiWatcher1;
        private SchemaTitle schemaTitle1;
        private SchemaQuestions schemaQuestions1;
        private SchemaQuestions schemaQuestions2;
    }
}
