/*
 * Collects named result lists in memory and writes each entry as a row to a SQL table, stamped
 * with the month and year of the run date. When a new item has the same behandler and clinic id as
 * a stored one, its count is added to the stored one. Callers add results through either Add
 * overload and can read them back with getResults. They finish with generateOutput, which needs an
 * open connection. The single-item Add wraps its item in a list and passes it to the list Add, so
 * both overloads merge the same way.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;
using PrireRel.General;
using log4net;
using System.Reflection;

namespace PrireRel.CybeTor.StatisticCollector
{
    internal class StatisticsOutput : IOutputDocument
    {
        /// <summary>
        /// Maps each name to its list. A newly appended item is the caller's own object, so later
        /// merges change that caller's Counter.
        /// </summary>
        private readonly Dictionary<string, List<StatResultItem>> output;
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Only Month and Year of this date reach the output rows.
        /// </summary>
        private DateTime DateToRun;

        public StatisticsOutput(DateTime run)
        {
            DateToRun = run;
            output = new Dictionary<string, List<StatResultItem>>();
        }

        /// <summary>
        /// A null result or a null name is ignored, so nothing is stored.
        /// </summary>
        public void Add(String name, StatResultItem result)
        {
            if (result == null)
                return;

            List<StatResultItem> lst = new List<StatResultItem>{result};
                        
            if (name != null)
                Add(name, lst);
        }

        /// <summary>
        /// A null name or a null or empty list creates no key, so getResults for that name stays
        /// empty.
        /// </summary>
        public void Add(String name, List<StatResultItem> resultList)
        {
            if (name != null)
            {
                if(resultList == null)
                    return;

                if (resultList.Count == 0)
                    return;
                
                if(!output.ContainsKey(name))
                    output.Add(name, new List<StatResultItem>());

                // Summér alle tal for samme behandler / klinik
                List<StatResultItem> currentResult = output[name];
                // Example: stored (Behandler 5, Clinic 2, Counter 3) plus incoming (5, 2, 4)
                // becomes Counter 7. Incoming (5, 3, 1) has no match and is appended. Items
                // appended earlier in this same call can also be matched.
                foreach (StatResultItem resultItem in resultList)
                {
                    // Becomes true once any stored item matched, and then the incoming item is not
                    // appended.
                    bool shouldAdd = false;
                    foreach(StatResultItem cr in currentResult)
                    {
                        if(cr.Behandler == resultItem.Behandler && cr.Clinic == resultItem.Clinic)
                        {
                            cr.Counter += resultItem.Counter;
                            shouldAdd = true;
                        }
                    }

                    if(!shouldAdd)
                        currentResult.Add(resultItem);
                }
            }
        }

        /// <summary>
        /// Returns the stored list itself, so changes the caller makes show up in generateOutput.
        /// An unknown name gives a new empty list that is not stored.
        /// </summary>
        public List<StatResultItem> getResults(String p)
        {
            if (output.ContainsKey(p))
                return output[p];
            else
                return new List<StatResultItem>();
        }

        public void generateOutput(SqlConnection destinationDb)
        {
            // One prepared command serves every row. Its parameters are declared once, and their
            // values are overwritten for each item.
            SqlCommand command = new SqlCommand(null, destinationDb);
            try
            {
                command.CommandText = "INSERT INTO produktionsStatistik (navn,  maaned, aar, behandlerid, behandler, klinikid, klinik, vaerdi) "
                                                               + " VALUES (@navn, @maaned, @aar, @behandlerid, @behandler, @klinikid, @klinik, @vaerdi)";
                command.Parameters.Add("@navn", SqlDbType.VarChar, 255);
                command.Parameters.Add("@maaned", SqlDbType.Int);
                command.Parameters.Add("@aar", SqlDbType.Int);
                command.Parameters.Add("@behandlerid", SqlDbType.Int);
                command.Parameters.Add("@behandler", SqlDbType.VarChar, 255);
                command.Parameters.Add("@klinikid", SqlDbType.Int);
                command.Parameters.Add("@klinik", SqlDbType.VarChar, 255);
                command.Parameters.Add("@vaerdi", SqlDbType.Int);
                command.Prepare();
            }
            catch (SqlException e)
            {
                // Each SqlError is logged on its own, and execution then goes on into the insert
                // loop.
                for (int i = 0; i < e.Errors.Count; i++)
                {
                    log.Error("Prepare statement : Index #" + i + "\n" +
                        "Message: " + e.Errors[i].Message + "\n" +
                        "LineNumber: " + e.Errors[i].LineNumber + "\n" +
                        "Source: " + e.Errors[i].Source + "\n" +
                        "Procedure: " + e.Errors[i].Procedure + "\n");
                }
            }
            foreach (String navn in output.Keys)
            {
                if(navn == null)
                    continue;
                // Writes one row for each stored item under each name.
                foreach (StatResultItem item in output[navn])
                {
                    // Ids are passed as strings. The cast with as yields null both when nothing is
                    // found and when the object is of another type.
                    DentistObject behandler = PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.GetObjectByID(""+item.Behandler) as DentistObject;
                    ClinicObject klinik = PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetObjectByID(""+item.Clinic) as ClinicObject;
                    
                    // The fallback names let the row be inserted even when a lookup gives null.
                    String klinikNavn = (klinik == null) ? "Ukendt klinik" : klinik.Name;
                    String behandlerNavn = (behandler == null) ? "Ukendt behandler" : behandler.Name;

                    // A failed insert is logged and skipped, and the remaining rows are still
                    // attempted.
                    try
                    {
                        command.Parameters["@navn"].Value = navn;
                        // All rows from one call share the run date's month (1–12) and year.
                        command.Parameters["@maaned"].Value = DateToRun.Month;
                        command.Parameters["@aar"].Value = DateToRun.Year;
                        command.Parameters["@behandlerid"].Value = item.Behandler;
                        command.Parameters["@behandler"].Value = behandlerNavn;
                        command.Parameters["@klinikid"].Value = item.Clinic;
                        command.Parameters["@klinik"].Value = klinikNavn;
                        command.Parameters["@vaerdi"].Value = item.Counter;
                        command.ExecuteNonQuery();

                    }
                    catch (Exception e)
                    {
                        log.Error("Fejl indsaettelse af data : " + e.ToString());
                    }
                }
            }
            // Logged once the loop ends, whether or not any insert failed.
            log.Info("Data gemt");
        }
    }
}
