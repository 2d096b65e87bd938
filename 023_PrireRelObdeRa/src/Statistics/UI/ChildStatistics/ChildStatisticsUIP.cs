/*
 * Presenter for function F1502 that creates the statistics control, makes it the main control and
 * then asks the host to launch three more functions, F1503, F1504 and F1505, each into one of the
 * control's tab panels. Last, the Excel tab is removed for users who lack a given role.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Config.UI;
using log4net;
using System.Reflection;


namespace PrireRel.ObdeRa.Statistics.UI.ChildStatistics
{
	internal class ChildStatisticsUIP : BaseUIP
    {

        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        private ChildStatisticsControl ctrl;
        private GeneralConfig config = null;

        public ChildStatisticsUIP()
        {
            this.FunctionID = "F1502";
            this.FunctionName = "Statistik";

        }

        public override void startFunction()
        {
            // Starts with null arguments, which the overload below never reads.
            this.startFunction(null);
        }

        public override void startFunction(FunctionArguments args)
        {
            config = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);

            ctrl = new ChildStatisticsControl();
            this.MainControl = ctrl;

            LaunchFunctionEventAgrs eventargs;

            eventargs = new LaunchFunctionEventAgrs("F1503");
            // The launch request names this tab's panel as its viewport, so ctrl must be created
            // before any request is raised.
            eventargs.ViewPort = ctrl.panelLocalStatistics;
            this.OnFunctionLaunchRequest(this, eventargs);

            eventargs = new LaunchFunctionEventAgrs("F1504");
            eventargs.ViewPort = ctrl.panelHealthCareStatistics;
            this.OnFunctionLaunchRequest(this, eventargs);

            eventargs = new LaunchFunctionEventAgrs("F1505");
            eventargs.ViewPort = ctrl.panelCustomStatistics;
            this.OnFunctionLaunchRequest(this, eventargs);

            if (!PrireRel.Framework.Statics.TMCUser.Roles.Contains("RenmenoCareReporter"))
            {
                // The tab is found by its Name key, and F1505 has already been launched into its
                // panel before the tab is removed.
                this.ctrl.tabControl1.TabPages.Remove(ctrl.tabControl1.TabPages["tabPageCustomStatistics"]);
            }
        }
    }
}
