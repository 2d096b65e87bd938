using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Print;
using PrireRel.ObdeRa.Print.DataSets;

namespace PrireRel.ObdeRa.Export
{
    /// <summary>
    /// Exports a child's or a parent's journal as "&lt;cpr&gt; - Journal.pdf" into a folder, through
    /// the same report templates that printing the journal uses (folders Journal and ParentJournal).
    /// </summary>
    public static class ExportHelper
    {
        public static void ExportJournal(string directoryPath, ChildObject child)
        {
            if (child == null) return;
            new TMCrystalReportsPrinter().ExportReport(new ChildJournalDataSet(child), directoryPath, "Journal");
        }

        public static void ExportJournal(string directoryPath, ParentObject parent)
        {
            if (parent == null) return;
            new TMCrystalReportsPrinter().ExportReport(new ParentJournalDataSet(parent), directoryPath, "ParentJournal");
        }
    }
}
