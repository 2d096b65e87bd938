using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel;

namespace PrireRel.ObdeRa.Controls
{
    [ToolboxItem(true)]
    [DesignTimeVisible(true)]
    public class SimpleDateTimePicker : PrireRel.Controls.SimpleDateTimePicker
    {
        /// <summary>
        /// Verdana 7, white background and the same green border as the other inputs.
        /// </summary>
        public SimpleDateTimePicker()
            : base()
        {
            this.Font = new Font("Verdana", 7.0f, FontStyle.Regular);
            this.BackColor = Color.White;
            this.BorderColor = Color.FromArgb(89, 216, 128);
        }

        /// <summary>
        /// True when the text holds a date; false while it is empty or no date.
        /// </summary>
        [Browsable(false)]
        public bool IsValid
        {
            get { return this.DateTime != System.DateTime.MinValue; }
        }
    }
}
