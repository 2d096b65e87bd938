using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.ObdeRa.Framework;
using SolteqCare.Api.Client.Api;
using SolteqCare.Api.Client.Model;

namespace PrireRel.ObdeRa.Statistics.UI.ChildStatistics
{
    /// <summary>
    /// The reporter's statistics (F1505, the tab "Excel-statistik" of F1502, shown to users with the
    /// role RenmenoCareReporter): lists the reports that the care API makes available.
    /// </summary>
    internal class CustomStatisticsUIP : BaseUIP
    {
        public CustomStatisticsUIP()
        {
            FunctionID = "F1505";
            FunctionName = "Excel-statistik";
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        public override void startFunction(FunctionArguments args)
        {
            ListView reports = new ListView { Dock = DockStyle.Fill, View = View.Details, FullRowSelect = true };
            reports.Columns.Add("Statistik", 400);
            foreach (AvailableReport report in new ReportsApi(SolteqCareApiConfiguration.GetConfiguration()).GetReports() ?? new System.Collections.Generic.List<AvailableReport>())
            {
                reports.Items.Add(new ListViewItem(report.Translation) { Tag = report.Name });
            }

            UserControl ctrl = new UserControl();
            ctrl.Controls.Add(reports);
            MainControl = ctrl;
        }
    }
}
