namespace PrireRel.Controls
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Globalization;
    using System.Windows.Forms;

    /// <summary>
    /// A date typed as text (dd-MM-yyyy, or dd-MM-yy when FourDigitYear is false), with a border
    /// in BorderColor. DateTime is the typed date, DateTime.MinValue while the text is empty or no
    /// date; Value is the same date and falls back to today. ValueChanged is raised when the
    /// typed date changes.
    /// </summary>
    public class SimpleDateTimePicker : UserControl
    {
        private readonly System.Windows.Forms.TextBox _textBox = new System.Windows.Forms.TextBox();
        private Color _borderColor = SystemColors.ControlDark;
        private bool _fourDigitYear = true;
        private DateTime _lastDate = DateTime.MinValue;

        public event EventHandler ValueChanged;

        public SimpleDateTimePicker()
        {
            _textBox.BorderStyle = System.Windows.Forms.BorderStyle.None;
            _textBox.Location = new Point(3, 3);
            _textBox.Anchor = AnchorStyles.Left | AnchorStyles.Right | AnchorStyles.Top;
            _textBox.TextChanged += new EventHandler(OnTextChanged);
            _textBox.Leave += new EventHandler(OnTextLeave);
            Controls.Add(_textBox);
            Size = new Size(80, 20);
            _textBox.Width = Width - 6;
        }

        public Color BorderColor
        {
            get { return _borderColor; }
            set { _borderColor = value; Invalidate(); }
        }

        [DefaultValue(true)]
        public bool FourDigitYear
        {
            get { return _fourDigitYear; }
            set { _fourDigitYear = value; ShowDate(DateTime); }
        }

        /// <summary>
        /// True when the text is empty or a valid date.
        /// </summary>
        public bool CanTextParseAsDate
        {
            get { return _textBox.Text.Trim().Length == 0 || ParseText() != DateTime.MinValue; }
        }

        [Browsable(false)]
        public DateTime DateTime
        {
            get { return ParseText(); }
            set { ShowDate(value); }
        }

        [Browsable(false)]
        public DateTime Value
        {
            get
            {
                DateTime date = ParseText();
                return date == DateTime.MinValue ? DateTime.Today : date;
            }
            set { ShowDate(value); }
        }

        public override string Text
        {
            get { return _textBox.Text; }
            set { _textBox.Text = value; }
        }

        private string DateFormat
        {
            get { return _fourDigitYear ? "dd-MM-yyyy" : "dd-MM-yy"; }
        }

        private void ShowDate(DateTime date)
        {
            _textBox.Text = date == DateTime.MinValue ? "" : date.ToString(DateFormat, CultureInfo.InvariantCulture);
        }

        private DateTime ParseText()
        {
            string parseable = PrireRel.Framework.Formatter.ConvertStringToParseableDateString(_textBox.Text);
            if (parseable == "")
            {
                return DateTime.MinValue;
            }
            return DateTime.Parse(parseable, CultureInfo.InvariantCulture);
        }

        private void OnTextChanged(object sender, EventArgs e)
        {
            DateTime date = ParseText();
            if (date != _lastDate)
            {
                _lastDate = date;
                if (ValueChanged != null)
                {
                    ValueChanged(this, EventArgs.Empty);
                }
            }
        }

        private void OnTextLeave(object sender, EventArgs e)
        {
            // A valid date is shown in the standard form once the user leaves the box.
            DateTime date = ParseText();
            if (date != DateTime.MinValue)
            {
                ShowDate(date);
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            using (Pen pen = new Pen(_borderColor))
            {
                e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1);
            }
        }
    }
}
