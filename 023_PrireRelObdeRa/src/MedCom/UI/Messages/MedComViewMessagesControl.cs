/*
 * User control whose constructor only builds the designer-defined layout.
 */
namespace PrireRel.ObdeRa.MedCom.UI.Messages
{
    public partial class MedComViewMessagesControl : System.Windows.Forms.UserControl
    {
        public MedComViewMessagesControl()
        {
            // Creates the message list, filter bar, buttons and context menu.
            InitializeComponent();
        }
    }
}
