/*
 * Builds a user control filled by one docked details list with three columns, plus a folder dialog
 * that is not added to Controls. The list and the dialog are internal, so other code in the
 * assembly fills the one and shows the other.
 */
using System.Windows.Forms;

namespace PrireRel.CybeTor.DynamicSchema.UI.Export
{
	/// <summary>
	/// View of the schema export tool (M4040_1): the list of dynamic schemas to pick from and the
	/// folder dialog the selected ones are written to.
	/// </summary>
	public class ctrlExport : System.Windows.Forms.UserControl
	{
		public ctrlExport()
		{
			// Required for Windows Form Designer support
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		private void InitializeComponent()
		{
			this.CLV = new PrireRel.Controls.ListView();
			this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader3 = new System.Windows.Forms.ColumnHeader();
			this.folderBrowserDialog1 = new System.Windows.Forms.FolderBrowserDialog();
			this.SuspendLayout();
			// 
			// CLV
			// 
			this.CLV.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
																				  this.columnHeader1,
																				  this.columnHeader2,
																				  this.columnHeader3});
			this.CLV.ConfigName = "M4040_1";
			this.CLV.DataList = null;
			this.CLV.Dock = System.Windows.Forms.DockStyle.Fill;
			this.CLV.Font = new System.Drawing.Font("Verdana", 8F);
			this.CLV.FullRowSelect = true;
			this.CLV.GridLines = true;
			this.CLV.ListViewFormat = null;
			this.CLV.Location = new System.Drawing.Point(0, 0);
			this.CLV.Name = "CLV";
			this.CLV.Size = new System.Drawing.Size(500, 400);
			this.CLV.TabIndex = 0;
			this.CLV.View = System.Windows.Forms.View.Details;
			// 
			// columnHeader1
			// 
			this.columnHeader1.Text = "Navn";
			this.columnHeader1.Width = 250;
			// 
			// columnHeader2
			// 
			this.columnHeader2.Text = "Aktiv";
			this.columnHeader2.Width = 60;
			// 
			// columnHeader3
			// 
			this.columnHeader3.Text = "Version";
			this.columnHeader3.Width = 150;
			// 
			// ctrlExport
			// 
			this.Controls.Add(this.CLV);
			this.Name = "ctrlExport";
			this.Size = new System.Drawing.Size(500, 400);
			this.ResumeLayout(false);
		}
		#endregion

		internal PrireRel.Controls.ListView CLV;
		internal System.Windows.Forms.FolderBrowserDialog folderBrowserDialog1;
		private System.Windows.Forms.ColumnHeader columnHeader1;
		private System.Windows.Forms.ColumnHeader columnHeader2;
		private System.Windows.Forms.ColumnHeader columnHeader3;
		/// <summary>
		/// Stays null in the code shown, so Dispose skips it.
		/// </summary>
		private System.ComponentModel.Container components = null;
	}
}
