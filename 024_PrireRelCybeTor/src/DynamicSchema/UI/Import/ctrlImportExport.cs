/*
 * Builds a user control with a label and a drop-down list for the schema type, a check box, and a
 * four-column details list anchored on all sides, so it grows with the control. It also holds a
 * multiselect open-file dialog that is not added to Controls. The fields other code needs are
 * internal.
 */
using System.Windows.Forms;

namespace PrireRel.CybeTor.DynamicSchema.UI.Import
{
	/// <summary>
	/// View of the schema import tool (M4040_2): the schema type to give the imported schemas,
	/// whether to keep their SKS codes, the file dialog and the list of read files with their
	/// status.
	/// </summary>
	public class ctrlImportExport : System.Windows.Forms.UserControl
	{
		public ctrlImportExport()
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
			this.labelSchemaType = new System.Windows.Forms.Label();
			this.comboBoxSchemaType = new PrireRel.Controls.ComboBox();
			this.chkPreserveSKSCodes = new System.Windows.Forms.CheckBox();
			this.listView1 = new System.Windows.Forms.ListView();
			this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader3 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader4 = new System.Windows.Forms.ColumnHeader();
			this.odlg = new System.Windows.Forms.OpenFileDialog();
			this.SuspendLayout();
			// 
			// labelSchemaType
			// 
			this.labelSchemaType.Location = new System.Drawing.Point(8, 11);
			this.labelSchemaType.Name = "labelSchemaType";
			this.labelSchemaType.Size = new System.Drawing.Size(90, 16);
			this.labelSchemaType.TabIndex = 0;
			this.labelSchemaType.Text = "Skematype:";
			// 
			// comboBoxSchemaType
			// 
			this.comboBoxSchemaType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxSchemaType.Location = new System.Drawing.Point(104, 8);
			this.comboBoxSchemaType.Name = "comboBoxSchemaType";
			this.comboBoxSchemaType.Size = new System.Drawing.Size(200, 21);
			this.comboBoxSchemaType.TabIndex = 1;
			// 
			// chkPreserveSKSCodes
			// 
			this.chkPreserveSKSCodes.Location = new System.Drawing.Point(320, 8);
			this.chkPreserveSKSCodes.Name = "chkPreserveSKSCodes";
			this.chkPreserveSKSCodes.Size = new System.Drawing.Size(170, 21);
			this.chkPreserveSKSCodes.TabIndex = 2;
			this.chkPreserveSKSCodes.Text = "Bevar SKS-koder";
			// 
			// listView1
			// 
			this.listView1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
				| System.Windows.Forms.AnchorStyles.Left)
				| System.Windows.Forms.AnchorStyles.Right)));
			this.listView1.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
																						this.columnHeader1,
																						this.columnHeader2,
																						this.columnHeader3,
																						this.columnHeader4});
			this.listView1.FullRowSelect = true;
			this.listView1.GridLines = true;
			this.listView1.Location = new System.Drawing.Point(8, 40);
			this.listView1.Name = "listView1";
			this.listView1.Size = new System.Drawing.Size(484, 352);
			this.listView1.TabIndex = 3;
			this.listView1.View = System.Windows.Forms.View.Details;
			// 
			// columnHeader1
			// 
			this.columnHeader1.Text = "Navn";
			this.columnHeader1.Width = 180;
			// 
			// columnHeader2
			// 
			this.columnHeader2.Text = "Version";
			this.columnHeader2.Width = 130;
			// 
			// columnHeader3
			// 
			this.columnHeader3.Text = "Klinikker";
			this.columnHeader3.Width = 80;
			// 
			// columnHeader4
			// 
			this.columnHeader4.Text = "Status";
			this.columnHeader4.Width = 200;
			// 
			// odlg
			// 
			this.odlg.Filter = "Schema files (*.sd)|*.sd|All files (*.*)|*.*";
			this.odlg.Multiselect = true;
			// 
			// ctrlImportExport
			// 
			this.Controls.Add(this.labelSchemaType);
			this.Controls.Add(this.comboBoxSchemaType);
			this.Controls.Add(this.chkPreserveSKSCodes);
			this.Controls.Add(this.listView1);
			this.Name = "ctrlImportExport";
			this.Size = new System.Drawing.Size(500, 400);
			this.ResumeLayout(false);
		}
		#endregion

		private System.Windows.Forms.Label labelSchemaType;
		internal PrireRel.Controls.ComboBox comboBoxSchemaType;
		internal System.Windows.Forms.CheckBox chkPreserveSKSCodes;
		internal System.Windows.Forms.ListView listView1;
		/// <summary>
		/// Multiselect is on, so one showing can return several files through FileNames. The filter
		/// lists .sd files first.
		/// </summary>
		internal System.Windows.Forms.OpenFileDialog odlg;
		private System.Windows.Forms.ColumnHeader columnHeader1;
		private System.Windows.Forms.ColumnHeader columnHeader2;
		private System.Windows.Forms.ColumnHeader columnHeader3;
		private System.Windows.Forms.ColumnHeader columnHeader4;
		/// <summary>
		/// Stays null in the code shown, so Dispose skips it.
		/// </summary>
		private System.ComponentModel.Container components = null;
	}
}
