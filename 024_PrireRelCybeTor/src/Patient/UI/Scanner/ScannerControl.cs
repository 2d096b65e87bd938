using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Patient.UI.Scanner
{
    /// <summary>
    /// The view of the scanner screen (M619): it asks for a scan while the UIP waits for the
    /// barcode scanner.
    /// </summary>
    public class ScannerControl : UserControl
    {
        private Label labelScan;

        public ScannerControl()
        {
            labelScan = new Label();
            labelScan.Dock = DockStyle.Fill;
            labelScan.TextAlign = ContentAlignment.MiddleCenter;
            labelScan.Text = "Scan patientens stregkode...";
            Controls.Add(labelScan);
            Name = "ScannerControl";
            Size = new Size(300, 100);
        }
    }
}
