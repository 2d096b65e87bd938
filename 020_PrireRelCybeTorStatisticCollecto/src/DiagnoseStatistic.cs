/*
 * Collects monthly diagnosis statistics and writes them as rows to a destination database. For
 * each patient, processPatient opens its own connection and prepares one parameterized insert
 * through prepareStatements. It sets the patient-level parameters once, then walks the diagnoses
 * and picks a decision status and date for each. Each tooth or region of a diagnosis whose date
 * passes the month check becomes one executed row. The command's parameters carry state from row
 * to row and from diagnosis to diagnosis, so every optional value is reset to DBNull or a neutral
 * value before it is filled. before clears earlier data for the date, and initDatabaseSQL gives
 * the table layout the insert writes to.
 */
using System;
using System.Collections;
using System.Data.SqlClient;
using PrireRel.General;
using PrireRel.CybeTor.Clinic;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.StatisticCollector
{
    /// <summary>
    /// Monthly plug-in that writes one diagnosestat row per tooth or region of each diagnosis of a
    /// patient whose chosen decision date falls in the processed month. Weekly and daily runs are
    /// not supported.
    /// </summary>
    class DiagnoseStatistic : AbstractStatisticPlugin
    {
        public override string longname => "Diagnose statistik pr måned";

        public override string description => "Månedelig statistik for diagnoser";

        public override int majorversion => 2;

        public override int minorversion => 0;

        /// <summary>
        /// Same table name as in initDatabaseSQL and the INSERT text. Keep them matching if the
        /// table is renamed.
        /// </summary>
        public override string tablesInStatistic => "diagnosestat";

        /// <summary>
        /// Runs before patients are processed for a date and delegates to the base class's
        /// clearOldData with that date.
        /// </summary>
        public override void before(DateTime date)
        {
            clearOldData(date);
        }

        /// <summary>
        /// Sets the command text, declares every parameter with its SQL type and size, and prepares
        /// the command once per connection. processPatient then only assigns values and executes. A
        /// SqlException during setup is logged per error entry and not rethrown, so the caller
        /// still gets the command back.
        /// </summary>
        public SqlCommand prepareStatements(SqlCommand myCommand)
{
            try
            {
                // aar, maaned and dag are not sent as separate values; SQL Server derives them
                // from @tidsstempel with DATEPART. A timestamp on day 15 of month 3 stores maaned
                // 3 and dag 15. foedselsaar is likewise taken from the year part of @foedselsdato.
                myCommand.CommandText = "INSERT INTO diagnoseStat (begreb, aar, maaned, dag, tidsstempel, behandlerid, behandler, klinik, klinikid, kommunekode, cpr, foedselsaar, tand, region,patientstatus, skolekode, skoledistrikt, status, flade1, flade2, flade3, flade4, flade5, statuskode, stamklinik, stamklinikid, ortoklinik, ortoklinikid)  VALUES (@begreb, DATEPART(year, @tidsstempel), DATEPART(month,@tidsstempel), DATEPART(day, @tidsstempel), @tidsstempel, @behandlerid, @behandler, @klinik, @klinikid, @kommunekode, @cpr, DATEPART( year, @foedselsdato), @tand, @region,@patientstatus, @skolekode, @skoledistrikt, @status, @flade1, @flade2, @flade3, @flade4, @flade5, @statuskode, @stamklinik, @stamklinikid, @ortoklinik, @ortoklinikid)";
                myCommand.Parameters.Add("@begreb", System.Data.SqlDbType.VarChar, 255);
                myCommand.Parameters.Add("@tidsstempel", System.Data.SqlDbType.DateTime);
                myCommand.Parameters.Add("@behandlerid", System.Data.SqlDbType.Int);
                myCommand.Parameters.Add("@behandler", System.Data.SqlDbType.VarChar, 255);
                myCommand.Parameters.Add("@klinik", System.Data.SqlDbType.VarChar, 255);
                myCommand.Parameters.Add("@klinikid", System.Data.SqlDbType.Int);
                myCommand.Parameters.Add("@kommunekode", System.Data.SqlDbType.Int);
                myCommand.Parameters.Add("@foedselsdato", System.Data.SqlDbType.DateTime);
                myCommand.Parameters.Add("@cpr", System.Data.SqlDbType.VarChar, 10);
                myCommand.Parameters.Add("@tand", System.Data.SqlDbType.Char, 4);
                myCommand.Parameters.Add("@region", System.Data.SqlDbType.VarChar, 255);
                myCommand.Parameters.Add("@flade1", System.Data.SqlDbType.Int);
                myCommand.Parameters.Add("@flade2", System.Data.SqlDbType.Int);
                myCommand.Parameters.Add("@flade3", System.Data.SqlDbType.Int);
                myCommand.Parameters.Add("@flade4", System.Data.SqlDbType.Int);
                myCommand.Parameters.Add("@flade5", System.Data.SqlDbType.Int);
                myCommand.Parameters.Add("@patientstatus", System.Data.SqlDbType.VarChar, 255);
                myCommand.Parameters.Add("@skolekode", System.Data.SqlDbType.Int);
                myCommand.Parameters.Add("@skoledistrikt", System.Data.SqlDbType.Int);
                myCommand.Parameters.Add("@stamklinik", System.Data.SqlDbType.VarChar, 255);
                myCommand.Parameters.Add("@stamklinikid", System.Data.SqlDbType.Int);
                myCommand.Parameters.Add("@ortoklinik", System.Data.SqlDbType.VarChar, 255);
                myCommand.Parameters.Add("@ortoklinikid", System.Data.SqlDbType.Int);
                myCommand.Parameters.Add("@status", System.Data.SqlDbType.VarChar, 255);
                myCommand.Parameters.Add("@statuskode", System.Data.SqlDbType.VarChar, 255);
                // Prepare needs an explicit size on every variable-length parameter, which is why
                // each VarChar and Char declaration carries one.
                myCommand.Prepare();
            }
            catch (SqlException ee)
            {
                // A single SqlException can hold several server errors, so each entry's message,
                // line, source and procedure is logged separately.
                for (int ei = 0; ei < ee.Errors.Count; ei++)
                {
                    log.Error(this.longname + " : Insert diagnose : Index #" + ei + "\n" +
                        "Message: " + ee.Errors[ei].Message + "\n" +
                        "LineNumber: " + ee.Errors[ei].LineNumber + "\n" +
        "Source: " + ee.Errors[ei].Source + "\n" +
        "Procedure: " + ee.Errors[ei].Procedure + "\n");
                }
            }
            // The same command object is returned whether or not preparation succeeded.
            return myCommand;
        }

        public override int runWeek(DateTime month)
        {
            throw new NotImplementedException();
        }

        public override int runDay(DateTime month)
        {
            throw new NotImplementedException();
        }

        /// <summary>
        /// Handles one patient end to end on its own connection. A failure that is not caught
        /// inside the method is logged by the outer catch and ends that patient's remaining
        /// diagnoses. The connection is then still closed at the end. An exception while opening
        /// the connection or preparing the command occurs before that try block and reaches the
        /// caller.
        /// </summary>
        protected override void processPatient(ContinuationBusinessManager cbm, PatientObject patient, DateTime date)
        {
            //open connection
            var myConnection = new SqlConnection();
            // The connection string comes from the base class's destinationDbURL, so rows go to
            // the statistics database and not to the source journal.
            myConnection.ConnectionString = destinationDbURL();
            myConnection.Open();

            var myCommand = new SqlCommand();
            myCommand.Connection = myConnection;
            // The returned command replaces the local reference; it is the same object, now
            // carrying the INSERT text and parameters.
            myCommand = this.prepareStatements(myCommand);

            DiagnoseCollection diags = cbm.Diagnoses;
            InterventionCollection intervs = cbm.Interventions;

            try
            {
                this.updateStatus("Processing patient " + patient.PatientId + " - " + patient.Firstname + " " + patient.Lastname);
                // The patient status code is turned into display text through the "patientStatus"
                // keyword list, and that text is what gets stored.
                Keyword km = PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.GetKeyword("patientStatus");
                string ptStatus = patient.PatientStatus != null ? km.GetItemText(Convert.ToString(patient.PatientStatus.Value)) : null;
                // default value is to be saved
                myCommand.Parameters["@stamklinik"].IsNullable = true;
                // The home clinic columns default to NULL and are overwritten only when the
                // patient has a preferred clinic id. If the clinic lookup returns null, the id is
                // still stored but the name stays NULL.
                myCommand.Parameters["@stamklinik"].Value = DBNull.Value;
                myCommand.Parameters["@stamklinikid"].IsNullable = true;
                myCommand.Parameters["@stamklinikid"].Value = DBNull.Value;
                ClinicObject clinic = null;
                // The clinic variable is reused for the orthodontic and treating-clinic lookups
                // further down, so its value here matters only inside this block.
                if (patient.PreferredDentalClinicid != null)
                {
                    clinic = PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetObjectByID(Convert.ToString(patient.PreferredDentalClinicid)) as PrireRel.General.ClinicObject;
                    myCommand.Parameters["@stamklinikid"].IsNullable = false;
                    myCommand.Parameters["@stamklinikid"].Value = patient.PreferredDentalClinicid.Value;
                    if (clinic != null)
                    {
                        myCommand.Parameters["@stamklinik"].Value = clinic.Name;
                        myCommand.Parameters["@stamklinik"].IsNullable = false;
                    }
                }
                // default value is to be saved
                myCommand.Parameters["@ortoklinik"].IsNullable = true;
                myCommand.Parameters["@ortoklinik"].Value = DBNull.Value;
                myCommand.Parameters["@ortoklinikid"].IsNullable = true;
                myCommand.Parameters["@ortoklinikid"].Value = DBNull.Value;
                // Same pattern for the orthodontic clinic: the id is written whenever present, and
                // the name only when the lookup finds a clinic.
                if (patient.PreferredOrthoClinicid != null)
                {
                    clinic = PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetObjectByID(Convert.ToString(patient.PreferredOrthoClinicid)) as PrireRel.General.ClinicObject;
                    myCommand.Parameters["@ortoklinikid"].Value = patient.PreferredOrthoClinicid.Value;
                    if (clinic != null)
                    {
                        myCommand.Parameters["@ortoklinik"].Value = clinic.Name;
                        myCommand.Parameters["@ortoklinik"].IsNullable = false;
                    }
                }
                // default value is to be saved
                myCommand.Parameters["@kommunekode"].IsNullable = true;
                myCommand.Parameters["@kommunekode"].Value = DBNull.Value;
                // The municipality code stays NULL unless HomeCountyCode has a value.
                if (patient.HomeCountyCode != null)
                {
                    myCommand.Parameters["@kommunekode"].IsNullable = false;
                    myCommand.Parameters["@kommunekode"].Value = patient.HomeCountyCode.Value;
                }
                // This lookup repeats the one at the top of the try block with the same input, so
                // ptStatus ends up with the same value.
                km = PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.GetKeyword("patientStatus");
                ptStatus = patient.PatientStatus != null ? km.GetItemText(Convert.ToString(patient.PatientStatus.Value)) : null;
                myCommand.Parameters["@patientstatus"].Value = (object)ptStatus ?? DBNull.Value;
                myCommand.Parameters["@cpr"].Value = patient.Cpr;
                // Only the year of this value reaches the table, through DATEPART in the INSERT.
                myCommand.Parameters["@foedselsdato"].Value = patient.BirthDay;
                // default value is to be saved.
                myCommand.Parameters["@skolekode"].Value = DBNull.Value;
                myCommand.Parameters["@skolekode"].IsNullable = true;
                if (patient.SchoolCode != null)
                {
                    myCommand.Parameters["@skolekode"].Value = patient.SchoolCode.Value;
                    myCommand.Parameters["@skolekode"].IsNullable = false;
                }
                // The school district is reset to NULL first, so a failure in the guarded read
                // below still leaves a defined value.
                myCommand.Parameters["@skoledistrikt"].Value = DBNull.Value;
                myCommand.Parameters["@skoledistrikt"].IsNullable = true;

                // default value is to use if no new value is found.
                try
                {
                    // something strange going one here - server error?
                    if (patient.SchoolDistrictCode != null)
                    {
                        myCommand.Parameters["@skoledistrikt"].Value = patient.SchoolDistrictCode.Value;
                        myCommand.Parameters["@skoledistrikt"].IsNullable = false;
                    }
                }
                catch (Exception eskold)
                {
                    // After any exception while reading the district, the column falls back to
                    // NULL and the patient's rows are still written.
                    log.Info(this.longname + " : (Nothing lost in export) : Error in handling null value from skoledistrict - server error? " + eskold.ToString());
                    myCommand.Parameters["@skoledistrikt"].Value = DBNull.Value;
                    myCommand.Parameters["@skoledistrikt"].IsNullable = true;
                }

                // insert diagnose in stat-database
                bool foundDiagnose = false;
                // These carry the chosen decision time, user id and lowercased initials into the
                // row. performer and initials are reset for each diagnosis, so one diagnosis never
                // reuses another's values.
                DateTime ts = DateTime.Now;
                int performer = 0;
                string initials = "";
                // Each pass either inserts rows for one diagnosis or skips it. Skipped cases are
                // an SKS code listed in ignoreSKS, no decided status, or a chosen date that
                // InCurrentMonth rejects for the processed date.
                foreach (DiagnoseItem diag in (ArrayList)diags)
                {
                    DateTime tdiag = DateTime.Now;
                    foundDiagnose = false;
                    performer = 0;
                    DiagnoseStatusItem dstatus = null;

                    // Diagnoses whose SKS code appears in ignoreSKS are never exported; each skip
                    // is logged at info level.
                    if (!this.ignoreSKS.Contains(diag.SKSCode))
                    {
                        // use current StatusItem
                        if (diag.Status.Decided != null)
                        {
                            // The current status is the starting candidate. Without a decision on
                            // it, tdiag stays at the current time and dstatus stays null unless a
                            // history entry qualifies.
                            tdiag = diag.Status.Decided.Date;
                            dstatus = diag.Status;
                        }

                        // Check if date has became more actual in statushistory
                        foreach (DiagnoseStatusItem dhiststatus in diag.statusHistory)
                        {
                            if (dhiststatus.Decided != null)
                            {
                                // A history entry replaces the candidate only when its decision
                                // date is earlier. The result is therefore the earliest decided
                                // date across the current status and the history. With a current
                                // decision on day 20 and history decisions on days 5 and 12, day
                                // 5's entry is chosen.
                                if (DateTime.Compare(dhiststatus.Decided.Date, tdiag) < 0)
                                {
                                    tdiag = dhiststatus.Decided.Date;
                                    dstatus = dhiststatus;
                                }
                            }
                        }

                        // all is saved for which within the current month
                        if (dstatus != null && AbstractStatisticPlugin.InCurrentMonth(tdiag, date))
                        {
                            // Timestamp, performer and initials all come from the chosen status
                            // entry, which may be a history entry and not the current status.
                            foundDiagnose = true;
                            ts = dstatus.Decided.Date; // StatusTime
                            performer = dstatus.Decided.UserId;
                            initials = "";
                            if (dstatus.Decided.Initials != null)
                            {
                                initials = dstatus.Decided.Initials.ToLower();
                            }
                        }
                    }
                    else
                    {
                        log.Info(this.longname + " : Diagnose with SKS code " + diag.SKSCode + " skipped.");
                    }

                    // Only diagnoses that passed the SKS and month checks reach the parameter
                    // filling and inserts below.
                    if (foundDiagnose)
                    { // in month interval
                        try
                        {
                            // This block fills the per-row values. An exception here is logged,
                            // and no row is inserted for this diagnosis.
                            myCommand.Parameters["@begreb"].Value = diag.Term;
                            // ts holds the chosen status's decision date, so the row's year, month
                            // and day columns describe the decision and not the time of export.
                            myCommand.Parameters["@tidsstempel"].Value = ts;
                            myCommand.Parameters["@behandlerid"].Value = performer;
                            myCommand.Parameters["@behandler"].Value = initials;

                            // The treating clinic is taken from the patient, not from the
                            // diagnosis, so every row for this patient gets the same klinik
                            // values. The lookup is repeated for each diagnosis.
                            myCommand.Parameters["@klinikid"].IsNullable = true;
                            myCommand.Parameters["@klinikid"].Value = DBNull.Value;
                            myCommand.Parameters["@klinik"].Value = DBNull.Value;
                            myCommand.Parameters["@klinik"].IsNullable = true;
                            if (patient.ClinicId != null)
                            {
                                myCommand.Parameters["@klinikid"].IsNullable = false;
                                myCommand.Parameters["@klinikid"].Value = patient.ClinicId.Value;
                                clinic = PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetObjectByID(Convert.ToString(patient.ClinicId)) as PrireRel.General.ClinicObject;

                                if (clinic != null)
                                {
                                    myCommand.Parameters["@klinik"].Value = clinic.Name;
                                    myCommand.Parameters["@klinik"].IsNullable = false;
                                }
                            }

                            // status and statuskode always come from the diagnosis's current
                            // status, even when the timestamp and performer came from an older
                            // history entry.
                            myCommand.Parameters["@status"].Value = diag.Status.Term;
                            if (diag.Status.SKScode != null)
                            {
                                myCommand.Parameters["@statuskode"].IsNullable = false;
                                myCommand.Parameters["@statuskode"].Value = diag.Status.SKScode;
                            }
                            else
                            {
                                myCommand.Parameters["@statuskode"].IsNullable = true;
                                myCommand.Parameters["@statuskode"].Value = DBNull.Value;
                            }
                        }
                        catch (Exception e)
                        {
                            log.Error(this.longname + " : Patient with pId : " + patient.PatientId + ", cannot handle intervention data.");
                            log.Error(this.longname + " : Exception : " + e.ToString());
                            continue;
                        }
                        try
                        {
                            // All location parameters are cleared at the start of each tooth or
                            // region, so surface flags from an earlier one are not carried over;
                            // consecutive locations with the same focus share one row.
                            string previousFocus = null;
                            // Worked example: locations with focus 16, 16 and 21 give two rows.
                            // The first 16 clears the values and sets tand 16 with its surface
                            // flag. The second 16 only adds another flag. At 21 the row for 16 is
                            // executed, then the values are cleared for 21, and the insert after
                            // the loop writes the row for 21.
                            foreach (var jlo in diag.Location.Locations)
                            {
                                // On the first location, previousFocus is null, so Equals returns
                                // false and the clearing branch runs without inserting anything.
                                if (!jlo.Focus.Equals(previousFocus))
                                {
                                    // An insert failure for one tooth or region is logged, and the
                                    // loop continues with the next focus.
                                    if (previousFocus != null)
                                    {
                                        try
                                        {
                                            // insert the row of the previous tooth or region
                                            myCommand.ExecuteNonQuery();
                                        }
                                        catch (SqlException eloc)
                                        {
                                            log.Error(this.longname + " : Insert diagnose : " + eloc.Message);
                                        }
                                    }
                                    previousFocus = jlo.Focus;
                                    // Surfaces use 0 for absent and 1 for present, not NULL; tand
                                    // and region use an empty string when not applicable.
                                    myCommand.Parameters["@region"].Value = "";
                                    myCommand.Parameters["@tand"].Value = "";
                                    myCommand.Parameters["@flade1"].Value = 0;
                                    myCommand.Parameters["@flade2"].Value = 0;
                                    myCommand.Parameters["@flade3"].Value = 0;
                                    myCommand.Parameters["@flade4"].Value = 0;
                                    myCommand.Parameters["@flade5"].Value = 0;
                                }
                                // A focus matching toothMatch is stored as a tooth with region
                                // empty. Any other focus is stored as a region with tand empty,
                                // and its laterality is ignored.
                                if (this.toothMatch.IsMatch(jlo.Focus))
                                {
                                    myCommand.Parameters["@region"].Value = "";
                                    myCommand.Parameters["@tand"].Value = jlo.Focus;
                                    if (jlo.Laterality != null)
                                    {
                                        // The trimmed laterality becomes part of the parameter
                                        // name, so it must be 1 to 5. Any other value names a
                                        // parameter that does not exist, and no flag is set.
                                        if (myCommand.Parameters.Contains("@flade" + (jlo.Laterality.Trim())))
                                        {
                                            // A laterality of " 3 " trims to "3" and sets flade3
                                            // to 1. Several locations on the same tooth can set
                                            // several flags on one row.
                                            myCommand.Parameters["@flade" + (jlo.Laterality.Trim())].Value = 1;
                                        }
                                    }
                                }
                                else
                                {
                                    // For a region, the last location in a run of equal focus
                                    // values decides the stored value, which is that same focus.
                                    myCommand.Parameters["@region"].Value = jlo.Focus;
                                    myCommand.Parameters["@tand"].Value = "";
                                }

                            }
                        }
                        catch (SqlException ee)
                        {
                            // Only SQL errors from the location loop are caught here. Other
                            // exceptions, such as a location without a focus, reach the outer
                            // catch and end processing of this patient.
                            log.Error(this.longname + " : inserting values i localtions ");
                            for (int ei = 0; ei < ee.Errors.Count; ei++)
                            {
                                log.Error(this.longname + " : Insert diagnose : Index #" + ei + "\n" +
                                    "Message: " + ee.Errors[ei].Message + "\n" +
                                    "LineNumber: " + ee.Errors[ei].LineNumber + "\n" +
                    "Source: " + ee.Errors[ei].Source + "\n" +
                    "Procedure: " + ee.Errors[ei].Procedure + "\n");
                            }
                        }

                        // This insert writes the row for the last tooth or region handled by the
                        // loop. If the diagnosis has no locations, it still runs once with
                        // whatever location values the parameters already hold.
                        try
                        {
                            // insert diagnose row
                            myCommand.ExecuteNonQuery();
                        }
                        catch (SqlException e)
                        {
                            // A failed final insert is logged per error entry, and processing
                            // moves on to the next diagnosis.
                            for (int i = 0; i < e.Errors.Count; i++)
                            {
                                log.Error(this.longname + " : Insert diagnose : Index #" + i + "\n" +
                                    "Message: " + e.Errors[i].Message + "\n" +
                                    "LineNumber: " + e.Errors[i].LineNumber + "\n" +
                    "Source: " + e.Errors[i].Source + "\n" +
                    "Procedure: " + e.Errors[i].Procedure + "\n");
                            }
                        }

                        log.Debug(this.longname + " : Found diagnose.");
                    }
                    log.Debug(this.longname + " : STOP : Processing patient " + patient.PatientId + " - " + patient.Firstname + " " + patient.Lastname);
                }
            }
            catch (Exception e)
            {
                // Catches anything not handled inside the diagnosis loop. The patient id is logged
                // on its own line before the exception, so the failing journal can be found.
                log.Error(this.longname + " : Patient : " + patient.PatientId);
                log.Error(this.longname + " : Exception during processing of patient journal", e);
            }
            // Closed outside the try block, so it runs after both normal completion and a caught
            // exception.
            myConnection.Close();
        }

        public override string initDatabaseSQL => "CREATE TABLE diagnosestat (" + Environment.NewLine
                + "begreb varchar(255), " + Environment.NewLine
                + "aar int, " + Environment.NewLine
                + "maaned int, " + Environment.NewLine
                + "dag int," + Environment.NewLine
                + "tidsstempel datetime," + Environment.NewLine
                + "behandler varchar(255)," + Environment.NewLine
                + "behandlerid int," + Environment.NewLine
                + "klinik varchar(255)," + Environment.NewLine
                + "klinikid int," + Environment.NewLine
                + "kommunekode int," + Environment.NewLine
                + "foedselsaar int," + Environment.NewLine
                + "cpr char(10)," + Environment.NewLine
                + "patientstatus varchar(255)," + Environment.NewLine
                + "region varchar(255)," + Environment.NewLine
                + "tand char(4)," + Environment.NewLine
                + "flade1 int," + Environment.NewLine
                + "flade2 int," + Environment.NewLine
                + "flade3 int," + Environment.NewLine
                + "flade4 int," + Environment.NewLine
                + "flade5 int," + Environment.NewLine
                + "stamklinik varchar(255)," + Environment.NewLine
                + "stamklinikid int," + Environment.NewLine
                + "ortoklinik varchar(255)," + Environment.NewLine
                + "ortoklinikid int," + Environment.NewLine
                + "skoledistrikt int," + Environment.NewLine
                + "skolekode int," + Environment.NewLine
                + "status varchar(255)," + Environment.NewLine
                + "statuskode varchar(255)" + Environment.NewLine
                + ")" + Environment.NewLine;
    }
}
