using System.Windows.Forms;

namespace PrireRel.ObdeRa.Child.UI.ChildSchemaWrapper
{
    /// <summary>
    /// A child's list of forms of one kind on the left, the selected form on the right; below the
    /// list a parent's CPR can be chosen for a new form.
    /// </summary>
    public partial class ChildSchemaWrapperControl : UserControl
    {
        public ChildSchemaWrapperControl()
        {
            InitializeComponent();
            // After InitializeComponent, when Panel1 has its designed width: the splitter can
            // widen the list but not narrow it.
            splitContainer1.Panel1MinSize = splitContainer1.Panel1.Width;
        }
    }
}
