/*
 * Lays out four captions in a 432×16 strip. They are added in reverse order, since WinForms docks
 * the last-added control first, so they dock left to right with the duration caption filling the
 * remaining width.
 */
namespace PrireRel.ObdeRa.Child.UI.HealthChart
{
	using PrireRel.ObdeRa.Controls;

	/// <summary>
	/// Column captions shown above the hospitalisation entries in the health chart. The columns
	/// have the widths of the panels of HealthChartHospitalisationEntry.
	/// </summary>
	public class HealthChartHospitalisationHeader : System.Windows.Forms.UserControl
	{
		private Label labelDiagnose;
		private Label labelSeparatedFromParents;
		private Label labelDate;
		private Label labelDuration;

		public HealthChartHospitalisationHeader()
		{
			InitializeComponent();
		}

		private void InitializeComponent()
		{
			this.labelDiagnose = new PrireRel.ObdeRa.Controls.Label();
			this.labelSeparatedFromParents = new PrireRel.ObdeRa.Controls.Label();
			this.labelDate = new PrireRel.ObdeRa.Controls.Label();
			this.labelDuration = new PrireRel.ObdeRa.Controls.Label();
			this.SuspendLayout();
			// 
			// labelDiagnose
			// 
			this.labelDiagnose.Dock = System.Windows.Forms.DockStyle.Left;
			this.labelDiagnose.Name = "labelDiagnose";
			this.labelDiagnose.Size = new System.Drawing.Size(100, 16);
			this.labelDiagnose.Text = "Diagnose";
			// 
			// labelSeparatedFromParents
			// 
			this.labelSeparatedFromParents.Dock = System.Windows.Forms.DockStyle.Left;
			this.labelSeparatedFromParents.Name = "labelSeparatedFromParents";
			this.labelSeparatedFromParents.Size = new System.Drawing.Size(170, 16);
			this.labelSeparatedFromParents.Text = "Adskillelse forældre - barn";
			// 
			// labelDate
			// 
			this.labelDate.Dock = System.Windows.Forms.DockStyle.Left;
			this.labelDate.Name = "labelDate";
			this.labelDate.Size = new System.Drawing.Size(100, 16);
			this.labelDate.Text = "Dato";
			// 
			// labelDuration
			// 
			this.labelDuration.Dock = System.Windows.Forms.DockStyle.Fill;
			this.labelDuration.Name = "labelDuration";
			this.labelDuration.Text = "Antal dage";
			// 
			// HealthChartHospitalisationHeader
			// 
			this.BackColor = System.Drawing.Color.Transparent;
			this.Controls.Add(this.labelDuration);
			this.Controls.Add(this.labelDate);
			this.Controls.Add(this.labelSeparatedFromParents);
			this.Controls.Add(this.labelDiagnose);
			this.Name = "HealthChartHospitalisationHeader";
			this.Size = new System.Drawing.Size(432, 16);
			this.ResumeLayout(false);
		}
	}
}
