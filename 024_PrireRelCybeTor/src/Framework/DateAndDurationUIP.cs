/*
 * Runs an application-modal dialog that asks for a start date and a duration and reports the
 * duration in seconds. startFunction builds a DateAndDurationControl, subscribes to its three
 * events and then seeds it with 5 minutes, whose change events flow back into DurationChanged and
 * DurationUnitsChanged. Those handlers keep _duration and _durationUnit current and enable Ok only
 * while both are valid. Ok converts the pair to seconds and ReturnResults sends Date and Duration
 * as Successful; cancel sends the same keys as Canceled.
 */
namespace PrireRel.CybeTor.Framework
{
    public class DateAndDurationUIP : ToolContextUIPBase
    {

        #region private Member variables
        private DateAndDurationControl _ctrl;
        private CommandBase _ok;
        private int _duration = 0;
        /// <summary>
        /// Starts as today and changes only when the calendar raises DateSelected, so Ok without
        /// picking a date returns today.
        /// </summary>
        private System.DateTime _startDate;
        private DateAndDurationControl.DurationUnit _durationUnit;
        /// <summary>
        /// Seconds, set only in OkClicked, so a cancel report carries 0 unless Ok ran before.
        /// </summary>
        private long _calculatedDuration;
        #endregion private Member Variables

        #region Constructor
        /// <summary>
        /// Constructor to this one.
        /// </summary>
        public DateAndDurationUIP() : base()
        {
            this.FunctionID = "M565";
            this.FunctionName = "Dato og varighed";
            this._ctrl = null;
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
            // No completion event is raised unless the caller asked for a callback.
            if (this.IsCallbackRequired == true)
            {
                FunctionCompleteEventArgs fc   = new FunctionCompleteEventArgs();
                fc.CompletionStatus = status;
                fc.ReturnValues["Date"]       = this._startDate;
                fc.ReturnValues["Duration"]   = this._calculatedDuration;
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
            this._ctrl = new DateAndDurationControl();
            this._ctrl._dateSet += new System.EventHandler(this.StartingDateChanged);
            this._ctrl._durationSet += new System.EventHandler(this.DurationChanged);
            this._ctrl._durationUnitSet += new System.EventHandler(this.DurationUnitsChanged);
            MainControl = this._ctrl;

            this.MenuItemOK = null;
            this.MenuItemApply = null;
            this.setWrappingContext(enumUIPContext.Tool);
            this._ok = new CommandBase("&Ok");
            // Stays disabled until the handlers see a positive duration and a known unit.
            this._ok.Enabled = false;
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
            // Must follow the subscriptions and the creation of _ok: the events it raises run
            // DurationChanged and DurationUnitsChanged, which set _duration to 5 and _durationUnit
            // to Minutes and then enable Ok.
            this._ctrl.SetDefaultValues(5, DateAndDurationControl.DurationUnit.Minutes);
        }

        private void OkClicked(object sender, System.EventArgs e)
        {
            // Example: 3 Hours gives 3*60*60 = 10800; the largest possible input, 999 Weeks, gives
            // 604195200, which still fits in int before being stored as long.
            switch (this._durationUnit)
            {
                case DateAndDurationControl.DurationUnit.Minutes:
                    this._calculatedDuration = this._duration * 60;
                    break;
                case DateAndDurationControl.DurationUnit.Hours:
                    this._calculatedDuration = this._duration * 60 * 60;
                    break;
                case DateAndDurationControl.DurationUnit.Days:
                    this._calculatedDuration = this._duration * 60 * 60 * 24;
                    break;
                case DateAndDurationControl.DurationUnit.Weeks:
                    this._calculatedDuration = this._duration * 60 * 60 * 24 * 7;
                    break;
                // Unknown reports a duration of 0.
                default:
                    this._calculatedDuration = 0;
                    break;
            }
            // Return back the results to the caller.
            this.ReturnResults(enumFunctionCompletionStatus.Successful);
            this.Close();
        }
        private void AnnullerClicked(object sender, System.EventArgs e)
        {
            // Return back the results to the caller.
            this.ReturnResults(enumFunctionCompletionStatus.Canceled);
            this.Close();
        }

        private void StartingDateChanged(object sender, System.EventArgs e)
        {
            // sender is the MonthCalendar forwarded unchanged by DateAndDurationControl.
            System.Windows.Forms.MonthCalendar mc = (System.Windows.Forms.MonthCalendar)sender;
            this._startDate = mc.SelectionStart;
        }
        private void DurationChanged(object sender, System.EventArgs e)
        {
            PrireRel.Controls.TextBox durationTB = (PrireRel.Controls.TextBox)sender;
            // The error mark is cleared first and set again only on the failing branches below.
            _ctrl.SetErrorFlag(false);
            try
            {
                // Empty or non-numeric text throws and takes the catch path; "0" or "-5" take the
                // else branch.
                this._duration = System.Convert.ToInt32(durationTB.Text);
                if (this._duration > 0)
                {
                    // This only tries to enable Ok, since the unit may still be Unknown.
                    this.TryEnablingOkButton();

                }
                else
                {
                    this._duration = 0;
                    this.DisableOkButton();
                    _ctrl.SetErrorFlag(true);
                }
            }
            catch
            {
                this._duration = 0;
                this.DisableOkButton();
                _ctrl.SetErrorFlag(true);
            }
        }
        private void DurationUnitsChanged(object sender, System.EventArgs e)
        {
            PrireRel.Controls.ComboBox durationCB = (PrireRel.Controls.ComboBox)sender;
            // The cast relies on the list order set up in DateAndDurationControl.
            this._durationUnit = (DateAndDurationControl.DurationUnit)(durationCB.SelectedIndex);
            if (this._durationUnit == DateAndDurationControl.DurationUnit.Unknown)
            {
                this.DisableOkButton();
            }
            else
            {
                this.TryEnablingOkButton();
            }
        }

        private void DisableOkButton()
        {
            this._ok.Enabled = false;
        }
        private void TryEnablingOkButton()
        {
            // Both values are checked because each handler knows only the value it just changed.
            if (this._duration > 0 && this._durationUnit != DateAndDurationControl.DurationUnit.Unknown)
            {
                this._ok.Enabled = true;
            }
        }
        #endregion
    }
}
