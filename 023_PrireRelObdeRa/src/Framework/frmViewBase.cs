using System.Windows.Forms;

namespace PrireRel.ObdeRa.Framework
{
    /// <summary>
    /// The window a UIP is shown in when it gets a form of its own instead of a tab of the main
    /// window (see IViewPortProvider.getNewViewPortForm). Closing it asks the UIP to complete, so
    /// unsaved changes are prompted for as for a tab.
    /// </summary>
    public class frmViewBase : Form
    {
        public frmViewBase()
        {
            this.ShowInTaskbar = false;
            this.BackColor = System.Drawing.Color.White;
        }

        public frmViewBase(string title)
            : this()
        {
            this.Text = title;
        }
    }
}
