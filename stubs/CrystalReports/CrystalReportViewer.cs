// Stand-in for the Crystal Reports runtime (CrystalDecisions.Windows.Forms): the report viewer
// control of 024's PrinterSelector and 031's PrinterPreview.
using System.Drawing;
using System.Windows.Forms;

namespace CrystalDecisions.Windows.Forms
{
    /// <summary>
    /// A plain panel that holds the report it is given and shows its name, as no page is rendered.
    /// </summary>
    public class CrystalReportViewer : Control
    {
        private object reportSource;

        public CrystalReportViewer()
        {
            BackColor = SystemColors.AppWorkspace;
        }

        public object ReportSource
        {
            get { return reportSource; }
            set
            {
                reportSource = value;
                CrystalDecisions.CrystalReports.Engine.ReportDocument report = value as CrystalDecisions.CrystalReports.Engine.ReportDocument;
                Text = report != null ? report.Name : string.Empty;
                Invalidate();
            }
        }

        public int ActiveViewIndex { get; set; }
        public bool DisplayBackgroundEdge { get; set; }
        public bool ShowCloseButton { get; set; }
        public bool ShowExportButton { get; set; }
        public bool ShowGotoPageButton { get; set; }
        public bool ShowGroupTreeButton { get; set; }
        public bool ShowRefreshButton { get; set; }
        public bool ShowTextSearchButton { get; set; }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
        }
    }
}
