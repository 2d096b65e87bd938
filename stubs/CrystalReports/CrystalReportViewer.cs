// Stand-in for the Crystal Reports runtime (CrystalDecisions.Windows.Forms): the report viewer
// control of 024's PrinterSelector, 031's PrinterPreview and 023's report windows.
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace CrystalDecisions.Windows.Forms
{
    /// <summary>
    /// A plain panel that holds the report it is given and shows its name, as no page is rendered,
    /// and below it, where the report was given a data set, the data it would lay out: one row per
    /// field of each of its tables' rows (table, field, value).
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
                ShowData(report != null ? report.DataSource as DataSet : null);
                Invalidate();
            }
        }

        private void ShowData(DataSet data)
        {
            Controls.Clear();
            if (data == null)
            {
                return;
            }
            DataTable fields = new DataTable();
            fields.Columns.Add("Tabel");
            fields.Columns.Add("Felt");
            fields.Columns.Add("Værdi");
            foreach (DataTable table in data.Tables)
            {
                foreach (DataRow row in table.Rows)
                {
                    foreach (DataColumn column in table.Columns)
                    {
                        fields.Rows.Add(table.TableName, column.ColumnName, Convert.ToString(row[column]));
                    }
                }
            }
            Controls.Add(new DataGridView { Dock = DockStyle.Fill, DataSource = fields, ReadOnly = true, AllowUserToAddRows = false, RowHeadersVisible = false, AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill });
            Controls.Add(new Label { Dock = DockStyle.Top, Text = Text, TextAlign = ContentAlignment.MiddleCenter });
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
