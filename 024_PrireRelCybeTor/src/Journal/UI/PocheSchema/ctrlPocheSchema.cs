/*
 * Hosts a single CombinePocheDiagram filling the control; other code drives the diagram directly
 * through the combinePocheDiagram1 field.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Grid;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers;
using PrireRel.Controls.Interfaces;
using PrireRel.Controls;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema 
{
	public class ctrlPocheSchema : System.Windows.Forms.UserControl
	{
		/// <summary>
		/// Internal so that PocheSchemaUIP can set its patient and intervention, call it and
		/// subscribe to its data manager.
		/// </summary>
		internal CombinePocheDiagram combinePocheDiagram1;

		private System.ComponentModel.Container components = null;

		public ctrlPocheSchema()
		{
			InitializeComponent();
		}

		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
					components.Dispose();
			}
			base.Dispose( disposing );
		}

		private void InitializeComponent()
		{
			this.combinePocheDiagram1 = new PrireRel.CybeTor.Journal.UI.PocheSchema.CombinePocheDiagram();
			this.SuspendLayout();
			// 
			// combinePocheDiagram1
			// 
			this.combinePocheDiagram1.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.combinePocheDiagram1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.combinePocheDiagram1.Location = new System.Drawing.Point(0, 0);
			this.combinePocheDiagram1.Name = "combinePocheDiagram1";
			this.combinePocheDiagram1.Patient = null;
			this.combinePocheDiagram1.PocheDataManager = null;
			this.combinePocheDiagram1.Size = new System.Drawing.Size(1000, 388);
			this.combinePocheDiagram1.TabIndex = 0;
			// 
			// ctrlPocheSchema
			// 
			this.BackColor = System.Drawing.Color.White;
			this.Controls.Add(this.combinePocheDiagram1);
			this.Name = "ctrlPocheSchema";
			this.Size = new System.Drawing.Size(1000, 388);
			this.ResumeLayout(false);

		}

		

		
	}

	
}
