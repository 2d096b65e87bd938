using System.Data;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;
using CrystalDecisions.Windows.Forms;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Statistics.UI.HealthcareStatistics
{
    /// <summary>
    /// Shows a statistics report (F1550) in the caller's panel: the report template named by
    /// "reportFileName" filled with "dataSet", in a report viewer.
    /// </summary>
    internal class StatisticsReportUIP : BaseUIP
    {
        public StatisticsReportUIP()
        {
            FunctionID = "F1550";
            FunctionName = "Rapport";
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        public override void startFunction(FunctionArguments args)
        {
            ReportDocument report = new ReportDocument();
            report.Load((string)args["reportFileName"], OpenReportMethod.OpenReportByTempCopy);
            report.SetDataSource((DataSet)args["dataSet"]);

            UserControl ctrl = new UserControl();
            ctrl.Controls.Add(new CrystalReportViewer { Dock = DockStyle.Fill, ReportSource = report });
            MainControl = ctrl;
        }
    }
}
