/*
 * Placeholder function for features not yet built. It must be started with a "reqid" argument and
 * shows that ID in an InProduction control. Only its OK command remains, and OK closes it.
 */
using System;

namespace PrireRel.CybeTor.Framework
{
    public class InProductionUIP : ToolContextUIPBase
    {
        public InProductionUIP()
        {
            this.FunctionID = "INPROD";
            this.FunctionName = "In Production Place Holder";
        }

        public override void startFunction()
        {
            // Starting without arguments is rejected, because the request ID is required.
            throw new NotSupportedException();
        }

        public override void startFunction(FunctionArguments args)
        {
            // The value under "reqid" is cast to string, so a value of another type throws
            // InvalidCastException.
            if (!args.Contains("reqid")) throw new Exception("Expected parametere not found.");
            string reqid = (string)args["reqid"];

            // Apply and Cancel are cleared so that only OK is offered.
            this.MenuItemApply = null;
            this.MenuItemCancel = null;
            this.MenuItemOK.Click += new EventHandler(OK_Click);

            InProduction ctrl = new InProduction();
            ctrl.TabStop = false;
            ctrl.label1.Text = reqid + ": Under udarbejdelse";
            ctrl.lbllabel1.Text = String.Format("Funktion {0} er stadig under udarbejdelse.", reqid);
            this.MainControl = ctrl;
        }

        void OK_Click(object sender, EventArgs e)
        {
            this.Close();
        }

    } //end main
}
