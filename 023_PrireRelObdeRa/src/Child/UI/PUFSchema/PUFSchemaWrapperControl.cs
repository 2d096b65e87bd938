/*
 * Lays out a split view with a schema list and create button on the left and a scrolling detail
 * panel on the right.
 */
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Framework;
using PrireRel.Controls;
using PrireRel.ObdeRa.Child.BM.PUFSchema;
using UserControl = System.Windows.Forms.UserControl;
using Label = PrireRel.ObdeRa.Controls.Label;

namespace PrireRel.ObdeRa.Child.UI.PUFSchema
{
    public partial class PUFSchemaWrapperControl : UserControl
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public PUFSchemaWrapperControl()
        {
            InitializeComponent();
            // Stops the splitter from narrowing the list pane below its designed width of 145
            // pixels.
            splitContainer1.Panel1MinSize = splitContainer1.Panel1.Width;
        }
    }
}
