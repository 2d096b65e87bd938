using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;


namespace PrireRel.CybeTor.Medicine.UI.MedicineOverview
{
	/// <summary>
	/// Summary description for ctrlMedicineOverview.
	/// </summary>
	public class ctrlMedicineOverview : System.Windows.Forms.UserControl
	{
		/// <summary>
		/// These panels are internal so the overview UIP can pass them as viewports to its child
		/// functions.
		/// </summary>
		internal PrireRel.Controls.Panel panelM160A;
		/// <summary>
		/// The bottom panel takes 370 of the 768 pixels in height. The filling panel M160A keeps
		/// the other 398.
		/// </summary>
		internal PrireRel.Controls.Panel panelM160B;

		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		#region Constructor

		/// <summary>
		/// Basic Constructor
		/// </summary>
		public ctrlMedicineOverview()
		{
			InitializeComponent();

		}

		#endregion

		#region Dispose

		/// <summary>
		/// Dispose pattern for ctrlMedicineOverview
		/// </summary>
		/// <param name="disposing"></param>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		#endregion

		#region Component Designer generated code

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.panelM160A = new PrireRel.Controls.Panel();
			this.panelM160B = new PrireRel.Controls.Panel();
			this.SuspendLayout();
			// 
			// panelM160A
			// 
			this.panelM160A.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelM160A.DockPadding.Bottom = 3;
			this.panelM160A.Location = new System.Drawing.Point(0, 0);
			this.panelM160A.Name = "panelM160A";
			this.panelM160A.Size = new System.Drawing.Size(1024, 398);
			this.panelM160A.TabIndex = 0;
			// 
			// panelM160B
			// 
			this.panelM160B.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panelM160B.Location = new System.Drawing.Point(0, 398);
			this.panelM160B.Name = "panelM160B";
			this.panelM160B.Size = new System.Drawing.Size(1024, 370);
			this.panelM160B.TabIndex = 1;
			// 
			// ctrlMedicineOverview
			// 
			this.Controls.Add(this.panelM160A);
			this.Controls.Add(this.panelM160B);
			this.Name = "ctrlMedicineOverview";
			this.Size = new System.Drawing.Size(1024, 768);
			this.ResumeLayout(false);

		}
		#endregion

	}

}//end Namespace
