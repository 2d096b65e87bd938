using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Child.UI.ChildSchemaWrapper
{
    /// <summary>
    /// List of a child's schemas on the left, with the parent (CPR) selector and the create
    /// button below it; the selected schema is launched into the right-hand panel.
    /// </summary>
    public class ChildSchemaWrapperControl : UserControl
    {
        internal System.Windows.Forms.SplitContainer splitContainer1;
        internal System.Windows.Forms.ListBox listBoxSchemas;
        private PrireRel.ObdeRa.Controls.Panel panelBottom;
        internal PrireRel.ObdeRa.Controls.Label labelCpr;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxParentSelector;
        internal PrireRel.ObdeRa.Controls.Button buttonCreate;

        public ChildSchemaWrapperControl()
        {
            InitializeComponent();
            // Follows InitializeComponent, when Panel1 has its designed width: the splitter can
            // widen the list but never narrow it.
            splitContainer1.Panel1MinSize = splitContainer1.Panel1.Width;
        }

        private void InitializeComponent()
        {
            splitContainer1 = new System.Windows.Forms.SplitContainer();
            listBoxSchemas = new System.Windows.Forms.ListBox();
            panelBottom = new PrireRel.ObdeRa.Controls.Panel();
            labelCpr = new PrireRel.ObdeRa.Controls.Label();
            comboBoxParentSelector = new PrireRel.ObdeRa.Controls.ComboBox();
            buttonCreate = new PrireRel.ObdeRa.Controls.Button();
            ((System.ComponentModel.ISupportInitialize)splitContainer1).BeginInit();
            splitContainer1.Panel1.SuspendLayout();
            splitContainer1.SuspendLayout();
            panelBottom.SuspendLayout();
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
            splitContainer1.Panel1.Controls.Add(panelBottom);
            // 
            // splitContainer1.Panel2
            // 
            splitContainer1.Panel2.AutoScroll = true;
            splitContainer1.Size = new Size(831, 500);
            splitContainer1.SplitterDistance = 145;
            splitContainer1.TabIndex = 0;
            // 
            // listBoxSchemas
            // 
            listBoxSchemas.BorderStyle = BorderStyle.FixedSingle;
            listBoxSchemas.Dock = DockStyle.Fill;
            listBoxSchemas.Location = new Point(0, 0);
            listBoxSchemas.Name = "listBoxSchemas";
            listBoxSchemas.Size = new Size(145, 430);
            listBoxSchemas.TabIndex = 0;
            // 
            // panelBottom
            // 
            panelBottom.BackColor = Color.Transparent;
            panelBottom.Controls.Add(labelCpr);
            panelBottom.Controls.Add(comboBoxParentSelector);
            panelBottom.Controls.Add(buttonCreate);
            panelBottom.Dock = DockStyle.Bottom;
            panelBottom.Location = new Point(0, 430);
            panelBottom.Name = "panelBottom";
            panelBottom.Size = new Size(145, 70);
            panelBottom.TabIndex = 1;
            // 
            // labelCpr
            // 
            labelCpr.Location = new Point(12, 4);
            labelCpr.Name = "labelCpr";
            labelCpr.Size = new Size(119, 14);
            labelCpr.Text = "Cpr";
            // 
            // comboBoxParentSelector
            // 
            comboBoxParentSelector.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            comboBoxParentSelector.DropDownStyle = ComboBoxStyle.DropDownList;
            comboBoxParentSelector.Location = new Point(12, 20);
            comboBoxParentSelector.Name = "comboBoxParentSelector";
            comboBoxParentSelector.Size = new Size(119, 21);
            comboBoxParentSelector.TabIndex = 0;
            // 
            // buttonCreate
            // 
            buttonCreate.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            buttonCreate.BackColor = Color.FromArgb(230, 248, 227);
            buttonCreate.Location = new Point(12, 46);
            buttonCreate.Name = "buttonCreate";
            buttonCreate.Size = new Size(119, 20);
            buttonCreate.TabIndex = 1;
            buttonCreate.Text = "&Opret";
            buttonCreate.UseVisualStyleBackColor = false;
            // 
            // ChildSchemaWrapperControl
            // 
            Controls.Add(splitContainer1);
            Name = "ChildSchemaWrapperControl";
            Size = new Size(831, 500);
            splitContainer1.Panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)splitContainer1).EndInit();
            splitContainer1.ResumeLayout(false);
            panelBottom.ResumeLayout(false);
            ResumeLayout(false);
        }
    }
}
