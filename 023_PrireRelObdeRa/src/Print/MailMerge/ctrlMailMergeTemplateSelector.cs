/*
 * Lays out a fixed template-picking strip: a white header panel with a teal caption, and below it
 * a drop-down list of merge templates with merge and cancel buttons anchored bottom-right. A
 * prompt label and two radio buttons, the first one checked, start hidden. The list's DropDownList
 * style lets the user pick an existing entry but not type one.
 */
using System;
using System.Drawing;
using System.ComponentModel;

using PrireRel.ObdeRa.Controls;
using log4net;

namespace PrireRel.ObdeRa.Print.MailMerge
{
	public class ctrlMailMergeTemplateSelector : System.Windows.Forms.UserControl
    {
        #region Controls
        internal PrireRel.ObdeRa.Controls.Button buttonCancel;
        internal PrireRel.ObdeRa.Controls.Button buttonMailMerge;
        internal PrireRel.ObdeRa.Controls.Panel panel2;
        internal System.Windows.Forms.Panel panel3;
        private System.ComponentModel.Container components = null;
        internal System.Windows.Forms.Label label5;
        internal PrireRel.ObdeRa.Controls.RadioButton radioButtonChildren;
        internal PrireRel.ObdeRa.Controls.RadioButton radioButtonParents;

        internal PrireRel.ObdeRa.Controls.Label labelSelectPerson;
        internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxSelectMergeTemplate;
        #endregion Controls

        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);



        /// <summary>
        /// Builds the designer layout first, so init runs after every child control has been
        /// created.
        /// </summary>
        public ctrlMailMergeTemplateSelector()
		{

			InitializeComponent();

			init();
		}

		private void init()
		{
		}

		#region Events
        private void ButtonSearch_Click(object sender, System.EventArgs e)
        {
        }
		#endregion Events

		#region Methods

		#endregion Methods

		#region Dispose
		protected override void Dispose(bool disposing)
		{
			// Designer components are released only on an explicit Dispose call, not on the
			// finalizer path.
			if (disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}
		#endregion Dispose

        #region Component Designer generated code
		
		private void InitializeComponent()
		{
            this.panel3 = new System.Windows.Forms.Panel();
            this.label5 = new System.Windows.Forms.Label();
            this.panel2 = new PrireRel.ObdeRa.Controls.Panel();
            this.radioButtonChildren = new PrireRel.ObdeRa.Controls.RadioButton();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.radioButtonParents = new PrireRel.ObdeRa.Controls.RadioButton();
            this.buttonMailMerge = new PrireRel.ObdeRa.Controls.Button();
            this.labelSelectPerson = new PrireRel.ObdeRa.Controls.Label();
            this.ComboBoxSelectMergeTemplate = new PrireRel.ObdeRa.Controls.ComboBox();
            this.panel3.SuspendLayout();
            this.panel2.SuspendLayout();
            this.SuspendLayout();
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.White;
            this.panel3.Controls.Add(this.label5);
            this.panel3.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel3.Location = new System.Drawing.Point(0, 0);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(510, 32);
            this.panel3.TabIndex = 0;
            // 
            // label5
            // 
            this.label5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(204)))), ((int)(((byte)(188)))));
            this.label5.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.label5.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.ForeColor = System.Drawing.Color.White;
            this.label5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label5.Location = new System.Drawing.Point(0, 16);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(510, 16);
            this.label5.TabIndex = 0;
            this.label5.Text = "VÆLG SKABELON";
            // 
            // panel2
            // 
            this.panel2.Controls.Add(this.radioButtonChildren);
            this.panel2.Controls.Add(this.buttonCancel);
            this.panel2.Controls.Add(this.radioButtonParents);
            this.panel2.Controls.Add(this.buttonMailMerge);
            this.panel2.Controls.Add(this.labelSelectPerson);
            this.panel2.Controls.Add(this.ComboBoxSelectMergeTemplate);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel2.Location = new System.Drawing.Point(0, 32);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(510, 96);
            this.panel2.TabIndex = 1;
            // 
            // radioButtonChildren
            // 
            this.radioButtonChildren.BackColor = System.Drawing.Color.Transparent;
            this.radioButtonChildren.Checked = true;
            this.radioButtonChildren.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.radioButtonChildren.Font = new System.Drawing.Font("Verdana", 7F);
            this.radioButtonChildren.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.radioButtonChildren.Location = new System.Drawing.Point(17, 73);
            this.radioButtonChildren.Name = "radioButtonChildren";
            this.radioButtonChildren.Size = new System.Drawing.Size(104, 22);
            this.radioButtonChildren.TabIndex = 2;
            this.radioButtonChildren.TabStop = true;
            this.radioButtonChildren.Text = "&Børn";
            this.radioButtonChildren.UseVisualStyleBackColor = false;
            this.radioButtonChildren.Visible = false;
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCancel.Location = new System.Drawing.Point(423, 57);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(72, 20);
            this.buttonCancel.TabIndex = 5;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = false;
            // 
            // radioButtonParents
            // 
            this.radioButtonParents.BackColor = System.Drawing.Color.Transparent;
            this.radioButtonParents.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.radioButtonParents.Font = new System.Drawing.Font("Verdana", 7F);
            this.radioButtonParents.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.radioButtonParents.Location = new System.Drawing.Point(127, 73);
            this.radioButtonParents.Name = "radioButtonParents";
            this.radioButtonParents.Size = new System.Drawing.Size(104, 22);
            this.radioButtonParents.TabIndex = 3;
            this.radioButtonParents.Text = "F&orældre";
            this.radioButtonParents.UseVisualStyleBackColor = false;
            this.radioButtonParents.Visible = false;
            // 
            // buttonMailMerge
            // 
            this.buttonMailMerge.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonMailMerge.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonMailMerge.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonMailMerge.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonMailMerge.Location = new System.Drawing.Point(345, 57);
            this.buttonMailMerge.Name = "buttonMailMerge";
            this.buttonMailMerge.Size = new System.Drawing.Size(72, 20);
            this.buttonMailMerge.TabIndex = 4;
            this.buttonMailMerge.Text = "&Flet";
            this.buttonMailMerge.UseVisualStyleBackColor = false;
            // 
            // labelSelectPerson
            // 
            this.labelSelectPerson.BackColor = System.Drawing.Color.Transparent;
            this.labelSelectPerson.Location = new System.Drawing.Point(15, 50);
            this.labelSelectPerson.Margin = new System.Windows.Forms.Padding(3, 20, 3, 0);
            this.labelSelectPerson.Name = "labelSelectPerson";
            this.labelSelectPerson.Size = new System.Drawing.Size(471, 20);
            this.labelSelectPerson.TabIndex = 12;
            this.labelSelectPerson.Text = "Det valgte indeholder både forældre og børn. Hvad ønsker du at flette?";
            this.labelSelectPerson.Visible = false;
            // 
            // ComboBoxSelectMergeTemplate
            // 
            this.ComboBoxSelectMergeTemplate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.ComboBoxSelectMergeTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxSelectMergeTemplate.Font = new System.Drawing.Font("Verdana", 7F);
            this.ComboBoxSelectMergeTemplate.ItemHeight = 14;
            this.ComboBoxSelectMergeTemplate.Location = new System.Drawing.Point(18, 18);
            this.ComboBoxSelectMergeTemplate.MaxDropDownItems = 25;
            this.ComboBoxSelectMergeTemplate.Name = "ComboBoxSelectMergeTemplate";
            this.ComboBoxSelectMergeTemplate.Size = new System.Drawing.Size(477, 22);
            this.ComboBoxSelectMergeTemplate.TabIndex = 1;
            // 
            // ctrlMailMergeTemplateSelector
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit;
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.panel3);
            this.Name = "ctrlMailMergeTemplateSelector";
            this.Size = new System.Drawing.Size(510, 125);
            this.panel3.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.ResumeLayout(false);

        }
		#endregion
	}
}
