/*
 * Public user control whose constructor only builds its designer layout.
 */
using System.Windows.Forms;

namespace PrireRel.CybeTor.NemSMS.UI
{
    public partial class SendNemSMSMessageControl : UserControl
    {
        #region Constructors

        public SendNemSMSMessageControl()
        {
            // Creates every child control; the internal fields stay null until this runs.
            InitializeComponent();
        }

        #endregion
    }
}
