/*
 * Keeps a list of report descriptions that is read from and written to a file through the
 * framework serialization. Reports are looked up by file name, with a generated description when
 * none matches. Load and Save log failures instead of throwing.
 */
using System.Xml.Serialization;
using System.Collections.Generic;
using log4net;
using System.Reflection;

namespace PrireRel.ObdeRa.Child.BM.Statistics
{
    public class ReportDetails
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public ReportDetails()
        {
            // Starting with an empty list means lookups before Load fall through to the generated
            // report.
            Reports = new List<Report>();
        }

        public List<Report> Reports;

        public void Load(string filename)
        {
            try
            {
                Reports = PrireRel.Framework.Serialization.Load<List<Report>>(filename);
            }
            catch (System.Exception e)
            {
                // After a failed load the list is empty, and any earlier content is dropped.
                this.Reports = new List<Report>();
                log.Error("An error occured when trying to load report details from file : " + filename, e);
            }
        }

        public void Save(string filename)
        {
            try
            {
                PrireRel.Framework.Serialization.Save(this.Reports, filename);
            }
            catch (System.Exception e)
            {
                // Failures are only logged, so callers cannot tell whether the save succeeded.
                log.Error("An error occured when trying to save report details to file : " + filename, e);
            }
        }

        public Report GetReportByFileName(string filename)
        {
            foreach (Report entry in this.Reports)
            {
                // The comparison ignores case by lowering both sides. With duplicate names, the
                // first match wins.
                if (entry.FileName.ToLower().Equals(filename.ToLower()))
                {
                    return entry;
                }
            }

            //No matching was found
            return CreateDummyReport(filename);
        }

        private static Report CreateDummyReport(string filename)
        {
            // For "Child Visits.rpt", this gives Name "Child Visits" and StoredProcedure
            // "Child_Visits".
            return new Report() { Description = "Ingen beskrivelse.", Name = filename.Replace(".rpt", ""), FileName = filename, StoredProcedure = filename.Replace(".rpt", "").Replace(" ", "_")};
        }
    }

    public class Report
    {
        public string ExcelTemplateFileName { get; set; }
        public string FileName { get; set; }
        public string Name { get; set; }
        public string Description { get; set; }
        public string StoredProcedure { get; set; }

        public Report()
        {

        }
    }
}
