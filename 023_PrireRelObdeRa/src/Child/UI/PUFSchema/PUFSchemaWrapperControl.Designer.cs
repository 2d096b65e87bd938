using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Child.UI.PUFSchema
{
    partial class PUFSchemaWrapperControl
    {
        private System.Windows.Forms.Panel panelMid;
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        internal System.Windows.Forms.Panel panelDetail;
        internal PrireRel.Controls.GUIValidator guiValidator1;
        private System.Windows.Forms.ErrorProvider errorProviderParentWelfareSchema;
        internal System.Windows.Forms.SplitContainer splitContainer1;
        internal System.Windows.Forms.ListBox listBoxSchemas;
        private PrireRel.ObdeRa.Controls.Panel panel24;
        internal PrireRel.ObdeRa.Controls.Button buttonCreate;
        private System.ComponentModel.IContainer components;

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
            splitContainer1 = new System.Windows.Forms.SplitContainer();
            listBoxSchemas = new System.Windows.Forms.ListBox();
            panel24 = new PrireRel.ObdeRa.Controls.Panel();
            buttonCreate = new PrireRel.ObdeRa.Controls.Button();
            panelDetail = new System.Windows.Forms.Panel();
            panelMid = new System.Windows.Forms.Panel();
            guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(components);
            guiValidator1 = new PrireRel.Controls.GUIValidator(components);
            errorProviderParentWelfareSchema = new System.Windows.Forms.ErrorProvider(components);
            ((System.ComponentModel.ISupportInitialize)splitContainer1).BeginInit();
            splitContainer1.Panel1.SuspendLayout();
            splitContainer1.Panel2.SuspendLayout();
            splitContainer1.SuspendLayout();
            panel24.SuspendLayout();
            panelMid.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)errorProviderParentWelfareSchema).BeginInit();
            SuspendLayout();
            // 
            // splitContainer1
            // 
            splitContainer1.BackColor = Color.FromArgb(248, 254, 245);
            splitContainer1.Dock = DockStyle.Fill;
            splitContainer1.Location = new Point(0, 0);
            splitContainer1.Name = "splitContainer1";
            // 
            // splitContainer1.Panel1
            // 
            splitContainer1.Panel1.Controls.Add(listBoxSchemas);
            splitContainer1.Panel1.Controls.Add(panel24);
            // 
            // splitContainer1.Panel2
            // 
            splitContainer1.Panel2.Controls.Add(panelDetail);
            splitContainer1.Size = new Size(831, 500);
            splitContainer1.SplitterDistance = 145;
            splitContainer1.TabIndex = 2;
            // 
            // listBoxSchemas
            // 
            listBoxSchemas.BorderStyle = BorderStyle.FixedSingle;
            listBoxSchemas.Dock = System.Windows.Forms.DockStyle.Fill;
            listBoxSchemas.Location = new System.Drawing.Point(0, 0);
            listBoxSchemas.Name = "listBoxSchemas";
            listBoxSchemas.Size = new System.Drawing.Size(145, 466);
            listBoxSchemas.TabIndex = 2;
            // 
            // panel24
            // 
            panel24.BackColor = System.Drawing.Color.Transparent;
            panel24.Controls.Add(buttonCreate);
            panel24.Dock = System.Windows.Forms.DockStyle.Bottom;
            panel24.Location = new System.Drawing.Point(0, 466);
            panel24.Name = "panel24";
            panel24.Size = new System.Drawing.Size(145, 34);
            panel24.TabIndex = 101;
            // 
            // buttonCreate
            // 
            buttonCreate.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            buttonCreate.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            buttonCreate.DialogResult = System.Windows.Forms.DialogResult.None;
            buttonCreate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            buttonCreate.Location = new System.Drawing.Point(12, 7);
            buttonCreate.Name = "buttonCreate";
            buttonCreate.Size = new System.Drawing.Size(119, 20);
            buttonCreate.TabIndex = 100;
            buttonCreate.Text = "&Opret";
            buttonCreate.UseVisualStyleBackColor = false;
            // 
            // panelDetail
            // 
            panelDetail.AutoScroll = true;
            panelDetail.Dock = System.Windows.Forms.DockStyle.Fill;
            panelDetail.Location = new System.Drawing.Point(0, 0);
            panelDetail.Name = "panelDetail";
            panelDetail.Size = new System.Drawing.Size(682, 500);
            panelDetail.TabIndex = 0;
            // 
            // panelMid
            // 
            panelMid.AutoScroll = true;
            panelMid.Controls.Add(splitContainer1);
            panelMid.Dock = DockStyle.Fill;
            panelMid.Location = new Point(0, 0);
            panelMid.Name = "panelMid";
            panelMid.Size = new Size(831, 500);
            panelMid.TabIndex = 1;
            // 
            // guiValidator1
            // 
            guiValidator1.CurrentState = true;
            guiValidator1.SetFocusOnError = false;
            // 
            // errorProviderParentWelfareSchema
            // 
            errorProviderParentWelfareSchema.ContainerControl = this;
            // 
            // PUFSchemaWrapperControl
            // 
            Controls.Add(panelMid);
            Name = "PUFSchemaWrapperControl";
            Size = new Size(831, 500);
            splitContainer1.Panel1.ResumeLayout(false);
            splitContainer1.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)splitContainer1).EndInit();
            splitContainer1.ResumeLayout(false);
            panel24.ResumeLayout(false);
            panelMid.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)errorProviderParentWelfareSchema).EndInit();
            ResumeLayout(false);
        }

        #endregion

        
    }
}
