/*
 * Panel that shows the standard WinForms panel icon in the toolbox and otherwise behaves exactly
 * like the base panel.
 */
using System.Drawing;
using System.Windows.Forms;
using PrireRel;

namespace PrireRel.ObdeRa.Controls
{
    [ToolboxBitmap(typeof(System.Windows.Forms.Panel))]
    public class Panel : PrireRel.Controls.Panel
    {
        public Panel()
            : base()
        {
        }
    }
}
