/*
 * Builds a date-and-duration picker from a month calendar, a duration text box and a unit
 * drop-down, and passes each of their change events on unchanged through its own public events.
 * The control keeps no chosen values and checks nothing itself: a host subscribes, reads values
 * from the sender, and calls SetErrorFlag and SetDefaultValues back.
 */
namespace PrireRel.CybeTor.Framework
{
    public class DateAndDurationControl : System.Windows.Forms.UserControl
    {
        #region CallBack Events from UI Element
        // These events are to be called by the using class when required.
        public event System.EventHandler _durationSet;
        public event System.EventHandler _durationUnitSet;
        public event System.EventHandler _dateSet;
        #endregion
        #region private Member Variable
        private PrireRel.Controls.TextBox _periodTB;
        private PrireRel.Controls.ComboBox _durationUnitCB;
        private System.Windows.Forms.MonthCalendar _monthCalendarCtrl;
        private PrireRel.Controls.Panel calendarPanel;
        private PrireRel.Controls.Label durationLabel;
        private System.Windows.Forms.ErrorProvider _durationErrorProvider;
        private System.ComponentModel.IContainer components;
        #endregion

        #region Enumeration type DurationUnit
        /// <summary>
        /// Each member's number is the index of its entry in the list built in the constructor, so
        /// Unknown (0) is the blank entry and Weeks (4) is the last one.
        /// </summary>
        internal enum DurationUnit
        {
            Unknown,
            Minutes,
            Hours,
            Days,
            Weeks,
        }
        #endregion

        #region Constructor
        /// <summary>
        /// Constructor of the DateAndDurationControl.
        /// It fills the list of duration units.
        /// </summary>
        public DateAndDurationControl()
        {
            InitializeComponent();
            // The blank first entry maps to DurationUnit.Unknown; reordering or inserting entries
            // breaks the index-to-enum casts in SetDefaultValues and DateAndDurationUIP.
            System.Collections.ArrayList durationUnits = new System.Collections.ArrayList();
            durationUnits.Add("");
            durationUnits.Add("Minutter");
            durationUnits.Add("Timer");
            durationUnits.Add("Dage");
            durationUnits.Add("Uger");
            // Any SelectedIndexChanged raised while binding finds no subscriber to
            // _durationUnitSet yet, so nothing is forwarded.
            this._durationUnitCB.DataSource = durationUnits;
        }
        #endregion

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                // components owns the ErrorProvider created with it in InitializeComponent, so
                // disposing it also disposes the provider.
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The duration box accepts at most three characters, so typed durations reach at most 999;
        /// only the calendar's DateSelected event is hooked here.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this._monthCalendarCtrl = new System.Windows.Forms.MonthCalendar();
            this._periodTB = new PrireRel.Controls.TextBox();
            this._durationUnitCB = new PrireRel.Controls.ComboBox();
            this.calendarPanel = new PrireRel.Controls.Panel();
            this.durationLabel = new PrireRel.Controls.Label();
            this._durationErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            this.calendarPanel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this._durationErrorProvider)).BeginInit();
            this.SuspendLayout();
            //
            // _monthCalendarCtrl
            //
            this._monthCalendarCtrl.BackColor = System.Drawing.Color.FromArgb(231, 243, 255);
            this._monthCalendarCtrl.Dock = System.Windows.Forms.DockStyle.Fill;
            this._monthCalendarCtrl.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this._monthCalendarCtrl.Location = new System.Drawing.Point(1, 1);
            this._monthCalendarCtrl.Name = "_monthCalendarCtrl";
            this._monthCalendarCtrl.ShowToday = false;
            this._monthCalendarCtrl.TabIndex = 0;
            this._monthCalendarCtrl.TitleBackColor = System.Drawing.Color.FromArgb(55, 188, 254);
            this._monthCalendarCtrl.TitleForeColor = System.Drawing.Color.Black;
            this._monthCalendarCtrl.DateSelected += new System.Windows.Forms.DateRangeEventHandler(this.OnDateSelected);
            //
            // _periodTB
            //
            this._periodTB.Font = new System.Drawing.Font("Verdana", 8F);
            this._periodTB.ForeColor = System.Drawing.Color.Black;
            this._periodTB.Location = new System.Drawing.Point(10, 194);
            this._periodTB.MaxLength = 3;
            this._periodTB.Name = "_periodTB";
            this._periodTB.Size = new System.Drawing.Size(64, 20);
            this._periodTB.TabIndex = 10;
            this._periodTB.TextChanged += new System.EventHandler(this.OnDurationTextChange);
            //
            // _durationUnitCB
            //
            this._durationUnitCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this._durationUnitCB.Font = new System.Drawing.Font("Verdana", 8F);
            this._durationUnitCB.Location = new System.Drawing.Point(96, 194);
            this._durationUnitCB.Name = "_durationUnitCB";
            this._durationUnitCB.Size = new System.Drawing.Size(108, 21);
            this._durationUnitCB.TabIndex = 20;
            this._durationUnitCB.SelectedIndexChanged += new System.EventHandler(this.OnDurationUnitsChange);
            //
            // calendarPanel
            //
            this.calendarPanel.BorderColor = System.Drawing.Color.FromArgb(55, 188, 254);
            this.calendarPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.calendarPanel.BorderWidth = 2;
            this.calendarPanel.Controls.Add(this._monthCalendarCtrl);
            this.calendarPanel.Location = new System.Drawing.Point(10, 8);
            this.calendarPanel.Name = "calendarPanel";
            this.calendarPanel.Padding = new System.Windows.Forms.Padding(1);
            this.calendarPanel.Size = new System.Drawing.Size(194, 158);
            this.calendarPanel.TabIndex = 3;
            //
            // durationLabel
            //
            this.durationLabel.BackColor = System.Drawing.Color.Transparent;
            this.durationLabel.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.durationLabel.Location = new System.Drawing.Point(10, 174);
            this.durationLabel.Name = "durationLabel";
            this.durationLabel.Size = new System.Drawing.Size(52, 20);
            this.durationLabel.TabIndex = 4;
            this.durationLabel.Text = "Varighed";
            this.durationLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            //
            // _durationErrorProvider
            //
            this._durationErrorProvider.ContainerControl = this;
            //
            // DateAndDurationControl
            //
            this.Controls.Add(this.durationLabel);
            this.Controls.Add(this.calendarPanel);
            this.Controls.Add(this._durationUnitCB);
            this.Controls.Add(this._periodTB);
            this.Name = "DateAndDurationControl";
            this.Size = new System.Drawing.Size(206, 220);
            this.calendarPanel.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this._durationErrorProvider)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        /// <summary>
        /// This function is the callback for OnTextChange for the duration.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void OnDurationTextChange(object sender, System.EventArgs e)
        {
            // The text box itself is sent as sender so the subscriber can read its Text.
            if (_durationSet != null)
            {
                _durationSet(sender, e);
            }
        }
        /// <summary>
        /// This function is the selection change callback for the Duration Units.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void OnDurationUnitsChange(object sender, System.EventArgs e)
        {
            if (_durationUnitSet != null)
            {
                _durationUnitSet(sender, e);
            }
        }
        /// <summary>
        /// This function is the callback for the date selection.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void OnDateSelected(object sender, System.Windows.Forms.DateRangeEventArgs e)
        {
            if (_dateSet != null)
            {
                _dateSet(sender, e);
            }
        }

        /// <summary>
        /// This function is to be called by the using class if it requires
        /// to check the error state of the given data.
        /// </summary>
        /// <param name="state"></param>
        public void SetErrorFlag(bool state)
        {
            // An empty message clears the error icon on the duration box; any other text shows it.
            if (state == true)
            {
                _durationErrorProvider.SetError(_periodTB, "Invalid varighed");
            }
            else
            {
                _durationErrorProvider.SetError(_periodTB, "");
            }

        }

        /// <summary>
        /// This function is a utility to set the values at startup.
        /// </summary>
        /// <param name="duration"></param>
        /// <param name="durationUnit"></param>
        internal void SetDefaultValues(int duration, DurationUnit durationUnit)
        {
            // These assignments raise the same change events a user edit would, so subscribers see
            // the defaults; (5, Minutes) puts "5" in the box and selects index 1.
            this._periodTB.Text = duration.ToString();
            this._durationUnitCB.SelectedIndex = (int)durationUnit;
        }
    }
}
