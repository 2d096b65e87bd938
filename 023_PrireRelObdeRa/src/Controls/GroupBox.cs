using System.ComponentModel;

namespace PrireRel.ObdeRa.Controls
{
    /// <summary>
    /// The child-health client's GroupBox, as the shared PrireRel.Controls.GroupBox.
    /// </summary>
    [ToolboxItem(true)]
    [DesignTimeVisible(true)]
    public class GroupBox : PrireRel.Controls.GroupBox
    {
        public GroupBox()
            : base()
        {
        }
    }
}
