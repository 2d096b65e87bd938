/*
 * Pairs a question's text with a check box so its answer can be read or set as a bool; hidden from
 * the toolbox and designer.
 */
using System.ComponentModel;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Controls
{
    [DefaultProperty("Text"), ToolboxItem(false), DesignTimeVisible(false)]
    public class SchemaQuestion : Component
    {
        public string Text { get; set; }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public CheckBox CheckBox { get; set; }
        /// <summary>
        /// Value forwards to CheckBox.Checked, so CheckBox must be assigned first.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool Value { get { return CheckBox.Checked; } set { CheckBox.Checked = value; } }
    }
}
