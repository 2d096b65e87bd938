using System.ComponentModel;

namespace PrireRel.ObdeRa.Controls
{
    /// <summary>
    /// The child-health client's DateTimePicker, as the shared PrireRel.Controls.DateTimePicker.
    /// </summary>
    [ToolboxItem(true)]
    [DesignTimeVisible(true)]
    public class DateTimePicker : PrireRel.Controls.DateTimePicker
    {
        public DateTimePicker()
            : base()
        {
        }
    }
}
