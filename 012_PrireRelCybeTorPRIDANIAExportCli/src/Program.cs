/*
 * Entry point: it configures log4net from "Log.config" and logs a banner with the assembly name,
 * version and start time. It hooks unhandled exceptions to a fatal log, then loads the tasks
 * listed in "TaskConfig.xml" and runs them in order through TaskExecuter.
 */
using System;
using System.IO;
using System.Reflection;
using log4net;
using log4net.Config;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client
{
    internal class Program
    {
        private static readonly ILog log = LogManager.GetLogger( MethodBase.GetCurrentMethod().DeclaringType );

        private static void Main()
        {
            AssemblyName assemblyName = Assembly.GetExecutingAssembly().GetName();
            // Must come before the first log call so the banner goes to the configured appenders.
            XmlConfigurator.Configure( new FileInfo( "Log.config" ) );

            log.Info( "|------------------------------|" );
            log.Info( "|     " + assemblyName.Name + " v." + assemblyName.Version + "    |" );
            log.Info( "|          PrireRel a/s         |" );
            log.Info( "|                              |" );
            log.Info( "|    Debitor = Indkrævning     |" );
            log.Info( "|    G68     = Udbetaling      |" );
            log.Info( "|    G69     = Bogholderi      |" );
            log.Info( "|                              |" );
            log.Info( "| Startet: " + DateTime.Now.ToString( "dd-MM-yyyy HH:mm:ss" ) + " |" );
            log.Info( "|------------------------------|" );

            // Registered before TaskExecuter is built, so failures while loading the task
            // configuration are logged as fatal too; the handler only logs, and the runtime still
            // ends the process.
            AppDomain.CurrentDomain.UnhandledException += CurrentDomain_UnhandledException;

            // The constructor reads the config and creates the tasks, throwing if the file is
            // missing or any active task cannot be created.
            TaskExecuter executer = new TaskExecuter( "TaskConfig.xml" );
            executer.ExecuteTasks();
        }

        private static void CurrentDomain_UnhandledException( object sender, UnhandledExceptionEventArgs e )
        {
            log.Fatal( "Unhandled exception", (Exception) e.ExceptionObject );
        }
    }
}
