namespace PrireRel.ObdeRa.Child.UI.NBOSchema
{
    partial class NBOSchemaQuestion
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.ErrorProvider errorProvider1;
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        private PrireRel.ObdeRa.Controls.Label labelValidation;
        private PrireRel.ObdeRa.Controls.Label labelTitle;
        private PrireRel.ObdeRa.Controls.CheckBox checkBox1;
        private PrireRel.ObdeRa.Controls.CheckBox checkBox2;
        private PrireRel.ObdeRa.Controls.CheckBox checkBox3;
        private PrireRel.ObdeRa.Controls.Label labelDescription;
        internal Controls.TextBox textBox1;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxNoComment;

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
            this.components = new System.ComponentModel.Container();
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.textBox1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelDescription = new PrireRel.ObdeRa.Controls.Label();
            this.labelValidation = new PrireRel.ObdeRa.Controls.Label();
            this.labelTitle = new PrireRel.ObdeRa.Controls.Label();
            this.checkBox1 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBox2 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBox3 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.checkBoxNoComment = new PrireRel.ObdeRa.Controls.CheckBox();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.SuspendLayout();
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            // 
            // textBox1
            // 
            this.textBox1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.textBox1.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBox1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBox1.Location = new System.Drawing.Point(554, 13);
            this.textBox1.MaxLength = 4096;
            this.textBox1.Name = "textBox1";
            this.guiWatcher1.SetNotifyOnChange(this.textBox1, true);
            this.textBox1.Size = new System.Drawing.Size(152, 19);
            this.textBox1.TabIndex = 59;
            // 
            // labelDescription
            // 
            this.labelDescription.BackColor = System.Drawing.Color.Transparent;
            this.labelDescription.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelDescription.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelDescription.Location = new System.Drawing.Point(553, 0);
            this.labelDescription.Name = "labelDescription";
            this.labelDescription.Size = new System.Drawing.Size(150, 20);
            this.labelDescription.TabIndex = 53;
            this.labelDescription.Text = "Description";
            // 
            // labelValidation
            // 
            this.labelValidation.BackColor = System.Drawing.Color.Transparent;
            this.labelValidation.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelValidation.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelValidation.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelValidation.Location = new System.Drawing.Point(142, 18);
            this.labelValidation.Name = "labelValidation";
            this.labelValidation.Size = new System.Drawing.Size(10, 16);
            this.labelValidation.TabIndex = 17;
            this.labelValidation.Text = "A";
            this.labelValidation.Visible = false;
            // 
            // labelTitle
            // 
            this.labelTitle.BackColor = System.Drawing.Color.Transparent;
            this.labelTitle.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelTitle.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitle.Location = new System.Drawing.Point(2, 5);
            this.labelTitle.Name = "labelTitle";
            this.labelTitle.Size = new System.Drawing.Size(150, 26);
            this.labelTitle.TabIndex = 0;
            this.labelTitle.Text = "Title";
            this.labelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // checkBox1
            // 
            this.checkBox1.BackColor = System.Drawing.Color.Transparent;
            this.checkBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBox1.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBox1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBox1.Location = new System.Drawing.Point(158, 4);
            this.checkBox1.Name = "checkBox1";
            this.guiWatcher1.SetNotifyOnChange(this.checkBox1, true);
            this.checkBox1.Size = new System.Drawing.Size(96, 28);
            this.checkBox1.TabIndex = 20;
            this.checkBox1.Text = "Choice 1";
            this.checkBox1.UseVisualStyleBackColor = false;
            this.checkBox1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBox1.CheckedChanged += new System.EventHandler(this.checkBox_CheckedChanged);
            // 
            // checkBox2
            // 
            this.checkBox2.BackColor = System.Drawing.Color.Transparent;
            this.checkBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBox2.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBox2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBox2.Location = new System.Drawing.Point(255, 4);
            this.checkBox2.Name = "checkBox2";
            this.guiWatcher1.SetNotifyOnChange(this.checkBox2, true);
            this.checkBox2.Size = new System.Drawing.Size(100, 28);
            this.checkBox2.TabIndex = 30;
            this.checkBox2.Text = "Choice 2";
            this.checkBox2.UseVisualStyleBackColor = false;
            this.checkBox2.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBox2.CheckedChanged += new System.EventHandler(this.checkBox_CheckedChanged);
            // 
            // checkBox3
            // 
            this.checkBox3.BackColor = System.Drawing.Color.Transparent;
            this.checkBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBox3.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBox3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBox3.Location = new System.Drawing.Point(355, 4);
            this.checkBox3.Name = "checkBox3";
            this.guiWatcher1.SetNotifyOnChange(this.checkBox3, true);
            this.checkBox3.Size = new System.Drawing.Size(96, 28);
            this.checkBox3.TabIndex = 40;
            this.checkBox3.Text = "Choice 3";
            this.checkBox3.UseVisualStyleBackColor = false;
            this.checkBox3.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBox3.CheckedChanged += new System.EventHandler(this.checkBox_CheckedChanged);
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // checkBoxNoComment
            // 
            this.checkBoxNoComment.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxNoComment.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxNoComment.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxNoComment.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxNoComment.Location = new System.Drawing.Point(455, 4);
            this.checkBoxNoComment.Name = "checkBoxNoComment";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxNoComment, true);
            this.checkBoxNoComment.Size = new System.Drawing.Size(100, 28);
            this.checkBoxNoComment.TabIndex = 50;
            this.checkBoxNoComment.Text = "Ikke taget stilling til";
            this.checkBoxNoComment.UseVisualStyleBackColor = false;
            this.checkBoxNoComment.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxNoComment.CheckedChanged += new System.EventHandler(this.checkBox_CheckedChanged);
            // 
            // NBOSchemaQuestion
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.textBox1);
            this.Controls.Add(this.checkBox2);
            this.Controls.Add(this.checkBoxNoComment);
            this.Controls.Add(this.labelDescription);
            this.Controls.Add(this.labelValidation);
            this.Controls.Add(this.labelTitle);
            this.Controls.Add(this.checkBox1);
            this.Controls.Add(this.checkBox3);
            this.Name = "NBOSchemaQuestion";
            this.Size = new System.Drawing.Size(710, 35);
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

    }
}
