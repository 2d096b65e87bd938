/*
 * Lays out a split view: the form list fills the left panel above a bottom-docked create area that
 * holds the child selector and the create button, and the right panel stays empty here. The list,
 * selector, button and splitter are internal so that other code in the assembly can fill them and
 * handle their events.
 */
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Parent.UI.ParentSchemaWrapper
{
    /// <summary>
    /// The view of ParentSchemaWrapperUIP: the parent's forms of one type in a list on the left,
    /// the child selector and the create button under it, and the selected form in the right
    /// panel.
    /// </summary>
    public class ParentSchemaWrapperControl : UserControl
    {
        internal System.Windows.Forms.SplitContainer splitContainer1;
        internal System.Windows.Forms.ListBox listBoxSchemas;
        private PrireRel.ObdeRa.Controls.Panel panelCreate;
        internal PrireRel.ObdeRa.Controls.Label labelCpr;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxChildSelector;
        internal PrireRel.ObdeRa.Controls.Button buttonCreate;
        private System.ComponentModel.IContainer components = null;

        public ParentSchemaWrapperControl()
        {
            // This must run first, because the left panel's 145-pixel width read on the next line
            // is set here through SplitterDistance.
            InitializeComponent();
            // The list keeps its designed width; the splitter can widen it but not narrow it.
            splitContainer1.Panel1MinSize = splitContainer1.Panel1.Width;
        }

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
            this.components = new System.ComponentModel.Container();
            this.splitContainer1 = new System.Windows.Forms.SplitContainer();
            this.listBoxSchemas = new System.Windows.Forms.ListBox();
            this.panelCreate = new PrireRel.ObdeRa.Controls.Panel();
            this.labelCpr = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxChildSelector = new PrireRel.ObdeRa.Controls.ComboBox();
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
            this.splitContainer1.Panel1.Controls.Add(this.listBoxSchemas);
            this.splitContainer1.Panel1.Controls.Add(this.panelCreate);
            this.splitContainer1.Size = new Size(831, 500);
            this.splitContainer1.SplitterDistance = 145;
            this.splitContainer1.TabIndex = 0;
            // 
            // listBoxSchemas
            // 
            this.listBoxSchemas.BorderStyle = BorderStyle.FixedSingle;
            this.listBoxSchemas.Dock = DockStyle.Fill;
            this.listBoxSchemas.Location = new Point(0, 0);
            this.listBoxSchemas.Name = "listBoxSchemas";
            this.listBoxSchemas.Size = new Size(145, 420);
            this.listBoxSchemas.TabIndex = 0;
            // 
            // panelCreate
            // 
            this.panelCreate.BackColor = Color.FromArgb(248, 254, 245);
            this.panelCreate.Controls.Add(this.labelCpr);
            this.panelCreate.Controls.Add(this.comboBoxChildSelector);
            this.panelCreate.Controls.Add(this.buttonCreate);
            this.panelCreate.Dock = DockStyle.Bottom;
            this.panelCreate.Location = new Point(0, 420);
            this.panelCreate.Name = "panelCreate";
            this.panelCreate.Size = new Size(145, 80);
            this.panelCreate.TabIndex = 1;
            // 
            // labelCpr
            // 
            this.labelCpr.Location = new Point(12, 4);
            this.labelCpr.Name = "labelCpr";
            this.labelCpr.Size = new Size(119, 16);
            this.labelCpr.Text = "Barnets CPR-nr.";
            // 
            // comboBoxChildSelector
            // 
            this.comboBoxChildSelector.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.comboBoxChildSelector.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxChildSelector.Location = new Point(12, 22);
            this.comboBoxChildSelector.Name = "comboBoxChildSelector";
            this.comboBoxChildSelector.Size = new Size(119, 21);
            this.comboBoxChildSelector.TabIndex = 0;
            // 
            // buttonCreate
            // 
            this.buttonCreate.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.buttonCreate.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonCreate.Location = new Point(12, 50);
            this.buttonCreate.Name = "buttonCreate";
            this.buttonCreate.Size = new Size(119, 20);
            this.buttonCreate.TabIndex = 1;
            this.buttonCreate.Text = "&Opret";
            this.buttonCreate.UseVisualStyleBackColor = false;
            // 
            // ParentSchemaWrapperControl
            // 
            this.Controls.Add(this.splitContainer1);
            this.Name = "ParentSchemaWrapperControl";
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
