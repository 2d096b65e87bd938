namespace PrireRel.ObdeRa.Child.UI.BrainAndHeart
{
	/// <summary>
	/// Shows the "Hjernen &amp; Hjertet" web page of the child in a browser that fills the tab.
	/// </summary>
	public class BrainAndHeartControl : System.Windows.Forms.UserControl
	{
		internal System.Windows.Forms.WebBrowser webBrowser;

		public BrainAndHeartControl()
		{
			InitializeComponent();
		}

		private void InitializeComponent()
		{
			this.webBrowser = new System.Windows.Forms.WebBrowser();
			this.SuspendLayout();
			// 
			// webBrowser
			// 
			this.webBrowser.Dock = System.Windows.Forms.DockStyle.Fill;
			this.webBrowser.MinimumSize = new System.Drawing.Size(20, 20);
			this.webBrowser.Name = "webBrowser";
			this.webBrowser.Size = new System.Drawing.Size(800, 600);
			this.webBrowser.TabIndex = 0;
			// 
			// BrainAndHeartControl
			// 
			this.Controls.Add(this.webBrowser);
			this.Name = "BrainAndHeartControl";
			this.Size = new System.Drawing.Size(800, 600);
			this.ResumeLayout(false);
		}
	}
}
