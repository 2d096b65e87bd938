namespace PrireRel.ObdeRa.Child.UI.Infants
{
	using PrireRel.ObdeRa.Controls;

	public partial class ctrlInfants : System.Windows.Forms.UserControl
	{
		internal GroupBox GroupBoxMenu;

		internal GroupBox groupBoxContent;

		internal System.Windows.Forms.Panel panelContent;

		internal System.Windows.Forms.ListBox listBoxMenu;

		private System.ComponentModel.Container components;

		public ctrlInfants()
		{
			this.InitializeComponent();
			this.init();
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && this.components != null)
			{
				this.components.Dispose();
			}
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			this.GroupBoxMenu = new GroupBox();
			this.listBoxMenu = new System.Windows.Forms.ListBox();
			this.groupBoxContent = new GroupBox();
			this.panelContent = new System.Windows.Forms.Panel();
			this.GroupBoxMenu.SuspendLayout();
			this.groupBoxContent.SuspendLayout();
			base.SuspendLayout();
			this.GroupBoxMenu.BackColor = System.Drawing.Color.FromArgb(245, 254, 247);
			this.GroupBoxMenu.Controls.Add(this.listBoxMenu);
			this.GroupBoxMenu.Dock = System.Windows.Forms.DockStyle.Left;
			this.GroupBoxMenu.Location = new System.Drawing.Point(0, 0);
			this.GroupBoxMenu.Name = "GroupBoxMenu";
			this.GroupBoxMenu.Size = new System.Drawing.Size(168, 632);
			this.GroupBoxMenu.TabIndex = 5;
			this.GroupBoxMenu.TabStop = false;
			this.GroupBoxMenu.Text = "Hjemmebesøg";
			this.listBoxMenu.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left);
			this.listBoxMenu.Location = new System.Drawing.Point(4, 23);
			this.listBoxMenu.Name = "listBoxMenu";
			this.listBoxMenu.Size = new System.Drawing.Size(160, 602);
			this.listBoxMenu.TabIndex = 1;
			this.groupBoxContent.BackColor = System.Drawing.Color.FromArgb(242, 248, 253);
			this.groupBoxContent.Controls.Add(this.panelContent);
			this.groupBoxContent.Dock = System.Windows.Forms.DockStyle.Fill;
			this.groupBoxContent.Location = new System.Drawing.Point(168, 0);
			this.groupBoxContent.Name = "groupBoxContent";
			this.groupBoxContent.Size = new System.Drawing.Size(672, 632);
			this.groupBoxContent.TabIndex = 6;
			this.groupBoxContent.TabStop = false;
			this.panelContent.BackColor = System.Drawing.Color.White;
			this.panelContent.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelContent.Location = new System.Drawing.Point(4, 19);
			this.panelContent.Name = "panelContent";
			this.panelContent.Size = new System.Drawing.Size(664, 607);
			this.panelContent.TabIndex = 0;
			this.BackColor = System.Drawing.Color.White;
			this.Controls.Add(this.groupBoxContent);
			this.Controls.Add(this.GroupBoxMenu);
			base.Name = "ctrlInfants";
			base.Size = new System.Drawing.Size(840, 632);
			this.GroupBoxMenu.ResumeLayout(false);
			this.groupBoxContent.ResumeLayout(false);
			base.ResumeLayout(false);
		}
	}
}
