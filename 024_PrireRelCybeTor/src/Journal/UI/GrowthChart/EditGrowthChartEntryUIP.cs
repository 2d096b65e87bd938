/*
 * Hosts the edit dialog for one growth-chart measurement inside the tool framework. Both
 * startFunction overloads create the edit control and wire the OK and Cancel menu items. The
 * overload with arguments also hands the control the data object passed under the
 * "growthChartDataObject" key. OK ends the function as successful and returns the control's object
 * under that same key; Cancel ends it as canceled with no arguments.
 */
#region Using

using System;
using PrireRel.CybeTor.Framework;

#endregion

namespace PrireRel.CybeTor.Journal.UI.GrowthChart
{
    /// <summary>
    /// Summary description for EditGrowthChartEntryUIP.
    /// </summary>
    public class EditGrowthChartEntryUIP:ToolContextUIPBase
    {
        //usercontrol
        private ctrlEditGrowthChartEntry ctrl;



        public EditGrowthChartEntryUIP()
        {
            this.FunctionID="M4016_1";
            this.FunctionName="Edit ";


        }

        public override void startFunction()
        {
            base.startFunction ();
            InitUIP();
        }

        private void InitUIP()
        {
            ctrl=new ctrlEditGrowthChartEntry();
            this.MainControl=ctrl;

            // The Apply item is cleared, so OK and Cancel are the only menu items wired here.
            this.MenuItemApply=null;
            this.MenuItemCancel.Click+=new EventHandler(OnCancelClick);


            this.MenuItemOK.Click+=new EventHandler(OnOKClick);
        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction (args);
            InitUIP();

            if(args!=null && args.Contains("growthChartDataObject"))
            {
                ctrl.GrowthChartObject=(ChartGenerators.GrowthChartDataObject)args["growthChartDataObject"];
            }
        }

        private void OnOKClick(object sender, System.EventArgs e)
        {
            FunctionArguments args=new FunctionArguments();
            // The key matches the one read in startFunction, so the caller reads the edited object
            // back the same way it passed it in.
            args["growthChartDataObject"]=ctrl.GrowthChartObject;
            FunctionCompleteEventArgs ce=new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Successful,args);

            base.OnFunctionCompletion(this,ce);
        }

        private void OnCancelClick(object sender, System.EventArgs e)
        {
            FunctionCompleteEventArgs ce=new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Canceled);

            OnFunctionCompletion(this,ce);
        }

    }
}
