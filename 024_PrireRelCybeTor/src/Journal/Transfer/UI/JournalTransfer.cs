/*
 * Hosts the designer-built tab control with Import and Export pages.
 */
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.Transfer.UI {
    public partial class JournalTransfer : UserControl {
        public JournalTransfer() {
            InitializeComponent();
        }
    }
}
