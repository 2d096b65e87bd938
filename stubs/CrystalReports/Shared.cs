// Stand-in for the Crystal Reports runtime (CrystalDecisions.Shared): export and load options.
using System;

namespace CrystalDecisions.Shared
{
    public enum OpenReportMethod
    {
        OpenReportByDefault,
        OpenReportByTempCopy
    }

    public enum ExportFormatType
    {
        NoFormat,
        PortableDocFormat
    }

    public enum ExportDestinationType
    {
        NoDestination,
        DiskFile
    }

    public enum PaperSource
    {
        Auto
    }

    public class ExportOptions
    {
        public ExportFormatType ExportFormatType { get; set; }
        public ExportDestinationType ExportDestinationType { get; set; }
        public object DestinationOptions { get; set; }
    }

    public class DiskFileDestinationOptions
    {
        public string DiskFileName { get; set; }
    }

    /// <summary>
    /// The request a cached report is built for; the callers only pass it on.
    /// </summary>
    public class RequestContext
    {
    }
}
