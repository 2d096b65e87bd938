/*
 * Final task: it logs how many files SimpleTaskWriterBase.WrittenFiles records, lists each path,
 * and ends the process with exit code 0.
 */
using System.Reflection;
using log4net;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Base;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Tasks.Shutdown
{
    internal class ShutdownTask : IRunnableTask
    {
        private string taskname = "Shutdown"; 
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Static, so one value is shared by every ShutdownTask instance, unlike outputPath; Run
        /// reads neither.
        /// </summary>
        private static bool isActive = false;
        private string outputPath = "";

        #region IRunnableTask Members

        public bool Run()
        {
            log.Info( "Generated " + SimpleTaskWriterBase.WrittenFiles.Count + " new files" );
            foreach( string file in SimpleTaskWriterBase.WrittenFiles )
            {
                log.Info( file );
            }
            log.Info( "Exiting, goodbye..!" );
            // Ends the process at once, so tasks listed after this one never run. TaskExecuter
            // never logs this task as finished, and the return below is not reached.
            System.Environment.Exit( 0 );
            return true;
        }

        public string Taskname
        {
            get
            {
                return taskname;
            }
            set
            {
                taskname = value;
            }
        }
        public bool IsActive
        {
            get
            {
                return isActive;
            }
            set
            {
                isActive = value;
            }
        }
        public string OutputPath
        {
            get
            {
                return outputPath;
            }
            set
            {
                outputPath = value;
            }
        }

        #endregion
    }
}
