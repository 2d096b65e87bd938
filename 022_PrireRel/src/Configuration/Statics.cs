/*
 * Holds process-wide configuration objects in public static fields and applies the configured
 * printer and paper source to a print document. The printer method reads only TMCPrinterConfig, so
 * that field must be assigned before it is called for it to have any effect.
 */
namespace PrireRel.Configuration
{
    public sealed class Statics
    {
        /// <summary>
        /// These fields start as null and are shared by all callers; the printer method checks for
        /// null before using its field.
        /// </summary>
        public static IServerConfig TMCServerConfig;
        public static IGeneralConfig TMCGeneralConfig;
        public static IJournalConfig TMCJournalConfig;
        public static IListViewConfigProvider TMCListViewConfigProvider;
        public static IPrinterConfig TMCPrinterConfig;
        public static ISplitContainerConfigProvider TMCSplitContainerConfigProvider;
        public static IGLacialListviewConfigProvider TMCSimpleConfigProvider;
        public static IWindowPositionConfig TMCWindowPositionConfig;
        public static IRenmenoCareApiConfig RenmenoCareApiConfig;

        /// <summary>
        /// Sets the default printer settings on print document.
        /// </summary>
        /// <param name="printDoc">The print document.</param>
        public static void SetDefaultPrinterSettingsOnPrinterDocument(System.Drawing.Printing.PrintDocument printDoc)
        {
            // A null config or a null or empty printer name leaves printDoc with its own defaults.
            if (Statics.TMCPrinterConfig != null)
            {
                if (Statics.TMCPrinterConfig.PrinterName != null)
                {
                    if (Statics.TMCPrinterConfig.PrinterName != "")
                    {
                        // set the printer
                        printDoc.PrinterSettings.PrinterName = Statics.TMCPrinterConfig.PrinterName;
                        // The paper source is matched after PrinterName is set, because
                        // PaperSources lists the trays of the currently selected printer.
                        if (Statics.TMCPrinterConfig.PrinterPaperSource != null)
                        {
                            if (Statics.TMCPrinterConfig.PrinterPaperSource != "")
                            {
                                // set the paper source
                                foreach (System.Drawing.Printing.PaperSource ps in printDoc.PrinterSettings.PaperSources)
                                {
                                    // The match is exact and case-sensitive, and the first
                                    // matching tray wins; with no match the default paper source
                                    // stays unchanged.
                                    if (ps.SourceName == Statics.TMCPrinterConfig.PrinterPaperSource)
                                    {
                                        printDoc.DefaultPageSettings.PaperSource = ps;
                                        return;
                                    }
                                }
                            }
                        }
                    }
                }
            }
        }
   }
}
