/*
 * Writes export text for the GE550010Q task name, or a given one, to a file. The OutputFile
 * pattern from appSettings gets {taskname} and {exportId} replaced, and the text is appended to
 * the inherited Output buffer before WriteToDisk runs.
 */
using System.Configuration;
using System;
using System.Reflection;
using log4net;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Base;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.ObjectWriters
{
    public class GE550010QWriter : SimpleTaskWriterBase
    {
        const string LOCAL_TASKNAME = "GE550010Q";

        public GE550010QWriter(string taskname)
        {
            Taskname = taskname;
        }

        public GE550010QWriter()
        {
            Taskname = LOCAL_TASKNAME;
        }

        public void Write(string _output)
        {
            string dir = ConfigurationManager.AppSettings["OutputDirectory"].ToString();
            string file = ConfigurationManager.AppSettings["OutputFile"].ToString();
            file = file.Replace("{taskname}", Taskname);
            // The export id is the number of whole days elapsed since DBHelper.BATCHSTARTDATE; a
            // start time in the future gives a negative number.
            file = file.Replace("{exportId}", (DateTime.Now - DBHelper.BATCHSTARTDATE).Days.ToString());

            OutputDir = dir;
            OutputFile = file;
            Output.Append(_output);
            WriteToDisk();
        }

        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

       

       
    }
}
