using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Framework;


namespace PrireRel.ObdeRa.Child.UI.School
{
    /// <summary>
    /// Summary description for SchoolControl.
    /// </summary>
    public class SchoolControl : System.Windows.Forms.UserControl
    {
        internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxMenu;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxContent;
        internal System.Windows.Forms.Panel panelContent;
        internal System.Windows.Forms.ListBox listBoxMenu;

        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

        public SchoolControl()
        {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();
            init();
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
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
            this.GroupBoxMenu = new PrireRel.ObdeRa.Controls.GroupBox();
            this.listBoxMenu = new System.Windows.Forms.ListBox();
            this.groupBoxContent = new PrireRel.ObdeRa.Controls.GroupBox();
            this.panelContent = new System.Windows.Forms.Panel();
            this.GroupBoxMenu.SuspendLayout();
            this.groupBoxContent.SuspendLayout();
            this.SuspendLayout();
            // 
            // GroupBoxMenu
            // 
            this.GroupBoxMenu.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(254)), ((System.Byte)(247)));
            this.GroupBoxMenu.Controls.Add(this.listBoxMenu);
            this.GroupBoxMenu.Dock = System.Windows.Forms.DockStyle.Left;
            this.GroupBoxMenu.Location = new System.Drawing.Point(0, 0);
            this.GroupBoxMenu.Name = "GroupBoxMenu";
            this.GroupBoxMenu.Size = new System.Drawing.Size(167, 632);
            this.GroupBoxMenu.TabIndex = 5;
            this.GroupBoxMenu.TabStop = false;
            this.GroupBoxMenu.Text = "Skolejournal";
            // 
            // listBoxMenu
            // 
            this.listBoxMenu.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listBoxMenu.Location = new System.Drawing.Point(4, 19);
            this.listBoxMenu.Name = "listBoxMenu";
            this.listBoxMenu.Size = new System.Drawing.Size(159, 607);
            this.listBoxMenu.TabIndex = 1;
            // 
            // groupBoxContent
            // 
            this.groupBoxContent.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBoxContent.Controls.Add(this.panelContent);
            this.groupBoxContent.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBoxContent.Location = new System.Drawing.Point(167, 0);
            this.groupBoxContent.Name = "groupBoxContent";
            this.groupBoxContent.Size = new System.Drawing.Size(673, 632);
            this.groupBoxContent.TabIndex = 6;
            this.groupBoxContent.TabStop = false;
            // 
            // panelContent
            // 
            this.panelContent.BackColor = System.Drawing.Color.White;
            this.panelContent.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelContent.Location = new System.Drawing.Point(4, 19);
            this.panelContent.Name = "panelContent";
            this.panelContent.Size = new System.Drawing.Size(665, 607);
            this.panelContent.TabIndex = 0;
            // 
            // SchoolControl
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.groupBoxContent);
            this.Controls.Add(this.GroupBoxMenu);
            this.Name = "SchoolControl";
            this.Size = new System.Drawing.Size(840, 632);
            this.GroupBoxMenu.ResumeLayout(false);
            this.groupBoxContent.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion

        private void init() 
        {
            this.groupBoxContent.Text = " ";
        }
    }
}
