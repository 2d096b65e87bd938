using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Child.UI.ChildSchemaWrapper
{
    partial class ChildSchemaWrapperControl
    {
        internal System.Windows.Forms.SplitContainer splitContainer1;
        internal System.Windows.Forms.ListBox listBoxSchemas;
        private PrireRel.ObdeRa.Controls.Panel panelCreate;
        internal PrireRel.ObdeRa.Controls.Label labelCpr;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxParentSelector;
        internal PrireRel.ObdeRa.Controls.Button buttonCreate;
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        private void InitializeComponent()
        {
            this.splitContainer1 = new System.Windows.Forms.SplitContainer();
            this.listBoxSchemas = new System.Windows.Forms.ListBox();
            this.panelCreate = new PrireRel.ObdeRa.Controls.Panel();
            this.labelCpr = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxParentSelector = new PrireRel.ObdeRa.Controls.ComboBox();
            this.buttonCreate = new PrireRel.ObdeRa.Controls.Button();
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).BeginInit();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            this.panelCreate.SuspendLayout();
            this.SuspendLayout();
            // 
            // splitContainer1
            // 
            this.splitContainer1.BackColor = Color.FromArgb(248, 254, 245);
            this.splitContainer1.Dock = DockStyle.Fill;
            this.splitContainer1.Location = new Point(0, 0);
            this.splitContainer1.Name = "splitContainer1";
            // 
            // splitContainer1.Panel1
            // 
            this.splitContainer1.Panel1.Controls.Add(this.listBoxSchemas);
            this.splitContainer1.Panel1.Controls.Add(this.panelCreate);
            this.splitContainer1.Size = new Size(831, 500);
            this.splitContainer1.SplitterDistance = 145;
            this.splitContainer1.TabIndex = 2;
            // 
            // listBoxSchemas
            // 
            this.listBoxSchemas.BorderStyle = BorderStyle.FixedSingle;
            this.listBoxSchemas.Dock = DockStyle.Fill;
            this.listBoxSchemas.Location = new Point(0, 0);
            this.listBoxSchemas.Name = "listBoxSchemas";
            this.listBoxSchemas.Size = new Size(145, 422);
            this.listBoxSchemas.TabIndex = 2;
            // 
            // panelCreate
            // 
            this.panelCreate.BackColor = Color.FromArgb(248, 254, 245);
            this.panelCreate.Controls.Add(this.labelCpr);
            this.panelCreate.Controls.Add(this.comboBoxParentSelector);
            this.panelCreate.Controls.Add(this.buttonCreate);
            this.panelCreate.Dock = DockStyle.Bottom;
            this.panelCreate.Location = new Point(0, 422);
            this.panelCreate.Name = "panelCreate";
            this.panelCreate.Size = new Size(145, 78);
            this.panelCreate.TabIndex = 101;
            // 
            // labelCpr
            // 
            this.labelCpr.Location = new Point(12, 4);
            this.labelCpr.Name = "labelCpr";
            this.labelCpr.Size = new Size(119, 16);
            this.labelCpr.TabIndex = 98;
            this.labelCpr.Text = "Cpr nr.:";
            // 
            // comboBoxParentSelector
            // 
            this.comboBoxParentSelector.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.comboBoxParentSelector.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxParentSelector.Location = new Point(12, 22);
            this.comboBoxParentSelector.Name = "comboBoxParentSelector";
            this.comboBoxParentSelector.Size = new Size(119, 21);
            this.comboBoxParentSelector.TabIndex = 99;
            // 
            // buttonCreate
            // 
            this.buttonCreate.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.buttonCreate.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonCreate.Location = new Point(12, 51);
            this.buttonCreate.Name = "buttonCreate";
            this.buttonCreate.Size = new Size(119, 20);
            this.buttonCreate.TabIndex = 100;
            this.buttonCreate.Text = "&Opret";
            this.buttonCreate.UseVisualStyleBackColor = false;
            // 
            // ChildSchemaWrapperControl
            // 
            this.Controls.Add(this.splitContainer1);
            this.Name = "ChildSchemaWrapperControl";
            this.Size = new Size(831, 500);
            this.splitContainer1.Panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).EndInit();
            this.splitContainer1.ResumeLayout(false);
            this.panelCreate.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion
    }
}
