/*
 * Reads a TaskConfig XML file when constructed and creates one IRunnableTask for each active
 * entry, using the type name in Location through reflection. Tasks are kept in config order.
 * ExecuteTasks runs them one after another, logging each one's duration, and exposes the running
 * task through the static CurrentTask.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;
using System.IO;
using System.CodeDom.Compiler;
using log4net;
using System.Reflection;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Base;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client
{
    public class TaskExecuter
    {
        private readonly List<IRunnableTask> taskList;
        /// <summary>
        /// Static, so it is shared by every TaskExecuter; it holds the task being run and is reset
        /// to null only after the loop completes.
        /// </summary>
        private static IRunnableTask currentTask;
        string configFile;
        
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public TaskExecuter( string configFile )
        {
            // Fails before any parsing, so a missing config file never yields an executer with an
            // empty list.
            if( !File.Exists( configFile ) )
                throw new FileNotFoundException( "Config file" );

            this.configFile = configFile;
			taskList = new List<IRunnableTask>();
            Initialize();
        }

        public List<IRunnableTask> TaskList { get { return taskList; } }
        public static IRunnableTask CurrentTask { get { return currentTask; } set { currentTask = value; } }

        public void AddTask( IRunnableTask task )
        {
            TaskList.Add( task );
        }

        /// <summary>
        /// Execute all tasks, consecutively, in the order they were added
        /// </summary>
        public void ExecuteTasks()
        {
            // Only warns; the loop below then does nothing and the method returns normally.
            if( TaskList.Count == 0 )
                log.Warn( "No tasks to execute, aborting" );

            foreach( IRunnableTask task in TaskList )
            {
                var startdate = DateTime.Now;
                log.Info( "STARTING NEW TASK: ----+ " + task.GetType().Name + " +----------------------" );
                currentTask = task;
                // The bool returned by Run is ignored. An exception stops all later tasks and
                // leaves currentTask pointing at the failed task, because the reset below is not
                // reached.
                task.Run();
                var timeTaken = DateTime.Now - startdate;
                log.Info( task.GetType().Name + " FINISHED IN " + timeTaken.TotalSeconds + " seconds" );
            }
            currentTask = null;
        }

        void Initialize()
        {
            string failedTaskName = "";
			try
			{
				FileStream fs = new FileStream( configFile, FileMode.Open );

				XmlSerializer xs = new XmlSerializer( typeof( TaskConfig ) );
                var config = (TaskConfig) xs.Deserialize( fs );

                foreach( TaskConfigTask task in config.Task )
                {
                    if( !task.Active )
                        continue;

                    // Recorded before instantiation so the error log names the task that failed.
                    failedTaskName = task.Location;

                    // Type.GetType returns null for a name it cannot resolve, which makes
                    // CreateInstance throw. A type that is not an IRunnableTask fails the cast.
                    // Either way construction of the executer aborts.
                    IRunnableTask newTask = (IRunnableTask) Activator.CreateInstance( Type.GetType( task.Location ), null );
                    AddTask( newTask );
                }
			}
			catch( Exception e )
			{
                // Any failure, including a malformed config file, is logged and rethrown, so no
                // partial task list is ever run.
                log.Error( "Could not instantiate task: " + failedTaskName, e );
                throw;
			}

        }

    }
}
