/*
 * Sends the ArrayCheckedChange events of five controls on this chart page to one shared routine,
 * StandardCheckedChangeHandling, passing the sender, the event data and the panel for the matching
 * area.
 */
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
    public partial class ctrlDevChartPage2 : DevChartPageBase
    {
        /// <summary>
        /// Each handler differs only in the panel it passes, so a new area needs a handler like
        /// these with its own panel.
        /// </summary>
        private void cbaEyeHandCordinationNormal_ArrayCheckedChange(object sender, ArrayEventArgs e)
        {
            StandardCheckedChangeHandling(sender, e, panelEyeHandCordination);
        }
        private void cbaVisionNormal_ArrayCheckedChange(object sender, ArrayEventArgs e)
        {
            StandardCheckedChangeHandling(sender, e, panelVision);
        }
        private void cbaCommunicationNormal_ArrayCheckedChange(object sender, ArrayEventArgs e)
        {
            StandardCheckedChangeHandling(sender, e, panelCommunication);
        }
        private void cbaTaktilSansNormal_ArrayCheckedChange(object sender, ArrayEventArgs e)
        {
            StandardCheckedChangeHandling(sender, e, panelTaktilSans);
        }
        private void cbaMalformationsNormal_ArrayCheckedChange(object sender, ArrayEventArgs e)
        {
            // The panel must belong to the same area as the control raising the event.
            StandardCheckedChangeHandling(sender, e, panelMalformations);
        }
    }
}
