/*
 * Paints the hour ruler beside the calendar grid, taking row positions from the owning
 * ControlCalendar rather than working out its own layout. OnPaint walks Cal.MinutePixels in steps
 * of DrawMinuteInterval. It shades hour rows grey and the other rows white, draws a grid line on
 * each, and then labels each hour row with a two-digit hour counted up from _StartHour. The
 * calendar has to come through the ControlCalendar constructor; the parameterless one sets only
 * the designer size.
 */
namespace PrireRel.Calendar
{
    using System;
    using System.Collections;
    using System.Drawing;
    using System.Windows.Forms;
    using PrireRel.Controls;
    public class ControlTimeLine : ControlWithDoubleBuffer
    {
        public Font TimeLineHourFont;
        private ControlCalendar Cal;
        private System.ComponentModel.IContainer components = null;
        private int TopOffSet = 0;

        public ControlTimeLine()
        {
            this.InitializeComponent();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        [System.Diagnostics.DebuggerStepThrough]
        private void InitializeComponent()
        {
            this.Name = "ControlTimeLine";
            this.Size = new System.Drawing.Size(64, 0x1f8);
        }

        public ControlTimeLine(ControlCalendar Calendar)
        {
            this.Cal = Calendar;
            // Only this constructor sets the calendar reference and the 32-pixel top offset, and
            // it does not call InitializeComponent.
            this.TopOffSet = 0x20;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Graphics graphics = base.Graphics();
            int x = 0;
            if (TimeLineHourFont == null)
            {
                // The font size follows the control width: the designer width of 64 gives 64/2+1 =
                // 33 points. The font is created once and kept, so later width changes do not
                // resize it.
                TimeLineHourFont = new Font("Verdana", Convert.ToSingle(Width / 2 + 1));
            }
            int colorIndex = 0;
            ArrayList hourRowTops = new ArrayList();
            int lastHourY = 0;
            int bottom = Height - TopOffSet;
            // There is nothing to draw until the calendar has built its minute-to-pixel map.
            if (Cal.MinutePixels == null)
                return;
            if (Cal.MinutePixels.Count == 0)
            {
                return;
            }
            x = 0;
            // x is a minute offset. With DrawMinuteInterval 15 it visits 0, 15, 30 and so on, and
            // the next row's top is read at x + interval.
            while (x <= (Cal.MinutePixels.Values.Count - 1))
            {
                int rowTop = Convert.ToInt32(Cal.MinutePixels[x]);
                int nextRowTop = Convert.ToInt32(Cal.MinutePixels[x + Cal.DrawMinuteInterval]);
                if ((x % Cal.DrawMinuteInterval) == 0)
                {
                    Rectangle rect = new Rectangle(0, rowTop, Width, nextRowTop - rowTop);
                    // Offsets that are multiples of 60 start an hour, so with interval 15 the rows
                    // at 0, 60 and 120 are shaded and their tops are kept for labels.
                    if ((x % 60) == 0)
                    {
                        graphics.FillRectangle(new SolidBrush(Color.FromArgb(0xf1, 0xf1, 0xf1)), rect);
                        hourRowTops.Add(rect.Y);
                        lastHourY = rect.Y;
                    }
                    else
                    {
                        graphics.FillRectangle(new SolidBrush(Color.White), rect);
                    }
                    colorIndex++;
                    if (colorIndex > Cal.ColorsUnselected.GetUpperBound(0))
                    {
                        colorIndex = 0;
                    }
                    graphics.DrawLine(Cal.PenGrid, 0, rowTop, Width, rowTop);
                }
                x += Cal.DrawMinuteInterval;
            }
            // The first recorded hour row is labelled _StartHour and each later row adds one, so a
            // start of 8 gives "08", "09" and so on.
            int hour = Cal._StartHour;
            foreach (int hourY in hourRowTops)
            {
                string s = hour.ToString();
                if (s.Length == 1)
                {
                    s = "0" + s;
                }
                // The last hour's label is raised by the font height minus one, so its text sits
                // above the line instead of below it.
                if (hourY == lastHourY)
                {
                    graphics.DrawString(s, TimeLineHourFont, Brushes.Black, new PointF(-2f, (float)((hourY - TimeLineHourFont.Height) + 1)));
                }
                else
                {
                    graphics.DrawString(s, TimeLineHourFont, Brushes.Black, new PointF(-2f, (float)hourY));
                }
                graphics.DrawLine(Pens.Black, 0, hourY, Width, hourY);
                hour++;
            }
        }
    }
}
