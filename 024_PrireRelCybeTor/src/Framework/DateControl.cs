/*
 * Wraps a bordered MonthCalendar in a user control and passes its date events on through _dateSet,
 * with the calendar as sender so a subscriber can read the selection.
 */
namespace PrireRel.CybeTor.Framework
{
    public class DateControl : System.Windows.Forms.UserControl
    {

        #region Callback members to be defined by the using class.
        public event System.EventHandler _dateSet;
        #endregion

        #region private Member Variables
        private System.Windows.Forms.MonthCalendar _monthCalendarCtrl;
        private PrireRel.Controls.Panel calendarPanel;
        /// <summary>
        /// Never assigned in InitializeComponent, so it stays null and Dispose skips it.
        /// </summary>
        private System.ComponentModel.Container components;
        #endregion

        #region Constructor

        /// <summary>
        /// Constructor of the DateControl.
        /// </summary>
        public DateControl()
        {
            InitializeComponent();
        }
        #endregion

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Both DateSelected and DateChanged go to OnDateSelected, so one pick may reach
        /// subscribers more than once.
        /// </summary>
        private void InitializeComponent()
        {
            this._monthCalendarCtrl = new System.Windows.Forms.MonthCalendar();
            this.calendarPanel = new PrireRel.Controls.Panel();
            this.calendarPanel.SuspendLayout();
            this.SuspendLayout();
            //
            // monthCalendarCtrl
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
            this._monthCalendarCtrl.DateChanged += new System.Windows.Forms.DateRangeEventHandler(this.OnDateSelected);

            this.calendarPanel.BorderColor = System.Drawing.Color.FromArgb(55, 188, 254);
            this.calendarPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.calendarPanel.BorderWidth = 2;
            this.calendarPanel.Controls.Add(this._monthCalendarCtrl);
            this.calendarPanel.DockPadding.All = 1;
            this.calendarPanel.Location = new System.Drawing.Point(10, 8);
            this.calendarPanel.Name = "calendarPanel";
            this.calendarPanel.Size = new System.Drawing.Size(194, 158);
            this.calendarPanel.TabIndex = 3;
            //
            // DateControl
            //
            this.Controls.Add(this.calendarPanel);
            this.Name = "ctrlDateDuration";
            this.Size = new System.Drawing.Size(206, 170);
            this.calendarPanel.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        /// <summary>
        /// This function is the callback for the date selection.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void OnDateSelected(object sender, System.Windows.Forms.DateRangeEventArgs e)
        {
            // MonthCalendar raises DateSelected for an explicit mouse selection. Moving the
            // selection by keyboard reaches this handler through DateChanged.
            if (_dateSet != null)
            {
                _dateSet(sender, e);
            }
        }
    }
}
