/*
 * Shows a fixed panel with a bold "In Production" heading above a second message label.
 */
namespace PrireRel.CybeTor.Framework
{
	public class InProduction : System.Windows.Forms.UserControl
	{
		#region Constructor
		public InProduction()
		{
			InitializeComponent();
		}
		#endregion Constructor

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

		private void InitializeComponent()
		{
            this.lbllabel1 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.pnlpanel1 = new System.Windows.Forms.Panel();
            this.pnlpanel1.SuspendLayout();
            this.SuspendLayout();
            //
            // lbllabel1
            //
            this.lbllabel1.BackColor = System.Drawing.Color.FromArgb(225, 240, 253);
            this.lbllabel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.lbllabel1.Font = new System.Drawing.Font("Tahoma", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lbllabel1.ForeColor = System.Drawing.Color.FromArgb(9, 49, 93);
            this.lbllabel1.Location = new System.Drawing.Point(0, 78);
            this.lbllabel1.Name = "lbllabel1";
            this.lbllabel1.Size = new System.Drawing.Size(430, 144);
            this.lbllabel1.TabIndex = 0;
            this.lbllabel1.Text = "label1";
            this.lbllabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            //
            // label1
            //
            this.label1.BackColor = System.Drawing.Color.FromArgb(225, 240, 253);
            this.label1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.label1.Font = new System.Drawing.Font("Tahoma", 20.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.FromArgb(9, 49, 93);
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(430, 78);
            this.label1.TabIndex = 0;
            this.label1.Text = "In Production";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            //
            // pnlpanel1
            //
            this.pnlpanel1.BackColor = System.Drawing.Color.FromArgb(225, 240, 253);
            this.pnlpanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlpanel1.Controls.Add(this.label1);
            this.pnlpanel1.Controls.Add(this.lbllabel1);
            this.pnlpanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlpanel1.Location = new System.Drawing.Point(0, 0);
            this.pnlpanel1.Name = "pnlpanel1";
            this.pnlpanel1.Size = new System.Drawing.Size(432, 224);
            this.pnlpanel1.TabIndex = 1;
            //
            // InProduction
            //
            this.Controls.Add(this.pnlpanel1);
            this.Name = "InProduction";
            this.Size = new System.Drawing.Size(432, 224);
            this.pnlpanel1.ResumeLayout(false);
            this.ResumeLayout(false);

		}
        #region Class Members
        /// <summary>
        /// Internal so code in the same assembly can replace the placeholder "label1" text.
        /// </summary>
        internal System.Windows.Forms.Label lbllabel1;
        internal System.Windows.Forms.Label label1;
        private System.Windows.Forms.Panel pnlpanel1;
        private System.ComponentModel.Container components = null;
        #endregion Class members
    }
}
