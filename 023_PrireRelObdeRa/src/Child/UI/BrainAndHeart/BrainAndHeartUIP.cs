/*
 * Shows a web page for one child in the control's browser. startFunction requires a "childObject"
 * argument and reads the "url" item of the "BrainAndHeart" keyword. It replaces every "{cpr}" in
 * that url with the child's Cpr and navigates the browser to the result. If the keyword or its url
 * is missing, a message box appears and no page is loaded.
 */
using System.Reflection;
using log4net;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Framework;
using System;
using PrireRel.ObdeRa.Data;
using System.Windows.Forms;
using PrireRel.General;

namespace PrireRel.ObdeRa.Child.UI.BrainAndHeart
{
    public class BrainAndHeartUIP : BaseUIP
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        BrainAndHeartControl ctrl;
        private ChildObject child;

        private static GeneralConfig generalConfig;
        private string url;

        public BrainAndHeartUIP()
        {
            this.FunctionID = "F72400";
            this.FunctionName = "BrainAndHeart";
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        public override void startFunction(PrireRel.ObdeRa.Framework.FunctionArguments args)
        {
            generalConfig = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);

            // The control becomes MainControl before the argument check, so it is already set when
            // the missing-child exception is thrown.
            this.ctrl = new BrainAndHeartControl();
            this.MainControl = this.ctrl;

            if (args != null && args.Contains("childObject"))
            {
                this.child = (ChildObject)args["childObject"];
            }
            else
            {
                throw new System.InvalidOperationException("ChildObject required");
            }
            Keyword keyword = DataManagerFactory.keywordManager.GetKeyword("BrainAndHeart");
            if (keyword != null)
            {
                url = keyword.GetItemValue("url");
            }
            // This covers both an absent keyword, where url stays null, and an empty url item.
            if (string.IsNullOrEmpty(url))
            {
                MessageBox.Show(string.Format("Nøgleordsopsætningen til Hjernen & Hjertet er ikke komplet. Der skal være url under nøgleordet '{0}'.", "BrainAndHeart"), "BrainAndHeart");
                return;
            }
            if (url.Contains("{cpr}"))
            {
                url = url.Replace("{cpr}", child.Cpr);
            }
            log.DebugFormat("Calculated url={0}", url);
            // Script errors on the loaded page are suppressed so they raise no dialogs.
            ctrl.webBrowser.ScriptErrorsSuppressed = true;
            ctrl.webBrowser.Url = new System.Uri(url);
        }
    }
}
