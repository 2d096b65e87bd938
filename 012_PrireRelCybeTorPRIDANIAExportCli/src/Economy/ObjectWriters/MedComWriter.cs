/*
 * Writes export text to a file under the MedComTask name unless another is given. It fills
 * {taskname} and {exportId} in the configured file pattern, then appends the text to Output and
 * calls WriteToDisk.
 */
using System.Configuration;
using System;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Base;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.ObjectWriters
{
    class MedComWriter : SimpleTaskWriterBase
    {
        const string LOCAL_TASKNAME = "MedComTask";

        public MedComWriter(string _taskname)
        {
            Taskname = _taskname;
        }

        public MedComWriter()
        {
            Taskname = LOCAL_TASKNAME;
        }

        public void Write(string _output)
        {
            string dir = ConfigurationManager.AppSettings["OutputDirectory"].ToString();
            string file = ConfigurationManager.AppSettings["OutputFile"].ToString();

            file = file.Replace("{taskname}", Taskname);
            // Only whole days count, so two runs on the same day after the batch start get the
            // same export id.
            file = file.Replace("{exportId}", (DateTime.Now - DBHelper.BATCHSTARTDATE).Days.ToString());

            OutputDir = dir;
            OutputFile = file;
            Output.Append(_output);
            WriteToDisk();
        }
    }
}
