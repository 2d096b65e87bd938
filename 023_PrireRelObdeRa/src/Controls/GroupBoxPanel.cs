using System.ComponentModel;

namespace PrireRel.ObdeRa.Controls
{
    /// <summary>
    /// The child-health client's GroupBoxPanel, as the shared PrireRel.Controls.GroupBoxPanel.
    /// </summary>
    [ToolboxItem(true)]
    [DesignTimeVisible(true)]
    public class GroupBoxPanel : PrireRel.Controls.GroupBoxPanel
    {
        public GroupBoxPanel()
            : base()
        {
        }
    }
}
