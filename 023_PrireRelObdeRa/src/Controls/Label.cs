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
        /// Any font assigned from outside is replaced by Verdana 7 regular. The font is set only
        /// when it differs, since a runtime that raises the event for an equal font would
        /// otherwise recurse without end.
        /// </summary>
        protected override void OnFontChanged(System.EventArgs e)
        {
            System.Drawing.Font font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            if (!font.Equals(Font))
                Font = font;

        }
    }
}
