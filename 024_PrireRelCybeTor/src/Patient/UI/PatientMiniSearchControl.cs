using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Patient.UI
{
    /// <summary>
    /// Summary description for PatientMiniSearchControl.
    /// </summary>
    public partial class PatientMiniSearchControl : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Builds the ID number field, the name field and the search button from the designer
        /// layout.
        /// </summary>
        public PatientMiniSearchControl()
        {
            InitializeComponent();
        }
    }
}
