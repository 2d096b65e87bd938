/*
 * Writes export text to a file under the G68 task name unless another is given. It fills
 * {taskname} and {exportId} in the configured file pattern, then appends the text to Output and
 * calls WriteToDisk.
 */
using System.Configuration;
using System;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Base;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.ObjectWriters
{
    class G68G69Writer : SimpleTaskWriterBase
    {
        const string LOCAL_TASKNAME = "G68";

        public G68G69Writer(string _taskname)
        {
            Taskname = _taskname;
        }

        public G68G69Writer()
        {
            Taskname = LOCAL_TASKNAME;
        }

        public void Write(string _output)
        {
            // A missing OutputDirectory or OutputFile key makes ToString throw
            // NullReferenceException before any file is named.
            string dir = ConfigurationManager.AppSettings["OutputDirectory"].ToString();
            string file = ConfigurationManager.AppSettings["OutputFile"].ToString();
            file = file.Replace("{taskname}", Taskname);
            file = file.Replace("{exportId}", (DateTime.Now - DBHelper.BATCHSTARTDATE).Days.ToString());

            OutputDir = dir;
            OutputFile = file;
            Output.Append(_output);
            WriteToDisk();
        }

     
    }
}
