/*
 * Builds a fixed 204 by 395 view with a list of twenty-four hour ranges, from "00:00 - 01:00" to
 * "23:00 - 24:00", above OK and cancel buttons. Since CheckOnClick is set, one click toggles a
 * tick. No click handlers are attached here.
 */
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Admin.UI.Keywords
{
    /// <summary>
    /// The view of the hour calculator (F13292): one ticked item per hour of the day, item ix
    /// standing for bit ix of the hour mask, and OK and cancel buttons.
    /// </summary>
    public class ctrlHourCalculator : UserControl
    {
        internal CheckedListBox CheckedListBox1;
        internal PrireRel.Controls.Button buttonOk;
        internal PrireRel.Controls.Button buttonCancel;

        public ctrlHourCalculator()
        {
            InitializeComponent();
        }

        private void InitializeComponent()
        {
            CheckedListBox1 = new CheckedListBox();
            buttonOk = new PrireRel.Controls.Button();
            buttonCancel = new PrireRel.Controls.Button();
            SuspendLayout();

            for (int hour = 0; hour < 24; ++hour)
            {
                CheckedListBox1.Items.Add(hour.ToString("00") + ":00 - " + (hour + 1).ToString("00") + ":00");
            }
            CheckedListBox1.CheckOnClick = true;
            CheckedListBox1.IntegralHeight = false;
            CheckedListBox1.Location = new Point(12, 12);
            CheckedListBox1.Size = new Size(180, 340);
            CheckedListBox1.Name = "CheckedListBox1";
            CheckedListBox1.TabIndex = 0;

            buttonOk.Location = new Point(36, 362);
            buttonOk.Size = new Size(75, 23);
            buttonOk.Text = "&OK";
            buttonOk.Name = "buttonOk";
            buttonOk.TabIndex = 1;

            buttonCancel.Location = new Point(117, 362);
            buttonCancel.Size = new Size(75, 23);
            buttonCancel.Text = "&Annuller";
            buttonCancel.Name = "buttonCancel";
            buttonCancel.TabIndex = 2;

            Controls.AddRange(new Control[] { CheckedListBox1, buttonOk, buttonCancel });
            BackColor = Color.FromArgb(242, 248, 253);
            Name = "ctrlHourCalculator";
            Size = new Size(204, 395);
            ResumeLayout(false);
        }
    }
}
