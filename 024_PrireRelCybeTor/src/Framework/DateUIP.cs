/*
 * Runs an application-modal dialog that asks only for a date and reports it under the "Date" key.
 * startFunction builds a DateControl and keeps _startDate in step with it through
 * StartingDateChanged; Ok reports Successful and closes. Cancel closes without calling
 * ReturnResults, so the caller gets no completion event on that path.
 */
namespace PrireRel.CybeTor.Framework
{
    public class DateUIP : ToolContextUIPBase
    {

        #region private Member variables
        private DateControl _ctrl;
        private CommandBase _ok;
        private System.DateTime _startDate;
        #endregion private Member Variables

        #region Constructor
        /// <summary>
        /// Constructor to this one.
        /// </summary>
        public DateUIP() : base()
        {
            this.FunctionID = "M9000";
            this.FunctionName = "Ændringsdato";
            this._ctrl = null;
            // Ok is enabled from the start, so confirming without touching the calendar returns
            // today.
            this._startDate = System.DateTime.Today;
        }
        #endregion Constructor

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);
            this.startFunction();
        }

        private void ReturnResults(enumFunctionCompletionStatus status)
        {
            // Nothing is raised unless the caller asked for a callback.
            if (this.IsCallbackRequired == true)
            {
                FunctionCompleteEventArgs fc = new FunctionCompleteEventArgs();
                fc.CompletionStatus = status;
                fc.ReturnValues["Date"] = this._startDate;
                this.OnFunctionCompletion(this, fc);
            }

        }

        public override bool QueryClose()
        {
            return true;
        }

        #region Overriding abstract functions in UIPBase
        public override void OnUIPActivated()
        {
        }


        public override void startFunction()
        {
            this.setModalLevel(enumWindowModal.Application);
            this._ctrl = new DateControl();
            this._ctrl._dateSet += new System.EventHandler(this.StartingDateChanged);
            MainControl = this._ctrl;

            this.MenuItemOK = null;
            this.MenuItemApply = null;
            this.setWrappingContext(enumUIPContext.Tool);
            this._ok = new CommandBase("&Ok");
            // There is nothing to validate here, so Ok starts enabled.
            this._ok.Enabled = true;
            this._ok.TabIndex = 50;
            this._ok.TabStop = true;
            this._ok.Click += new System.EventHandler(this.OkClicked);
            this.AddDynamicMenuItem(this._ok);
            this.MenuItemEnterKey = this._ok;

            this.MenuItemCancel.Text = "&Annuller";
            this.MenuItemCancel.Enabled = true;
            this.MenuItemCancel.TabIndex = 51;
            this.MenuItemCancel.TabStop = true;
            this.MenuItemCancel.Click += new System.EventHandler(this.AnnullerClicked);
        }

        private void OkClicked(object sender, System.EventArgs e)
        {
            // Return back the results to the caller.
            this.ReturnResults(enumFunctionCompletionStatus.Successful);
            this.Close();
        }
        private void AnnullerClicked(object sender, System.EventArgs e)
        {
            this.Close();
        }

        private void StartingDateChanged(object sender, System.EventArgs e)
        {
            // DateControl forwards both DateSelected and DateChanged, so this may run more than
            // once for one pick; each call just overwrites _startDate.
            System.Windows.Forms.MonthCalendar mc = (System.Windows.Forms.MonthCalendar)sender;
            this._startDate = mc.SelectionStart;
        }
        #endregion
    }
}
