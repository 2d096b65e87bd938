/*
 * Printer and paper source names, kept separately for ordinary printing and for card printing.
 */
namespace PrireRel.Configuration
{
    public interface IPrinterConfig
    {
        string PrinterName { get; set; }

        string PrinterPaperSource { get; set; }

        string CardPrinterName { get; set; }

        string CardPrinterPaperSource { get; set; }
    }
}
