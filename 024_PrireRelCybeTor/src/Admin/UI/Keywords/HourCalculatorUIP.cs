/*
 * Shows a checked list whose items stand for the bits of an integer, and returns the edited
 * integer to the caller. startFunction reads an optional int under "value" and checks item ix
 * exactly when bit ix is set. It then wires the buttons and the list's ItemCheck event. ItemCheck
 * only logs the value the list is about to hold. OK rebuilds the integer from the check states and
 * completes successfully with it under "value"; Cancel completes as Canceled with no return
 * values.
 */
using System;

using PrireRel.CybeTor.Framework;
using log4net;
using System.Reflection;

namespace PrireRel.CybeTor.Admin.UI.Keywords
{
    public class HourCalculatorUIP : PrireRel.CybeTor.Framework.ToolContextUIPBase
    {
        static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Created anew on each startFunction call and installed as MainControl; every other method
        /// reads the list through it.
        /// </summary>
        private ctrlHourCalculator ctrl;

        public HourCalculatorUIP()
        {
            this.FunctionID = "F13292";
            this.FunctionName = "Time interval beregner";

            // Set the various contexts - UIP is in a tool context.
            this.setWrappingContext(enumUIPContext.Tool);
            this.setModalLevel(enumWindowModal.Owner);
        }

        public override void startFunction()
        {
            // Passing null args keeps the start value at 0, so every item starts unchecked.
            startFunction((FunctionArguments)null);
        }

        public override bool ShowButtonsPanel
        {
            get
            {
                return false;
            }
        }

        public override void startFunction(FunctionArguments args)
        {
            // Create the control and set MainControl.
            ctrl = new ctrlHourCalculator();
            ctrl.Enabled = false;
            this.MainControl = ctrl;

            int value = 0;
            // Copy init data from payload
            if (args != null && args.Contains("value") && args["value"] != null && args["value"].GetType().Equals(typeof(int)))
            {
                value = (int)args["value"];
            }
            // This runs before the ItemCheck handler is attached, so the SetItemChecked calls here
            // never reach CheckedListBox1_ItemCheck.
            ValueToCheck(value);
            log.Debug("original value = " + value);

            // Subscribe to events from the control.
            ctrl.buttonCancel.Click += new EventHandler(buttonClose_Click);
            ctrl.buttonOk.Click += new EventHandler(buttonOk_Click);

            ctrl.CheckedListBox1.ItemCheck += new System.Windows.Forms.ItemCheckEventHandler(CheckedListBox1_ItemCheck);

            ctrl.Enabled = true;
        }

        void buttonOk_Click(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs functionCompleteEventArgs = new FunctionCompleteEventArgs();

            functionCompleteEventArgs.CompletionStatus = enumFunctionCompletionStatus.Successful;
            functionCompleteEventArgs.ReturnValues.Add("value", CheckToValue());

            OnFunctionCompletion(this, functionCompleteEventArgs);
        }
        private void CheckedListBox1_ItemCheck(object sender, System.Windows.Forms.ItemCheckEventArgs e)
        {
            int value = CheckToValue(e);
            log.Debug("new value = " + value);
        }

        private void ValueToCheck(int value)
        {
            for (int ix = 0; ix < ctrl.CheckedListBox1.Items.Count; ++ix)
            {
                // For value 5 (binary 101), items 0 and 2 are checked and item 1 is cleared; bits
                // at or above the item count are ignored.
                int check = value & (1 << ix);
                log.Debug(ix + " : " + check);
                if ((value & (1 << ix)) != 0)
                {
                    ctrl.CheckedListBox1.SetItemChecked(ix, true);
                }
                else
                {
                    ctrl.CheckedListBox1.SetItemChecked(ix, false);
                }
            }
        }

        private int CheckToValue()
        {
            return CheckToValue(null);
        }
        private int CheckToValue(System.Windows.Forms.ItemCheckEventArgs e)
        {
            int value = 0;
            for (int ix = 0; ix < ctrl.CheckedListBox1.Items.Count; ++ix)
            {
                bool b = ctrl.CheckedListBox1.GetItemChecked(ix);
                // ItemCheck fires before the list stores the new state, so GetItemChecked still
                // returns the old check for the changing item; e.NewValue supplies its pending
                // state instead. With e null, the stored states are used as they are.
                if (e != null && ix == e.Index)
                {
                    b = e.NewValue == System.Windows.Forms.CheckState.Checked;
                }
                if (b)
                    value += (1 << ix);
            }
            return value;
        }

        void buttonClose_Click(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs functionCompleteEventArgs = new FunctionCompleteEventArgs();

            functionCompleteEventArgs.CompletionStatus = enumFunctionCompletionStatus.Canceled;

            OnFunctionCompletion(this, functionCompleteEventArgs);
        }
    }
}
