// Stand-in for the Visual Basic Power Packs PrintForm component, as 022's ControlPrinter uses it.
using System.ComponentModel;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.PowerPacks.Printing
{
    /// <summary>
    /// Keeps the printer settings, document name and print action it is given; Print sends
    /// nothing to a printer or preview.
    /// </summary>
    public class PrintForm : Component
    {
        public enum PrintOption
        {
            FullWindow
        }

        private readonly PrinterSettings printerSettings = new PrinterSettings();

        public PrinterSettings PrinterSettings
        {
            get { return printerSettings; }
        }

        public string DocumentName { get; set; }

        public PrintAction PrintAction { get; set; }

        public void Print(Form printForm, PrintOption printFormOption)
        {
        }
    }
}
