/*
 * A base class for writers that build text in Output and then save it to OutputDir plus
 * OutputFile, encoded as ISO-8859-1. A subclass sets Taskname, OutputDir and OutputFile and fills
 * Output before calling WriteToDisk. Each successful write adds its full path to the static
 * WrittenFiles list, which all writers in the process share.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.IO;
using System.Reflection;
using log4net;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Base
{
    public abstract class SimpleTaskWriterBase
    {
        private string taskname;
        private string outputFile;
        private string outputDir;
        private string outputFilePath;

        private StringBuilder sbOutput = new StringBuilder();

        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);				
        /// <summary>
        /// It is static, so paths from every writer instance build up in one list until it is
        /// replaced through the WrittenFiles setter.
        /// </summary>
        private static List<string>   writtenFiles = new List<string>();
        public string Taskname
        {
            get { return taskname; }
            set { taskname = value; }
        }

        public StringBuilder Output
        {
            get { return sbOutput; }
            set { sbOutput = value; }
        }
        public static List<string> WrittenFiles
        {
            get { return writtenFiles; }
            set { writtenFiles = value; }
        }

        public string OutputFile
        {
            get { return outputFile; }
            set { outputFile = value; }
        }

        public string OutputDir
        {
            get { return outputDir; }
            set { outputDir = value; }
        }

        internal void WriteToDisk()
        {
            log.Info(GetType().Name + " started");
            // The null check throws before any directory or file is touched. An empty string
            // passes the check.
            if (outputDir == null || outputFile == null)
            {
                log.Fatal( "Missing path/file values. ABORTING..!");
                throw new NullReferenceException("Missing values");
            }
            // The path is joined by plain concatenation, so the directory needs a trailing
            // separator. For example, "C:\out" and "a.txt" become "C:\out\a.txt".
            if (!outputDir.EndsWith(Path.DirectorySeparatorChar.ToString()))
            {
                outputDir = outputDir + Path.DirectorySeparatorChar;
            }
            outputFilePath = outputDir + outputFile;
            if (!System.IO.Directory.Exists(outputDir))
            {
                System.IO.Directory.CreateDirectory(outputDir);
            }

            try
            {
                // Characters that ISO-8859-1 cannot represent are written through the encoding's
                // default replacement fallback instead of throwing.
                Encoding encoding = Encoding.GetEncoding("ISO-8859-1");

                // Passing false for append overwrites any existing file at the same path.
                StreamWriter sw = new StreamWriter(outputFilePath, false, encoding);
                sw.Write(sbOutput.ToString());
                sw.Close();
                
                WrittenFiles.Add(outputFilePath);
                log.Debug("Output: "+outputFilePath);
                log.Info("Done generating " + taskname + " outputfiles: " + outputFile);

            }
            catch (Exception)
            {
                // On a failed write, the partial file is deleted and the error rethrown, so the
                // path never reaches WrittenFiles. File.Delete does not throw when the file does
                // not exist.
                File.Delete(outputFilePath);
                throw;
            }
        }
    }
}
