/*
 * Builds the MedCom module's main screen. startFunction creates the main control, then asks the
 * host through OnFunctionLaunchRequest to launch two functions, F80010 and F80030, each into its
 * own panel of that control, and enables the control last.
 */
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.MedCom.UI
{
    /// <summary>
    /// User interface provider for the MedCom module
    /// </summary>
    public class MedComMainUIP : PrireRel.ObdeRa.Framework.BaseUIP
    {
        private MedComMainControl ctrl;

        public MedComMainUIP()
        {
            FunctionID = "F80000";
            FunctionName = "MedCom";
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        /// <summary>
        /// Both overloads end here. args is never read, so the parameterless overload, which passes
        /// null, behaves the same.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            ctrl = new MedComMainControl();
            
            MainControl = ctrl;

            // messages
            LaunchFunctionEventAgrs launchArgs = new LaunchFunctionEventAgrs("F80010");
            launchArgs.ViewPort = ctrl.panelMessages;
            OnFunctionLaunchRequest(this, launchArgs);
            
            // address book
            launchArgs = new LaunchFunctionEventAgrs("F80030");
            launchArgs.ViewPort = ctrl.panelAddressBook;
            OnFunctionLaunchRequest(this, launchArgs);

            ctrl.Enabled = true;
        }
    }
}
