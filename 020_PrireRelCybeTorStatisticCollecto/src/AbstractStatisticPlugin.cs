/*
 * Serves as the base for statistics plugins that find patients whose journal changed in a month,
 * pass each one to the subclass's processPatient, and keep the results in SQL Server tables that
 * the subclass names. Construction reads a per-plugin XML file for database and threading
 * settings, writing a default file when none exists, and sets up a fixed pool of background
 * workers. runMonth connects to the destination database and runs initDatabaseSQL when a listed
 * table is missing. It then handles the patients either in a loop on the calling thread or by
 * handing them to idle workers, polling and pumping UI messages until all are done. Each patient
 * is loaded through a lock-guarded cache and wrapped in a continuation manager, and progress goes
 * to an optional monitor. Other helpers delete, copy or export the statistic tables and pick the
 * latest status that falls within a month.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.ComponentModel;
using System.Threading;
using System.Windows.Forms;
using System.Xml;
using System.IO;
using System.Text;
using System.Text.RegularExpressions;

using PrireRel.Data;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Patient.DL;
using PrireRel.Journal;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model.Status;
using PrireRel.CybeTor.Journal.BM.Model;
using log4net;



namespace PrireRel.CybeTor.StatisticCollector
{
    public abstract class AbstractStatisticPlugin
    {
        /// <summary>
        /// Template written to disk when a plugin has no configuration file, and loaded in memory
        /// by saveConfiguration when the file is missing. It holds the database and defaultrun
        /// sections that readConfiguration and saveConfiguration read and write.
        /// </summary>
        private static string defaultXML =
    "<?xml version=\"1.0\" encoding=\"utf-8\"?>" + Environment.NewLine +
    "<config>" + Environment.NewLine +
    "	<database>" + Environment.NewLine +
    "\t\t<server>localhost</server>" + Environment.NewLine +
    "\t\t<port></port>" + Environment.NewLine +
    "\t\t<username>sa</username>" + Environment.NewLine +
    "\t\t<password>sa</password>" + Environment.NewLine +
    "\t\t<databasename>dataoutput</databasename>" + Environment.NewLine +
    "	</database>" + Environment.NewLine +
    "	<defaultrun>" + Environment.NewLine +
    "\t\t<lastmonth>0</lastmonth>" + Environment.NewLine +
    "\t\t<lastweek>0</lastweek>" + Environment.NewLine +
    "\t\t<lastday>0</lastday>" + Environment.NewLine +
    "\t\t<threaded>true</threaded>" + Environment.NewLine +
    "	</defaultrun>" + Environment.NewLine +
    "</config>" + Environment.NewLine

    ;
        /// <summary>
        /// Shared connection set by ConnectToDestinationDB and used by verifyBeforeRun,
        /// deleteDataForSpecificYearMonth, initDatabase, copyTables and saveTableToFile. Those
        /// methods need it opened first.
        /// </summary>
        protected SqlConnection destinationDb;
        public string configurationFolder;

        /// <summary>
        /// Fixed pool created in the constructor with NUM_WORKERS entries. Changing NUM_WORKERS
        /// afterwards does not resize it.
        /// </summary>
        private BackgroundWorker[] workers;

        /// <summary>
        /// Unanchored pattern: an optional sign, an optional 0, a digit 1 to 9, an optional digit 0
        /// to 3 and an optional sign. For example it matches "12" and "+012-", and can match inside
        /// longer text.
        /// </summary>
        public Regex toothMatch;

        public abstract string longname
        {
            get;
        }

        public abstract string description
        {
            get;
        }

        public abstract int majorversion
        {
            get;
        }

        public abstract int minorversion
        {
            get;
        }

        public abstract int runWeek(DateTime week);

        public abstract int runDay(DateTime day);

        /// <summary>
        /// The runtime type name, so each subclass gets its own configuration file name. This holds
        /// even when it is read during base construction.
        /// </summary>
        public string name
        {
            get
            {
                return GetType().Name;
            }
        }

        /// <summary>
        /// Optional progress sink. The update helpers do nothing while it is null.
        /// </summary>
        public IProgressMonitor mon
        {
            get;
            set;
        }

        /// <summary>
        /// Null after construction and used unchecked by most methods. It must be assigned before
        /// runMonth, getPatientsWithJournalChanges or the worker handlers run.
        /// </summary>
        public log4net.ILog log
        {
            get;
            set;
        }

        public virtual void before(DateTime date)
        {

        }

        public virtual void after(DateTime date)
        {

        }

        public string databaseServer
        {
            get;
            set;
        }

        public string databaseServerPort
        {
            get;
            set;
        }

        public string databaseName
        {
            get;
            set;
        }

        public string databaseUser
        {
            get;
            set;
        }

        public string databasePassword
        {
            get;
            set;
        }

        public bool useThreads
        {
            get;
            set;
        }

        public int NUM_WORKERS
        {
            get;
            set;
        }

        public int threadSleep
        {
            get;
            set;
        }

        public List<string> ignoreSKS
        {
            get;
            set;
        }

        /// <summary>
        /// Not created here, so it must be assigned before any patient is processed. It maps a
        /// patient id to the loaded PatientObject and is shared by all worker threads under
        /// thisLock.
        /// </summary>
        public Dictionary<int, PatientObject> patientCache
        {
            get;
            set;
        }

        /// <summary>
        /// return the tables that this statistics modules collects data into, with a simple comma as seperator
        /// </summary>
        public abstract string tablesInStatistic
        {
            get;
        }

        /// <summary>
        /// return the SQL script that creates the tables this statistics module collects data into
        /// </summary>
        public abstract string initDatabaseSQL
        {
            get;
        }

        /// <summary>
        /// Verify if the database connection has teh needed tables.
        /// </summary>
        public bool verifyBeforeRun()
        {
            // Starts true and is ANDed with each table's result, so the method returns false if
            // even one listed table is missing.
            bool exists = true;
            foreach (string tableTocreate in this.tablesInStatistic.Split(','))
            {
                // OBJECT_ID with type 'U' is non-null only for an existing user table. The script
                // returns the text 'true' or 'false', which Convert.ToBoolean parses.
                SqlCommand tableExists_cmd = new SqlCommand(@"IF OBJECT_ID(@tableName, 'U') IS NOT NULL SELECT 'true' ELSE SELECT 'false'", this.destinationDb);
                tableExists_cmd.CommandType = CommandType.Text;
                // Names are trimmed, so a list like "a, b" checks "a" and "b".
                tableExists_cmd.Parameters.AddWithValue("@tableName", tableTocreate.Trim());
                exists &= Convert.ToBoolean(tableExists_cmd.ExecuteScalar());

            }
            return exists;
        }

        /// <summary>
        /// Guards only the patientCache lookup and insert in prepareAndProcessPatient. Patient
        /// processing itself runs outside this lock.
        /// </summary>
        private object thisLock = new Object();

        public AbstractStatisticPlugin()
        {
            // Set before readConfiguration, which replaces it with the configured threaded value
            // (true when absent).
            useThreads = true;
            // Runs before log is assigned, so a missing-file message from here goes to the
            // console.
            readConfiguration();

            this.toothMatch = new Regex(@"(-|\+)?(0)?[1-9][0-3]?(-|\+)?");
            this.NUM_WORKERS = 20;
            this.threadSleep = 250;
            // Sized from NUM_WORKERS just set to 20. Every worker shares the same DoWork and
            // completion handlers.
            this.workers = new BackgroundWorker[NUM_WORKERS];
            this.ignoreSKS = new List<string>(0);

            for (int i = 0; i < NUM_WORKERS; i++)
            {
                workers[i] = new BackgroundWorker();
                workers[i].RunWorkerCompleted += new RunWorkerCompletedEventHandler(bw_RunWorkerCompleted);
                workers[i].DoWork += new DoWorkEventHandler(bw_DoWork);
            }

            this.mon = null;
            this.log = null;
        }

        /// <summary>
        /// Delete rows in the database that already exist with the same year/month key.
        /// </summary>
        /// <param name="year">yesr</param>
        /// <param name="month">month</param>
        public void deleteDataForSpecificYearMonth(int year, int month)
        {
            foreach (String table in this.tablesInStatistic.Split(','))
            {
                // Removes rows whose maaned and aar columns equal the given month and year in each
                // listed table. Requires destinationDb to be open.
                SqlCommand deletefromTable = new SqlCommand("DELETE FROM " + table.Trim() + " WHERE maaned = " + month + " AND aar = " + year, this.destinationDb);
                deletefromTable.CommandType = CommandType.Text;
                deletefromTable.ExecuteNonQuery();

            }
        }

        /// <summary>
        /// This method creates the database table needed to store the results.
        /// The script is taken from initDatabaseSQL.
        /// </summary>
        protected void initDatabase()
        {
            // String.Format with no arguments still parses braces: doubled braces in the script
            // collapse to one, and a lone brace throws FormatException.
            string batch = String.Format(initDatabaseSQL);
            // test if there is a script
            if (batch.Trim().Length > 0)
            {
                SqlCommand command = new SqlCommand(batch, this.destinationDb);
                command.CommandType = CommandType.Text;
                command.ExecuteScalar();
            }

        }

        /// <summary>
        /// Determines if the statDate is in the same month og the run date.
        /// </summary>
        internal static bool InCurrentMonth(DateTime statusDate, DateTime runDate)
        {
            // Both year and month must match, so March of one year against March of the next gives
            // false.
            if (runDate.Year == statusDate.Year && runDate.Month == statusDate.Month)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        private void readConfiguration()
        {
            ConfigurationManager cm = new ConfigurationManager(Application.StartupPath, ConfigurationManager.ClientLanguage.da, "LORVAFEN - ");
            XmlDocument doc = new XmlDocument();

            try
            {
                // The file is named after the runtime type, inside the configuration manager's
                // folder. Only FileNotFoundException falls back to the defaults; other load errors
                // propagate out of the constructor.
                doc.Load(cm.ConfigFolder + "\\" + this.name + ".xml");
            }
            catch (System.IO.FileNotFoundException ex)
            {
                if (this.log != null)
                {
                    log.Info("Configuration file not found (" + this.name + ") : " + ex.ToString());
                }
                else
                {
                    Console.WriteLine("Configuration file not found (" + this.name + ") : " + ex.ToString());
                }

                String dXml = defaultXML;

                doc.LoadXml(dXml);
                // The default document is saved so the next start finds a file to edit.
                doc.Save(cm.ConfigFolder + "\\" + this.name + ".xml");
            }


            // The last argument is the fallback passed to the configuration manager for a missing
            // value. For port it differs from the empty element in the default template.
            this.databaseServer = cm.GetString(doc, "database", "server", "localhost");
            this.databaseServerPort = cm.GetString(doc, "database", "port", "1444");
            this.databaseName = cm.GetString(doc, "database", "databasename", "dataoutput");
            this.databaseUser = cm.GetString(doc, "database", "username", "sa");
            this.databasePassword = cm.GetString(doc, "database", "password", "sa");
            this.configurationFolder = cm.ConfigFolder;
            this.useThreads = cm.GetBoolean(doc, "defaultrun", "threaded", true);
        }

        /// <summary>
        /// This can overwrite the local settings and store valid configuration.
        /// </summary>
        public void saveConfiguration()
        {
            ConfigurationManager cm = new ConfigurationManager(Application.StartupPath, ConfigurationManager.ClientLanguage.da, "LORVAFEN - ");
            XmlDocument doc = new XmlDocument();

            try
            {
                // The existing file is loaded so elements not set below, such as lastmonth,
                // lastweek and lastday, keep their values when it is saved back.
                doc.Load(cm.ConfigFolder + "\\" + this.name + ".xml");
            }
            catch (System.IO.FileNotFoundException)
            {
                String dXml = defaultXML;

                doc.LoadXml(dXml);
            }

            cm.SetString(doc, "database", "server", this.databaseServer);
            cm.SetString(doc, "database", "port", this.databaseServerPort);
            cm.SetString(doc, "database", "databasename", this.databaseName);
            cm.SetString(doc, "database", "username", this.databaseUser);
            cm.SetString(doc, "database", "password", this.databasePassword);
            cm.SetBoolean(doc, "defaultrun", "threaded", this.useThreads);

            doc.Save(cm.ConfigFolder + "\\" + this.name + ".xml");
        }

        /// <summary>
        /// This method is used to update the status area in the progress bar for the user.
        /// </summary>
        /// <param name="s"></param>
        protected void updateStatus(String s)
        {
            if (mon != null)
            {
                // Prefixes the message with the plugin's long name in parentheses so the monitor
                // shows which plugin is reporting.
                mon.updateStatus("(" + longname + ") : " + s);
            }
        }

        /// <summary>
        /// Monitor update functions
        /// </summary>
        protected void stepMajor()
        {
            if (mon != null)
            {
                mon.stepMajor();
            }
        }

        protected void resetMinor(int count)
        {
            if (mon != null)
            {
                mon.resetMinor(count);
            }
        }

        protected void stepMinor()
        {
            if (mon != null)
            {
                mon.stepMinor();
            }
        }

        /// <summary>
        /// Builds the representation of a patient (PatientObject) and a ContinuationBM that
        /// uses the patientobject. Then calls the method processPatient(..) to process the patient.
        /// </summary>
        protected void prepareAndProcessPatient(Int32 pId, DateTime date)
        {
            // Both stay null if lookup fails. A null cbm skips processing but still advances the
            // progress step below.
            PatientObject patient = null;
            ContinuationBusinessManager cbm = null;

            // Callers can run on several worker threads at once, so the check-then-add on the
            // shared dictionary happens under one lock. Without it, two workers could both miss
            // and both Add, and the second Add would throw.
            lock (this.thisLock)
            {
                // To speed up processing : if we have previously fetched the PatientObject, we store it in a cache, since this object does not change.
                if (!this.patientCache.ContainsKey(pId))
                {
                    // The 'as' cast stores null when the data manager returns some other type, and
                    // that null is cached too.
                    patient = DataManagerFactory.PatientDataManager.GetObjectByID(pId.ToString()) as PatientObject;
                    this.patientCache.Add(pId, patient);
                }
                else
                {
                    patient = this.patientCache[pId];
                }
            }
            // Only KeyNotFoundException is handled here. Other exceptions reach the caller: the
            // per-patient catch when not threaded, or e.Error in bw_RunWorkerCompleted when
            // threaded.
            try
            {
                cbm = BusinessManagers.continuationBusinessManager(patient);
            }
            catch (KeyNotFoundException e)
            {
                log.Error("Patientid " + pId + " do not have a ContinuationBusinessManager ?!");
                log.Error(e.ToString());
            }

            if (cbm != null)
            {
                this.processPatient(cbm, patient, date);
            }

            // Advanced for every patient that gets past the lookup, whether or not it was
            // processed, so the minor progress count matches the number of patients.
            this.stepMinor();
        }

        /// <summary>
        /// Find the patients (pId) whos journal has changed within the current month.
        /// </summary>
        /// <param name="monthToRun">test for all changes in this month</param>
        protected List<Int32> getPatientsWithJournalChanges(DateTime monthToRun)
        {
            List<Int32> pIdList = new List<int>();
            DataManager dentimgr = DataManagerFactory.DentistDataManager;
            dentimgr.GetDataList();


            log.Info(longname + " : Get patients with journal changes.");
            this.resetMinor(1);

            // AddDays(1 - Day) moves back to the first of the month: a run date on the 17th goes
            // back 16 days to the 1st. The range ends at the run date itself, not at the month's
            // end.
            List<Int32> modList = DataManagerFactory.JournalEntryDataManager.GetAllPatientsChanged(monthToRun.AddDays(-1 * monthToRun.Day + 1), monthToRun);

            return modList;
        }

        public void CollectJournalDataNonThreaded(List<Int32> patientsToProcess, DateTime month)
        {
            log.Debug(longname + " : nonThreaded number of patients : " + patientsToProcess.Count);
            foreach (Int32 pId in patientsToProcess)
            {
                // Each patient is isolated: a failure is logged with its id and the loop goes on
                // with the next one.
                try
                {
                    prepareAndProcessPatient(pId, month);
                }
                catch (Exception e)
                {
                    log.Error(longname + " : Exception during journal patient processing, patiendId : " + pId);
                    log.Error(longname + " : Exception stack : " + e.StackTrace);
                }
            }
            this.updateStatus("Journaloptælling færdig");
        }

        /// <summary>
        /// This method is the main method in this class, for the month selected by teh user, and processes all patients that
        /// have a journal edit in the month in question.
        /// </summary>
        /// <param name="month"></param>
        public Int32 runMonth(DateTime month)
        {
            this.updateStatus("Finder alle patienter med journalrettelser");
            // Despite the name, this holds every patient id returned for the month, not a filtered
            // set.
            List<Int32> nonFormerPIdList = getPatientsWithJournalChanges(month);

            this.stepMajor();

            this.updateStatus("Klar til at undersøge journaler for " + nonFormerPIdList.Count + " patienter");
            // The list overload below resets the minor count again to the same value and opens the
            // database connection itself.
            this.resetMinor(nonFormerPIdList.Count);
            this.runMonth(nonFormerPIdList, month);
            
            return 1;
        }

        public Int32 runMonth(List<Int32> patients, DateTime month)
        {
            log.Info(longname + " : Started.");
            // Must come before verifyBeforeRun, which queries destinationDb.
            ConnectToDestinationDB();

            // Any missing table triggers the whole initDatabaseSQL script, so the script has to
            // work when some tables already exist.
            if (this.verifyBeforeRun() == false)
            {
                initDatabase();
            }


            this.updateStatus("Klar til at undersøge journaler for " + patients.Count + " patienter");
            this.resetMinor(patients.Count);

            if (useThreads == false)
            {
                log.Info(longname + " : running non threaded.");
                CollectJournalDataNonThreaded(patients, month);
            }
            else
            {
                log.Info(longname + " : running threaded.");
                // Popping from a stack dispatches patients in reverse list order. With concurrent
                // workers, completion order is not fixed anyway.
                Stack<int> patientsToProcess = new Stack<Int32>(patients);

                while (patientsToProcess.Count > 0)
                {
                    // Single-threaded dispatch: only this loop starts workers, so an idle worker
                    // found by anyThreadsAvailable is still idle when getAvailableThread runs.
                    // RunWorkerAsync on a busy worker would throw InvalidOperationException.
                    if (this.anyThreadsAvailable(workers))
                    {
                        BackgroundWorker bw = this.getAvailableThread(workers);
                        bw.RunWorkerAsync(new PatientProcessArgs(patientsToProcess.Pop(), month));
                    }
                    else
                    {
                        // Sleeps between polls and pumps the message queue, keeping a Windows
                        // Forms caller responsive and letting completion notifications posted to
                        // it be handled.
                        Thread.Sleep(this.threadSleep);
                        Application.DoEvents();
                    }
                }
                // Waits for the last dispatched patients, so the status and progress updates below
                // come only after all workers are idle.
                while (this.anyThreadsBusy(workers))
                {
                    Thread.Sleep(this.threadSleep);
                    Application.DoEvents();
                }
            }

            this.updateStatus("Journaloptælling færdig");
            this.stepMajor();

            log.Info(longname + " : end.");

            return 1;
        }

        /// <summary>
        /// Builds a connection string, for connecting to the database, we want to save the results.
        /// </summary>
        /// <returns>the connection string</returns>
        protected string destinationDbURL()
        {
            // SQL authentication with the configured user and password. MultipleActiveResultSets
            // lets several commands be active on the single shared connection.
            return "user id=" + this.databaseUser +
        ";password=" + this.databasePassword +
        ";Data Source=" + this.databaseServer +
        ";Initial Catalog=" + this.databaseName +
        ";connection timeout=30" +
        ";Asynchronous Processing=True" +
        ";MultipleActiveResultSets=true;";
        }

        /// <summary>
        /// Connects to the target database, and sets the global db SqlConnection object, for use throughout the process
        /// </summary>
        protected void ConnectToDestinationDB()
        {
            // Created up front but stored only when no usable connection exists. An already open
            // destinationDb is kept as it is.
            SqlConnection db = new SqlConnection();
            if (this.destinationDb != null)
            {
                if (this.destinationDb.State != ConnectionState.Open)
                {
                    db.ConnectionString = destinationDbURL();
                    try
                    {
                        db.Open();
                    }
                    catch (SqlException ex)
                    {
                        // A failed open is logged and the unopened connection is still stored, so
                        // later commands on destinationDb fail when they run.
                        log.Error(longname + " : Cannot connect : " + ex.Message);
                    }
                    this.destinationDb = db;
                }
            }
            else
            {
                db.ConnectionString = destinationDbURL();
                try
                {
                    db.Open();
                }
                catch (SqlException ex)
                {
                    log.Error(longname + " : Cannot connect : " + ex.Message);
                }
                this.destinationDb = db;
            }

        }

        /// <summary>
        /// From a history of statuses, find  the one that is furthest in the future but within the current month
        /// </summary>
        protected InterventionStatusItem getLatestInterventionStatusInMonth(JournalBaseStatusCollection statusHistory, DateTime date)
        {
            // Only statuses with a Decided value inside the run date's month are considered. If
            // none qualify, the result is null.
            InterventionStatusItem tmpStatus = null;
            foreach (InterventionStatusItem status in statusHistory)
            {
                if (status.Decided != null)
                {
                    if (InCurrentMonth(status.Decided.Date, date))
                    {
                        if (tmpStatus != null)
                        {

                            // Strictly later dates replace the current pick, so on a tie the first
                            // status met wins. With decisions on the 3rd and 20th of the month and
                            // one early next month, the 20th is returned.
                            if (DateTime.Compare(status.Decided.Date, tmpStatus.Decided.Date) > 0)
                            {
                                tmpStatus = status;
                            }

                        }
                        else
                        {
                            tmpStatus = status;
                        }
                    }
                }
            }
            return tmpStatus;
        }

        /// <summary>
        /// From a history of statuses, find  the one that is furthest in the future but within the current month
        /// </summary>
        protected DiagnoseStatusItem getLatestDiagnoseStatusInMonth(JournalBaseStatusCollection statusHistory, DateTime date)
        {
            DiagnoseStatusItem tmpStatus = null;
            // Same selection as the intervention variant, applied to diagnose statuses: latest
            // Decided date within the month, first one wins on a tie, null when none qualify.
            foreach (DiagnoseStatusItem status in statusHistory)
            {
                if (status.Decided != null)
                {
                    if (InCurrentMonth(status.Decided.Date, date))
                    {
                        if (tmpStatus != null)
                        {

                            if (DateTime.Compare(status.Decided.Date, tmpStatus.Decided.Date) > 0)
                            {
                                tmpStatus = status;
                            }

                        }
                        else
                        {
                            tmpStatus = status;
                        }
                    }
                }
            }
            return tmpStatus;
        }

        /// <summary>
        /// Delete the old data for a given year month combination
        /// </summary>
        protected void clearOldData(DateTime date)
        {
            // We need this because the run method creats a connection and deletes all data (force delete)
            ConnectToDestinationDB();

            // Makes sure the tables exist before deleting from them, since DELETE on a missing
            // table fails.
            if (this.verifyBeforeRun() == false)
            {
                initDatabase();
            }

            // A second, separately opened connection, not destinationDb, runs the deletes.
            SqlConnection myConnection = new SqlConnection();
            myConnection.ConnectionString = this.destinationDbURL();
            myConnection.Open();
            SqlCommand delCommand = myConnection.CreateCommand();
            // Each table in the list is put into the statement in turn, trimmed.
            foreach (String table in this.tablesInStatistic.Split(','))
            {
                delCommand.CommandText = "DELETE FROM " + table.Trim() + " WHERE maaned = " + date.Month + " AND aar = " + date.Year;
                // ExecuteNonQuery runs inside the log message, so the delete happens and its
                // affected-row count is logged in the same step.
                log.Info("Slettede poster i " + table.Trim() + " år/måned : " + date.Year + "/" + date.Month + ". " + delCommand.ExecuteNonQuery() + " i alt.");
            }

        }

        /// <summary>
        /// Copy the table from source to table_dateTime, in order to allow the user to play around
        /// with the results.
        /// </summary>
        public void copyTables()
        {
            ConnectToDestinationDB();

            foreach (String tableName in this.tablesInStatistic.Split(','))
            {
                DateTime now = DateTime.Now;
                // Computed per table, so tables copied across a minute boundary get different
                // suffixes. A second copy within the same minute targets an existing table, which
                // SELECT INTO rejects.
                String nowStr = now.ToString("_ddMMyyyy_HHmm");
                // The table name fills both {0} slots: for a table "t" this copies into "t"
                // followed by the timestamp suffix.
                SqlCommand copyFromTable = new SqlCommand(String.Format(@"SELECT * INTO {0}" + nowStr + " FROM {0}", tableName.Trim())
                    , this.destinationDb);
                copyFromTable.CommandType = CommandType.Text;
                copyFromTable.ExecuteNonQuery();
            }
        }

        public int saveTableToFile(String filename)
        {
            String seperatorChar = ";";

            DataSet dataSet = new DataSet();
            ConnectToDestinationDB();


            // Only the first listed table is exported, and that name is not trimmed.
            String[] tables = this.tablesInStatistic.Split(',');

            // Overwrites any existing file and writes UTF-8.
            TextWriter writer = new StreamWriter(filename, false, Encoding.UTF8);

            SqlDataAdapter local = new SqlDataAdapter("SELECT * FROM " + tables[0], this.destinationDb);

            SqlCommandBuilder builder = new SqlCommandBuilder(local);

            DataTable dataTable = new DataTable();

            local.Fill(dataTable);

            int rows = 0;

            //	Write column header names (from data table)
            foreach (DataColumn column in dataTable.Columns)
            {
                // Each name is followed by the separator, so every line, header included, ends
                // with a semicolon.
                writer.Write(column.ColumnName + seperatorChar);
            }

            writer.WriteLine();
            //	Write rows
            foreach (DataRow row in dataTable.Rows)
            {
                rows++;
                foreach (object value in row.ItemArray)
                {
                    // Database nulls come through as DBNull, whose string form is empty, so they
                    // appear as empty fields.
                    writer.Write(value.ToString() + seperatorChar);
                }

                writer.WriteLine();

            }

            writer.Close();

            // Counts data rows only, not the header line.
            return rows;
        }

        protected class diagnoseStatusSorter : IComparer<DiagnoseItem>
        {
            public Int32 Compare(DiagnoseItem x, DiagnoseItem y)
            {
                // Negated comparison sorts by Documented date descending, newest first.
                return -1 * x.Status.Documented.Date.CompareTo(y.Status.Documented.Date);
            }

        }

        protected class interventionStatusSorter : IComparer<InterventionItem>
        {
            public Int32 Compare(InterventionItem x, InterventionItem y)
            {
                // Same descending order by Documented date, for interventions.
                return -1 * x.Status.Documented.Date.CompareTo(y.Status.Documented.Date);
            }
        }

        /// <summary>
        /// Finds the face involved in the diagnos/intervention
        /// </summary>
        /// <param name="lok"></param>
        static int PrimaryFace(JournalLocationObject lok)
        {
            // Returns -1 when the location has no laterality or is tissue. Returns its own
            // AnatomyId when the laterality code is absent or at most 8 characters. Otherwise it
            // looks up a matching neighbouring location.
            if (lok.Laterality == "")
            {
                return -1;
            }
            if (IsTissue(lok))
            {
                return -1;
            }
            if (lok.LateralitySksCode == null)
            {
                return lok.AnatomyId;
            }
            if (lok.LateralitySksCode != null && lok.LateralitySksCode.Length <= 8)
            {
                return lok.AnatomyId;
            }
            if (lok.LateralitySksCode != null)
            {
                // For a laterality code longer than 8 characters, only its first 8 characters are
                // compared against candidate locations.
                string lateral = lok.LateralitySksCode.Substring(0, 8);

                int wholeTooth = LastWholeTooth(lok);
                if (wholeTooth == -1)
                {
                    return -1;
                }
                // Checks up to five location entries keyed by consecutive ids starting at the
                // whole tooth's anatomy id. If that id is 40, keys "40" to "44" are tried. The
                // first entry with the same focus code and the 8-character laterality wins.
                for (int i = wholeTooth; i < wholeTooth + 5; ++i)
                {
                    JournalLocationObject jlot = (JournalLocationObject)DataManagerFactory.JournalEntryDataManager.Locations[i.ToString()];
                    if (jlot.FocusSksCode.Equals(lok.FocusSksCode, StringComparison.OrdinalIgnoreCase) && lateral.Equals(jlot.LateralitySksCode, StringComparison.OrdinalIgnoreCase))
                    {
                        return jlot.AnatomyId;
                    }
                }
            }
            return -1;
        }

        /// <summary>
        /// Detects if jlo is a root and therefore regarded as missing
        /// </summary>
        /// <param name="jlo"></param>
        static bool IsRoot(JournalLocationObject jlo)
        {
            // Treats a focus code longer than 8 characters as a root.
            if (jlo.FocusSksCode.Length > 8)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Find the last whole toth of jlo
        /// </summary>
        /// <param name="jlo"></param>
        /// <returns>-1 if no such tooth can be found</returns>
        static int LastWholeTooth(JournalLocationObject jlo)
        {
            // The anatomy id is derived from the focus name, and the helper's -1 is passed on when
            // no tooth is recognised.
            int jloAnt = JournalHelper.CalcAnatomiIdFromToothName(jlo.Focus);
            if (jloAnt != -1)
            {
                return jloAnt;
            }
            return -1;
        }

        /// <summary>
        /// Detects if jlo is tissue
        /// </summary>
        ///  <param name="jlo"></param>
        static bool IsTissue(JournalLocationObject jlo)
        {
            bool ret = false;
            if (jlo == null)
            {
                // A null location is rejected here, so PrimaryFace also throws for null once its
                // laterality check is passed.
                throw new ArgumentNullException("jlo");
            }
            if (jlo.LateralitySksCode != null)
            {

                // Case-insensitive prefix test on the laterality code. A null code counts as not
                // tissue.
                if (jlo.LateralitySksCode.StartsWith("TMTBBA09", StringComparison.OrdinalIgnoreCase))
                {
                    ret = true;
                }
            }
            return ret;
        }


        /// <summary>
        /// Get the userId who stated a journal element
        /// </summary>
        internal static int getUserIdFromJournalItemStatus(JournalBaseItem item)
        {
            // A null item matches none of the 'is' tests and ends in the NotSupportedException
            // below, as does any other item type.
            if (item is DiagnoseItem)
            {
                return ((DiagnoseItem)item).Status.Documented.UserId;
            }
            if (item is MaterialItem)
            {
                return ((MaterialItem)item).Status.Documented.UserId;
            }
            if (item is InterventionItem)
            {
                return ((InterventionItem)item).Status.Documented.UserId;
            }
            throw new NotSupportedException("Item was not recognized as either diagnose, intervention or material " + item);
        }

        /// <summary>
        /// Is there any threads in the thread array busy?
        /// </summary>
        /// <param name="workers"></param>
        protected Boolean anyThreadsBusy(BackgroundWorker[] workers)
        {
            // Linear scan that stops at the first busy worker. runMonth uses it to wait until the
            // whole pool is idle.
            foreach (BackgroundWorker worker in workers)
            {
                if (worker.IsBusy)
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Get an available thread from the array.
        /// </summary>
        /// <param name="workers"></param>
        protected BackgroundWorker getAvailableThread(BackgroundWorker[] workers)
        {

            // Returns the first idle worker in array order, or null when every worker is busy.
            // runMonth checks availability first.
            foreach (BackgroundWorker worker in workers)
            {
                if (worker.IsBusy == false)
                {
                    return worker;
                }
            }

            return null;
        }

        /// <summary>
        /// See if any thread is available.
        /// </summary>
        /// <param name="workers"></param>
        protected Boolean anyThreadsAvailable(BackgroundWorker[] workers)
        {

            foreach (BackgroundWorker worker in workers)
            {
                if (worker.IsBusy == false)
                {
                    return true;
                }
            }

            return false;
        }

        protected void bw_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            // Exceptions thrown inside bw_DoWork arrive here as e.Error instead of propagating.
            // They are logged, and the rest of the run continues.
            if (e.Error != null)
            {
                log.Error(longname + " : Exception during journal patient processing");
                log.Error(longname + " : Exception stack : " + e.Error.ToString());
            }
        }

        protected void bw_DoWork(object sender, DoWorkEventArgs e)
        {
            // The argument is the PatientProcessArgs built in runMonth, carrying the patient id
            // and the month being run.
            PatientProcessArgs a = (PatientProcessArgs)e.Argument;
            log.Debug(longname + " : bw_DoWork : " + a.Id);


            // Runs on a worker thread, so processPatient may execute for several patients at once,
            // up to the pool size.
            this.prepareAndProcessPatient(a.Id, a.Month);

        }

        /// <summary>
        /// Called once for each patient that has a continuation manager. When threaded, calls run
        /// concurrently, so implementations must synchronise any shared state they write, including
        /// destinationDb use.
        /// </summary>
        protected abstract void processPatient(ContinuationBusinessManager cbm, PatientObject patient, DateTime date);

    }
} // end namespace
