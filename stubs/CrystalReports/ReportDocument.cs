// Stand-in for the Crystal Reports runtime (CrystalDecisions.CrystalReports.Engine): report
// documents as 023's, 024's and 031's printing code loads, fills, exports and prints them.
using System;
using System.Collections;
using System.ComponentModel;
using System.IO;
using CrystalDecisions.Shared;

namespace CrystalDecisions.CrystalReports.Engine
{
    /// <summary>
    /// A report that renders nothing. Load checks that the template file exists and takes the
    /// report's name from it; the data source is kept; export writes an empty PDF page; printing
    /// sends nothing to a printer.
    /// </summary>
    public class ReportDocument : Component
    {
        private readonly ExportOptions exportOptions = new ExportOptions();
        private readonly PrintOptions printOptions = new PrintOptions();
        private readonly SummaryInfo summaryInfo = new SummaryInfo();
        private readonly ReportDefinition reportDefinition = new ReportDefinition();
        private readonly Database database = new Database();

        public string FileName { get; private set; }

        public string Name { get; private set; }

        public object DataSource { get; private set; }

        public ExportOptions ExportOptions
        {
            get { return exportOptions; }
        }

        public PrintOptions PrintOptions
        {
            get { return printOptions; }
        }

        public SummaryInfo SummaryInfo
        {
            get { return summaryInfo; }
        }

        public ReportDefinition ReportDefinition
        {
            get { return reportDefinition; }
        }

        public Database Database
        {
            get { return database; }
        }

        public void Load(string filename, OpenReportMethod openMethod)
        {
            if (!File.Exists(filename))
            {
                throw new FileNotFoundException("Report file not found.", filename);
            }
            FileName = filename;
            Name = Path.GetFileNameWithoutExtension(filename);
        }

        public void SetDataSource(object dataSource)
        {
            DataSource = dataSource;
        }

        /// <summary>
        /// Unloads the template and its data.
        /// </summary>
        public void Close()
        {
            FileName = null;
            DataSource = null;
        }

        /// <summary>
        /// Every subreport name is accepted and gets its own document.
        /// </summary>
        public ReportDocument OpenSubreport(string subreportName)
        {
            ReportDocument subreport = new ReportDocument();
            subreport.Name = subreportName;
            return subreport;
        }

        public Stream ExportToStream(ExportFormatType formatType)
        {
            return new MemoryStream(EmptyPdf.Bytes);
        }

        /// <summary>
        /// Writes to the disk file named in ExportOptions.DestinationOptions; with any other
        /// destination nothing is written.
        /// </summary>
        public void Export()
        {
            DiskFileDestinationOptions disk = exportOptions.DestinationOptions as DiskFileDestinationOptions;
            if (exportOptions.ExportDestinationType == ExportDestinationType.DiskFile && disk != null)
            {
                File.WriteAllBytes(disk.DiskFileName, EmptyPdf.Bytes);
            }
        }

        public void PrintToPrinter(int nCopies, bool collated, int startPageN, int endPageN)
        {
        }
    }

    /// <summary>
    /// Base of the typed report classes generated for embedded .rpt layouts.
    /// </summary>
    public class ReportClass : ReportDocument
    {
        public virtual string ResourceName { get; set; }
        public virtual bool NewGenerator { get; set; }
        public virtual string FullResourceName { get; set; }
    }

    public class PrintOptions
    {
        public string PrinterName { get; set; }
        public System.Drawing.Printing.PaperSource CustomPaperSource { get; set; }
    }

    public class SummaryInfo
    {
        public string ReportTitle { get; set; }
        public string ReportAuthor { get; set; }
        public string KeywordsInReport { get; set; }
        public string ReportComments { get; set; }
        public string ReportSubject { get; set; }
    }

    /// <summary>
    /// The stand-in reads no layout, so a report has no sections.
    /// </summary>
    public class ReportDefinition
    {
        private readonly Sections sections = new Sections();

        public Sections Sections
        {
            get { return sections; }
        }
    }

    public class Sections : ReadOnlyCollectionBase
    {
        public Section this[int index]
        {
            get { return (Section)InnerList[index]; }
        }
    }

    public class Section
    {
    }

    /// <summary>
    /// The stand-in reads no layout, so a report has no tables.
    /// </summary>
    public class Database
    {
        private readonly Tables tables = new Tables();

        public Tables Tables
        {
            get { return tables; }
        }
    }

    public class Tables : ReadOnlyCollectionBase
    {
    }

    public class Table
    {
        public string Location { get; set; }
    }

    /// <summary>
    /// A valid PDF document of one blank A4 page: what the stand-in exports for every report.
    /// </summary>
    internal static class EmptyPdf
    {
        internal static readonly byte[] Bytes = Build();

        private static byte[] Build()
        {
            string[] objects =
            {
                "<< /Type /Catalog /Pages 2 0 R >>",
                "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
                "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] >>"
            };
            System.Text.StringBuilder pdf = new System.Text.StringBuilder("%PDF-1.4\n");
            int[] offsets = new int[objects.Length];
            for (int i = 0; i < objects.Length; i++)
            {
                offsets[i] = pdf.Length;
                pdf.Append(i + 1).Append(" 0 obj\n").Append(objects[i]).Append("\nendobj\n");
            }
            int xref = pdf.Length;
            pdf.Append("xref\n0 ").Append(objects.Length + 1).Append("\n0000000000 65535 f \n");
            foreach (int offset in offsets)
            {
                pdf.Append(offset.ToString("D10")).Append(" 00000 n \n");
            }
            pdf.Append("trailer\n<< /Size ").Append(objects.Length + 1).Append(" /Root 1 0 R >>\nstartxref\n").Append(xref).Append("\n%%EOF\n");
            return System.Text.Encoding.ASCII.GetBytes(pdf.ToString());
        }
    }
}
