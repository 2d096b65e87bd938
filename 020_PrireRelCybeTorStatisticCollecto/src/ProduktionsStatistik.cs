/*
 * Collects monthly counts for each statistic defined in the plugin's XML file. before clears the
 * month through clearOldData, loads the definitions and creates the month's output. processPatient
 * then runs each definition on one patient, picking items through selectItems and counting them
 * with the definition's counter, and merges the patient's results into the shared output. after
 * writes that output to the destination database. before must run first, because processPatient
 * and after both use the output it creates.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.StatisticCollector
{
    /// <summary>
    /// Monthly production statistic: each definition in the plugin's configuration file picks
    /// journal items with one of the Filters and counts them per clinician with one of the
    /// Counters. The counts are summed in a StatisticsOutput and written to produktionsStatistik
    /// when the run ends.
    /// </summary>
    class ProduktionsStatistik : AbstractStatisticPlugin
    {
        /// <summary>
        /// Replaced by before on each run; until then it is empty and processPatient finds no
        /// definitions.
        /// </summary>
        private List<filterStructure> definitions = new List<filterStructure>();
        /// <summary>
        /// Null until before runs; processPatient and after both dereference it.
        /// </summary>
        private StatisticsOutput output;
        /// <summary>
        /// A private object used only as the lock for output.
        /// </summary>
        private object outputLock = new Object();

        public override string longname
        {
            get { return "Produktionsstatistik pr. måned"; }
        }

        public override string description
        {
            get { return "Optælling pr. behandler og klinik af de statistikker der er defineret i konfigurationsfilen. Resultatet gemmes i tabellen 'produktionsStatistik'"; }
        }

        public override int majorversion
        {
            get { return 2; }
        }

        public override int minorversion
        {
            get { return 0; }
        }

        public override string tablesInStatistic
        {
            get { return "produktionsStatistik"; }
        }

        /// <summary>
        /// Clears the month's old rows and reads the statistic definitions from the plugin's own
        /// configuration file, where they stand beside the database settings.
        /// </summary>
        public override void before(DateTime date)
        {
            clearOldData(date);

            // The file is named after the plugin's name inside configurationFolder, joined with a
            // backslash, so the path is Windows-style.
            XmlTextReader reader = new XmlTextReader(configurationFolder + "\\" + this.name + ".xml");
            try
            {
                // The parse result replaces any earlier definitions; if parse throws, the finally
                // still closes the reader and no new output is created.
                definitions = new ProduktionsStatistikOpsaetning(log).parse(reader, false);
            }
            finally
            {
                reader.Close();
            }
            // A new output on each call, so counts from an earlier month never mix into this one.
            output = new StatisticsOutput(date);
        }

        /// <summary>
        /// Writes the summed counts of the month.
        /// </summary>
        public override void after(DateTime date)
        {
            ConnectToDestinationDB();
            output.generateOutput(destinationDb);
        }

        public override int runWeek(DateTime week)
        {
            throw new NotImplementedException();
        }

        public override int runDay(DateTime day)
        {
            throw new NotImplementedException();
        }

        protected override void processPatient(ContinuationBusinessManager cbm, PatientObject patient, DateTime date)
        {
            // This patient's counts are collected here first, so the lock below is held only while
            // merging them.
            PatientJournalResult result = new PatientJournalResult(patient);

            foreach (filterStructure f in definitions)
            {
                // A failure in one definition is logged with the patient and the definition name,
                // and the remaining definitions still run for this patient.
                try
                {
                    List<JournalBaseItem> items = selectItems(f, cbm, patient, date);
                    // No matching items means no entry is added for this definition, rather than
                    // an entry of zero.
                    if (items.Count == 0)
                    {
                        continue;
                    }
                    // A counter type without a case here adds nothing and raises no error.
                    switch (f.counter)
                    {
                        case CounterType.SimpleCounter:
                            result.Add(f.name, Counters.SimpleCounter(items));
                            break;
                        case CounterType.ConstantCounter:
                            result.Add(f.name, Counters.ConstantCounter(items));
                            break;
                        case CounterType.ConstantCounterMaxOneEachDay:
                            result.Add(f.name, Counters.ConstantCounterMaxOneEachDay(items));
                            break;
                        case CounterType.DistinctFacesCounter:
                            // The tooth counters also get the definition's permanent and primary
                            // settings, and the weighted counter gets its weightTable.
                            result.Add(f.name, Counters.DistinctFacesCounter(items, f.permanent, f.primary));
                            break;
                        case CounterType.DistinctToothCounter:
                            result.Add(f.name, Counters.DistinctToothCounter(items, f.permanent, f.primary));
                            break;
                        case CounterType.ByPatientWeighted:
                            result.Add(f.name, Counters.ByPatientWeighted(items, f.weightTable));
                            break;
                        case CounterType.ConstantCounterMaxOneEachDayToothCounter:
                            result.Add(f.name, Counters.ConstantCounterMaxOneEachDayToothCounter(items, f.permanent, f.primary));
                            break;
                    }
                }
                catch (Exception e)
                {
                    log.Error(longname + " : Patient : " + patient.PatientId + ", statistik : " + f.name);
                    log.Error(longname + " : Exception : " + e.ToString());
                }
            }

            // The workers share one output document.
            lock (outputLock)
            {
                result.ToOutput(output);
            }
        }

        /// <summary>
        /// The journal items a definition counts for this patient in the month of date.
        /// </summary>
        private static List<JournalBaseItem> selectItems(filterStructure f, ContinuationBusinessManager cbm, PatientObject patient, DateTime date)
        {
            // Each filter looks in cbm for the month of date; only PatientIsAtLeast reads the
            // patient itself.
            switch (f.filter)
            {
                case FilterType.JournalContains:
                    return Filters.JournalContains(f.skscodes, cbm, date);
                case FilterType.JournalContainsStartetFirstStatus:
                    return Filters.JournalContainsStartetFirstStatus(f.skscodes, cbm, date);
                case FilterType.MaterialOnIntervention:
                    return Filters.MaterialOnIntervention(f.materials, f.interventions, cbm, date);
                case FilterType.InterventionOnDiagnose:
                    return Filters.InterventionOnDiagnose(f.interventions, f.diagnoses, cbm, date);
                case FilterType.PatientIsAtLeast:
                    // The age check is a gate. When it holds, the counted items come from
                    // JournalContains with the definition's skscodes; when it fails, the case
                    // breaks to the empty list.
                    if (Filters.PatientIsAtLeast(patient, date, f.age))
                    {
                        return Filters.JournalContains(f.skscodes, cbm, date);
                    }
                    break;
                case FilterType.JournalContainsAndMaterialOnIntervention:
                    // The material filter only decides whether to count; its own items are
                    // discarded and JournalContains supplies the ones counted, so one matching
                    // material item plus three skscode matches gives the three.
                    if (Filters.MaterialOnIntervention(f.materials, f.interventions, cbm, date).Count > 0)
                    {
                        return Filters.JournalContains(f.skscodes, cbm, date);
                    }
                    break;
            }
            // Also the result for a filter type with no case, so an unknown filter counts nothing.
            return new List<JournalBaseItem>();
        }

        public override string initDatabaseSQL
        {
            get
            {
                // Eight columns with no key or constraints, in a table of the same name that
                // tablesInStatistic gives.
                return "CREATE TABLE produktionsStatistik (" + Environment.NewLine +
                    "navn varchar(255)," + Environment.NewLine +
                    "maaned int," + Environment.NewLine +
                    "aar int," + Environment.NewLine +
                    "behandlerid int," + Environment.NewLine +
                    "behandler varchar(255)," + Environment.NewLine +
                    "klinikid int," + Environment.NewLine +
                    "klinik varchar(255)," + Environment.NewLine +
                    "vaerdi int" + Environment.NewLine +
                    ")" + Environment.NewLine;
            }
        }
    }
}
