/*
 * Date picker whose SetupMode puts a newly built text box from this namespace into the TB field.
 */
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Controls
{
    [ToolboxItem(true)]
    [DesignTimeVisible(true)]
    public class TextBoxDatePicker : PrireRel.Controls.TextBoxDatePicker
    {
        protected PrireRel.Controls.TextBox TB;
        public override void SetupMode()
        {
            // Each call builds a fresh text box and replaces whatever TB held before.
            TB = new PrireRel.ObdeRa.Controls.TextBox();
        }
    }
}
