using System.ComponentModel;

namespace PrireRel.ObdeRa.Controls
{
    [ToolboxItem(true)]
    [DesignTimeVisible(true)]
    public class Label : PrireRel.Controls.Label
    {
        /// <summary>
        /// Left empty on purpose so the base mode setup does not run for this label.
        /// </summary>
        protected override void SetupMode()
        {
        }

        /// <summary>
        /// Any font assigned from outside is replaced by Verdana 7 regular. Setting Font here
        /// raises the event again, which assigns an equal font once more.
        /// </summary>
        protected override void OnFontChanged(System.EventArgs e)
        {
            Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);

        }
    }
}
