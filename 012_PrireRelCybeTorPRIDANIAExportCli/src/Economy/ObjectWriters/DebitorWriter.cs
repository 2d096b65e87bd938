/*
 * Writes export text to a file, using the Debitor task name unless another is given. Write builds
 * the file name from appSettings placeholders, appends the text to the inherited Output buffer and
 * calls WriteToDisk.
 */
using System;
using System.Configuration;
using System.Reflection;
using log4net;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Base;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.ObjectWriters
{
    public class DebitorWriter : SimpleTaskWriterBase
    {
        const string LOCAL_TASKNAME = "Debitor";

        public DebitorWriter(string taskname)
        {
            Taskname = taskname;
        }

        public DebitorWriter()
        {
            Taskname = LOCAL_TASKNAME;
        }

        public void Write(string _output)
        {
            string dir = ConfigurationManager.AppSettings["OutputDirectory"].ToString();
            string file = ConfigurationManager.AppSettings["OutputFile"].ToString();
            file = file.Replace("{taskname}", Taskname);
            // {exportId} becomes the whole days since DBHelper.BATCHSTARTDATE, because
            // TimeSpan.Days truncates. For example, 10 days and 20 hours gives 10.
            file = file.Replace("{exportId}", (DateTime.Now - DBHelper.BATCHSTARTDATE).Days.ToString());

            OutputDir = dir;
            OutputFile = file;
            Output.Append(_output);
            WriteToDisk();
        }

        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
