/*
 * Layout of the phrase edit screen: a top strip holding the category combo, a title bar, and a
 * panel that fills the rest and hosts the child text editor.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

using PrireRel.Data.Filters;

namespace PrireRel.CybeTor.Journal.UI.Phrases
{
	public class ctrlEditPhrase : System.Windows.Forms.UserControl
	{
		/// <summary>
		/// Filled by EditPhraseUIP with the child function it loads.
		/// </summary>
		internal System.Windows.Forms.Panel PanelM70;
		internal System.Windows.Forms.Label LabelFindPatient;
		internal System.Windows.Forms.Panel PanelSplitBelowTItle;
		private System.ComponentModel.Container components = null;
		/// <summary>
		/// Internal so EditPhraseUIP can bind it and read its selection; DropDownList style allows
		/// only listed categories.
		/// </summary>
		internal PrireRel.Controls.ComboBox cmbCategories;

		public ctrlEditPhrase()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

		}
	
		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
					components.Dispose();
			}
			base.Dispose( disposing );
		}

		/// <summary>
		/// The controls added last dock first, so the combo strip sits at the top (y 0), the title
		/// under it (y 36) and PanelM70 fills from y 51.
		/// </summary>
		private void InitializeComponent()
		{
            this.PanelM70 = new System.Windows.Forms.Panel();
            this.LabelFindPatient = new System.Windows.Forms.Label();
            this.PanelSplitBelowTItle = new System.Windows.Forms.Panel();
            this.cmbCategories = new PrireRel.Controls.ComboBox();
            this.PanelSplitBelowTItle.SuspendLayout();
            this.SuspendLayout();
            // 
            // PanelM70
            // 
            this.PanelM70.BackColor = System.Drawing.Color.White;
            this.PanelM70.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.PanelM70.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PanelM70.Location = new System.Drawing.Point(0, 51);
            this.PanelM70.Name = "PanelM70";
            this.PanelM70.Size = new System.Drawing.Size(628, 201);
            this.PanelM70.TabIndex = 77;
            // 
            // LabelFindPatient
            // 
            this.LabelFindPatient.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(55)), ((System.Byte)(188)), ((System.Byte)(254)));
            this.LabelFindPatient.Dock = System.Windows.Forms.DockStyle.Top;
            this.LabelFindPatient.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.LabelFindPatient.ForeColor = System.Drawing.Color.White;
            this.LabelFindPatient.Location = new System.Drawing.Point(0, 36);
            this.LabelFindPatient.Name = "LabelFindPatient";
            this.LabelFindPatient.Size = new System.Drawing.Size(628, 15);
            this.LabelFindPatient.TabIndex = 73;
            this.LabelFindPatient.Text = "    TILRET/OPRET FRASE";
            this.LabelFindPatient.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // PanelSplitBelowTItle
            // 
            this.PanelSplitBelowTItle.BackColor = System.Drawing.Color.White;
            this.PanelSplitBelowTItle.Controls.Add(this.cmbCategories);
            this.PanelSplitBelowTItle.Dock = System.Windows.Forms.DockStyle.Top;
            this.PanelSplitBelowTItle.Location = new System.Drawing.Point(0, 0);
            this.PanelSplitBelowTItle.Name = "PanelSplitBelowTItle";
            this.PanelSplitBelowTItle.Size = new System.Drawing.Size(628, 36);
            this.PanelSplitBelowTItle.TabIndex = 74;
            // 
            // cmbCategories
            // 
            this.cmbCategories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbCategories.Font = new System.Drawing.Font("Verdana", 8F);
            this.cmbCategories.Location = new System.Drawing.Point(332, 8);
            this.cmbCategories.Name = "cmbCategories";
            this.cmbCategories.Size = new System.Drawing.Size(248, 21);
            this.cmbCategories.TabIndex = 0;
            // 
            // ctrlEditPhrase
            // 
            this.Controls.Add(this.PanelM70);
            this.Controls.Add(this.LabelFindPatient);
            this.Controls.Add(this.PanelSplitBelowTItle);
            this.Name = "ctrlEditPhrase";
            this.Size = new System.Drawing.Size(628, 252);
            this.PanelSplitBelowTItle.ResumeLayout(false);
            this.ResumeLayout(false);

        }

	}
}
