namespace PrireRel.Controls
{
    using System;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// A progress bar drawn by hand in one colour (ProgressBarColor), optionally with the
    /// percentage written across it.
    /// </summary>
    public class SmoothProgressBar : UserControl
    {
        public enum DrawingModes
        {
            Solid
        }

        public enum PercentageDrawingMode
        {
            None,
            Horizontal
        }

        private int _minimum = 0;
        private int _maximum = 100;
        private int _value = 0;
        private Color _progressBarColor = Color.Blue;

        public SmoothProgressBar()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true);
            Step = 1;
            DrawingMode = DrawingModes.Solid;
            PercentageMode = PercentageDrawingMode.None;
        }

        public DrawingModes DrawingMode { get; set; }

        public PercentageDrawingMode PercentageMode { get; set; }

        public int Step { get; set; }

        public int Minimum
        {
            get { return _minimum; }
            set
            {
                _minimum = value;
                if (_maximum < _minimum) _maximum = _minimum;
                if (_value < _minimum) _value = _minimum;
                Invalidate();
            }
        }

        public int Maximum
        {
            get { return _maximum; }
            set
            {
                _maximum = value;
                if (_minimum > _maximum) _minimum = _maximum;
                if (_value > _maximum) _value = _maximum;
                Invalidate();
            }
        }

        /// <summary>
        /// The progress; values outside Minimum..Maximum are held at the nearer end.
        /// </summary>
        public int Value
        {
            get { return _value; }
            set
            {
                _value = Math.Max(_minimum, Math.Min(_maximum, value));
                Invalidate();
                Update();
            }
        }

        public Color ProgressBarColor
        {
            get { return _progressBarColor; }
            set
            {
                _progressBarColor = value;
                Invalidate();
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            int range = _maximum - _minimum;
            float fraction = range <= 0 ? 0f : (float)(_value - _minimum) / range;
            Rectangle client = ClientRectangle;
            int width = (int)(client.Width * fraction);
            if (width > 0)
            {
                using (Brush brush = new SolidBrush(_progressBarColor))
                {
                    e.Graphics.FillRectangle(brush, client.X, client.Y, width, client.Height);
                }
            }
            if (PercentageMode == PercentageDrawingMode.Horizontal)
            {
                StringFormat format = new StringFormat();
                format.Alignment = StringAlignment.Center;
                format.LineAlignment = StringAlignment.Center;
                using (Brush text = new SolidBrush(ForeColor))
                {
                    e.Graphics.DrawString((int)Math.Round(fraction * 100) + "%", Font, text, client, format);
                }
            }
        }
    }
}
