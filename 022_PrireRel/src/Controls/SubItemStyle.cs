/*
 * Foreground and background colours that CleverListViewItem applies to a single subitem; a null
 * style uses the item's colours.
 */
using System.Drawing;

namespace PrireRel.Controls
{
    public class SubItemStyle
    {
        public SubItemStyle(Color foreColor, Color backColor)
        {
            this.ForeColor = foreColor;
            this.BackColor = backColor;
        }

        public Color ForeColor
        {
            get; set;
        }

        public Color BackColor
        {
            get; set;
        }
    }
}
