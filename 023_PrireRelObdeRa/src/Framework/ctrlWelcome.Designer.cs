using System.ComponentModel;
using System.Drawing;

using System.Windows.Forms;
using PrireRel.ObdeRa.Controls;


namespace PrireRel.ObdeRa.Framework
{
    /// <summary>
    /// Summary description for ctrlWelcome.
    /// </summary>
    public class ctrlWelcome : System.Windows.Forms.UserControl
    {
        private PrireRel.ObdeRa.Controls.Label  label1;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components;

		public ctrlWelcome()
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
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() {
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.SuspendLayout();
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
			this.label1.Dock = System.Windows.Forms.DockStyle.Top;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(726, 200);
            this.label1.TabIndex = 1;
			this.label1.Text = "Velkommen til " + Application.ProductName + ". Du kan vælge fra menuen i venstre side, eller fra menuerne i toppen. ";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // ctrlWelcome
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(label1);
			
            this.Name = "ctrlWelcome";
            this.Size = new System.Drawing.Size(726, 398);
            this.ResumeLayout(false);

		}
		#endregion
    }
}
