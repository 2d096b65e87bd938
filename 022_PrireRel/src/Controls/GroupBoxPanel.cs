/*
 * Stacks PrireRel GroupBox children vertically, each overlapping the previous one by 20 pixels,
 * and uses normal panel layout if any child has another type.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;


namespace PrireRel.Controls {
    [ToolboxItem(true)]
    [DesignTimeVisible(true)]
    public class GroupBoxPanel : Panel {


        public GroupBoxPanel () {
            SetStyle(ControlStyles.SupportsTransparentBackColor, true);

            this.Font = new Font("Verdana", 8F, FontStyle.Regular);
            this.BackColor = Color.Transparent;
        }

        protected override void Dispose(bool disposing)
        {
            // Disposes the Verdana font created in the constructor.
            this.Font.Dispose();
            base.Dispose(disposing);
        }


        protected override void OnLayout(LayoutEventArgs levent)
        {
            Control c = null;
            foreach (Control cine in this.Controls) {
                c = cine;
                // The test requires the exact type, so a GroupBox subclass also triggers default
                // layout.
                if (! (c.GetType() == typeof(PrireRel.Controls.GroupBox)) ){
                    base.OnLayout(levent);
                    return;
                }
            }

            int top = 0;
            int i = 0;
            // Children are placed from last to first. For heights 100 and 80 the tops are 0 and 80
            // and the next top is 140; a Fill child gets the panel height minus its top.
            for (i = (Controls.Count - 1); !(i < 0); i += -1) {
                c = Controls[i];
                if ((c.Dock != DockStyle.Fill)) {
                    c.Left = 1;
                    c.Width = (this.Width - 2);
                    c.Top = top;
                    top = (top + c.Height - 20);
                }
                if ((c.Dock == DockStyle.Fill)) {
                    c.Left = 1;
                    c.Width = (this.Width - 2);
                    c.Top = top;
                    c.Height = (this.Height - top);
                }
            }
        }
    }
}
