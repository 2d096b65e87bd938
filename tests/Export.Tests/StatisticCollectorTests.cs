using System;
using System.Collections.Generic;
using System.Data.Common;
using System.IO;
using System.Windows.Forms;
using Npgsql;
using NUnit.Framework;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Patient.DL;
using PrireRel.CybeTor.StatisticCollector;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Tests
{
    /// <summary>
    /// The statistics collector's (020) intervention statistic writes a journal stored in the
    /// application-server stand-in (seed user admin/admin, at APPSERVER_URL, else as shipped
    /// http://127.0.0.1:8080/CYBETOR/XMLController) into PostgreSQL through the SqlClient stand-in,
    /// in the database of EXPORT_TEST_DB (default: the local prirerel_test). The client is set up as
    /// the collector's engine sets it up, but with its server settings in a folder of its own
    /// instead of the machine-wide one. The statistics read their settings from the Config folder
    /// beside the running program (Application.StartupPath), which under the test runner is the
    /// test host's folder: the test puts the copies it was built with there for the time of the run.
    /// </summary>
    [TestFixture]
    public class StatisticCollectorTests
    {
        private const string DefaultConnectionString = "Data Source=127.0.0.1,5432;Initial Catalog=prirerel_test;User ID=prirerel;Password=prirerel";
        private const string ShippedServerUrl = "http://127.0.0.1:8080/CYBETOR/XMLController";

        private string hostConfigFolder;
        private bool hostConfigFolderMade;
        private string clientFolder;

        [OneTimeSetUp]
        public void PutSettingsBesideTheTestHost()
        {
            hostConfigFolder = Path.Combine(Application.StartupPath, "Config");
            hostConfigFolderMade = !Directory.Exists(hostConfigFolder);
            Directory.CreateDirectory(hostConfigFolder);
            foreach (string file in Directory.GetFiles(Path.Combine(TestContext.CurrentContext.TestDirectory, "Config")))
            {
                File.Copy(file, Path.Combine(hostConfigFolder, Path.GetFileName(file)), true);
            }
        }

        [OneTimeTearDown]
        public void RemoveSettingsBesideTheTestHost()
        {
            if (hostConfigFolderMade)
            {
                Directory.Delete(hostConfigFolder, true);
            }
            if (clientFolder != null)
            {
                Directory.Delete(clientFolder, true);
            }
        }

        [Test]
        public void InterventionStatisticWritesARowPerToothOfAnInterventionDecidedThisMonth()
        {
            AbstractStatisticPlugin statistic = LogIn("InterventionStatistic");

            // A patient with a diagnosis on +6 and a filling on its surfaces 1 and 2, stored as the
            // journal input stores it; the server decides new items at once.
            string cpr;
            ContinuationBusinessManager cbm = NewPatient(out cpr);
            DiagnoseItem diagnose = cbm.createDiagnoseItem("DK004Q", new LocationReference(229));
            InterventionItem filling = cbm.createInterventionItem();
            filling.SKSCode = "BEAO00";
            filling.Location = new LocationReference(new int[] { 230, 231 });
            diagnose.Interventions.Add(filling);
            cbm.Commit();

            DateTime now = DateTime.Now;
            using (NpgsqlConnection connection = Run(statistic, now))
            using (NpgsqlCommand rows = new NpgsqlCommand("SELECT begreb, aar, maaned, tand, flade1, flade2, flade3, behandlerid, status, stamklinikid, foedselsaar"
                                                         + " FROM interventionStat WHERE cpr = @cpr", connection))
            {
                rows.Parameters.AddWithValue("cpr", cpr);
                using (NpgsqlDataReader row = rows.ExecuteReader())
                {
                    Assert.That(row.Read(), Is.True, "no row for the patient");
                    Assert.That(row["begreb"], Is.EqualTo("BEAO00"));
                    Assert.That(row["aar"], Is.EqualTo(now.Year));
                    Assert.That(row["maaned"], Is.EqualTo(now.Month));
                    Assert.That(((string)row["tand"]).Trim(), Is.EqualTo("+6"));
                    Assert.That(new[] { row["flade1"], row["flade2"], row["flade3"] }, Is.EqualTo(new object[] { 1, 1, 0 }));
                    Assert.That(row["behandlerid"], Is.EqualTo(PrireRel.Framework.Statics.TMCUser.UserId));
                    Assert.That(row["status"], Is.EqualTo("TMTABB03"));
                    Assert.That(row["stamklinikid"], Is.EqualTo(1));
                    Assert.That(row["foedselsaar"], Is.EqualTo(2010));
                    Assert.That(row.Read(), Is.False, "one row for the two surfaces of one tooth");
                }
            }
        }

        [Test]
        public void InterventionDayCountDatesARowByItsStatusInTheMonth()
        {
            AbstractStatisticPlugin statistic = LogIn("InterventionPatientDagsOptaelning");
            // The user decides the statuses set below, as after the client's login.
            PrireRel.Framework.Statics.TMCApprover = PrireRel.Framework.Statics.TMCUser;

            // A filling begun last month (its decision dated so, as the server stores it) and
            // finished this month; last month is counted.
            DateTime lastMonth = DateTime.Now.AddMonths(-1);
            string cpr;
            ContinuationBusinessManager cbm = NewPatient(out cpr);
            DiagnoseItem diagnose = cbm.createDiagnoseItem("DK004Q", new LocationReference(229));
            InterventionItem filling = cbm.createInterventionItem();
            filling.SKSCode = "BEAO00";
            filling.Location = new LocationReference(229);
            diagnose.Interventions.Add(filling);
            typeof(BaseStatusItem).GetMethod("setApproved", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance)
                .Invoke(filling.Status, new object[] { lastMonth, PrireRel.Framework.Statics.TMCUser.UserId });
            filling.Status.SKScode = "TMTABB07";
            cbm.Commit();
            cbm.Edit();
            filling.Status.SKScode = "TMTABB02";
            cbm.Commit();

            using (NpgsqlConnection connection = Run(statistic, lastMonth))
            using (NpgsqlCommand rows = new NpgsqlCommand("SELECT aar, maaned FROM interventiondagsoptaelning WHERE cpr = @cpr", connection))
            {
                rows.Parameters.AddWithValue("cpr", cpr);
                using (NpgsqlDataReader row = rows.ExecuteReader())
                {
                    Assert.That(row.Read(), Is.True, "no row for the patient");
                    Assert.That(new[] { row["aar"], row["maaned"] }, Is.EqualTo(new object[] { lastMonth.Year, lastMonth.Month }));
                }
            }
        }

        [Test]
        public void DiagnoseStatisticWritesARowPerToothOfADiagnosisOnTwoTeeth()
        {
            AbstractStatisticPlugin statistic = LogIn("DiagnoseStatistic");

            // One diagnosis on the surfaces 1 and 2 of +6 and on 6+.
            string cpr;
            ContinuationBusinessManager cbm = NewPatient(out cpr);
            cbm.createDiagnoseItem("DK004Q", new LocationReference(new int[] { 230, 231, 295 }));
            cbm.Commit();

            using (NpgsqlConnection connection = Run(statistic, DateTime.Now))
            using (NpgsqlCommand rows = new NpgsqlCommand("SELECT begreb, tand, flade1, flade2 FROM diagnosestat WHERE cpr = @cpr ORDER BY tand", connection))
            {
                rows.Parameters.AddWithValue("cpr", cpr);
                using (NpgsqlDataReader row = rows.ExecuteReader())
                {
                    Assert.That(row.Read(), Is.True, "no row for the patient");
                    Assert.That(new[] { row["begreb"], ((string)row["tand"]).Trim(), row["flade1"], row["flade2"] }, Is.EqualTo(new object[] { "DK004Q", "+6", 1, 1 }));
                    Assert.That(row.Read(), Is.True, "no row for the second tooth");
                    Assert.That(new[] { row["begreb"], ((string)row["tand"]).Trim(), row["flade1"], row["flade2"] }, Is.EqualTo(new object[] { "DK004Q", "6+", 0, 0 }));
                    Assert.That(row.Read(), Is.False, "one row per tooth");
                }
            }
        }

        [Test]
        public void EasyrecGivesAnInterventionOutsideTheQuadrantsItsFocusCodeAsV3BuyId()
        {
            AbstractStatisticPlugin statistic = LogIn("Easyrec");

            // A diagnosis and a filling on the upper jaw (401, focus code TMTB401), which is in none
            // of the quadrants' lists.
            string cpr;
            ContinuationBusinessManager cbm = NewPatient(out cpr);
            DiagnoseItem diagnose = cbm.createDiagnoseItem("DK004Q", new LocationReference(401));
            InterventionItem filling = cbm.createInterventionItem();
            filling.SKSCode = "BEAO00";
            filling.Location = new LocationReference(401);
            diagnose.Interventions.Add(filling);
            cbm.Commit();

            DateTime now = DateTime.Now;
            Run(statistic, now).Dispose();

            // The collector writes its files into the working folder.
            string[] buys = Array.FindAll(File.ReadAllLines(@".\easyrectbuy-V3-" + now.Year + "-" + now.Month + ".txt"),
                                          line => line.StartsWith("itemid=BEAO00_") && line.Contains("+-+Overk%c3%a6be&"));
            Assert.That(buys, Is.Not.Empty);
            Assert.That(buys, Has.All.StartWith("itemid=BEAO00_TMTB401&"));
        }

        /// <summary>
        /// The plugins come first, as in the collector's window: loading them loads the client
        /// settings of the machine, which the settings here then replace.
        /// </summary>
        private AbstractStatisticPlugin LogIn(string name)
        {
            AbstractStatisticPlugin statistic = new PluginManager().plugins.Find(plugin => plugin.name == name);
            string configFolder = Path.Combine(TestContext.CurrentContext.TestDirectory, "Config");
            clientFolder = clientFolder ?? Path.Combine(Path.GetTempPath(), "statistic-collector-tests-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(clientFolder);
            File.WriteAllText(Path.Combine(clientFolder, "LORVAFENServerConfig.xml"),
                              File.ReadAllText(Path.Combine(configFolder, "LORVAFENServerConfig.xml"))
                                  .Replace(ShippedServerUrl, Environment.GetEnvironmentVariable("APPSERVER_URL") ?? ShippedServerUrl));
            ConfigurationManager config = new ConfigurationManager(TestContext.CurrentContext.TestDirectory, ConfigurationManager.ClientLanguage.da, "LORVAFEN - ", clientFolder);
            config.LoadConfiguration();
            PrireRel.Configuration.Statics.TMCGeneralConfig = config;
            PrireRel.Configuration.Statics.TMCJournalConfig = config;
            PrireRel.Configuration.Statics.TMCPrinterConfig = config;
            PrireRel.Configuration.Statics.TMCServerConfig = config;
            PrireRel.Configuration.Statics.RenmenoCareApiConfig = config;
            PrireRel.Framework.Statics.TMCUser = new PrireRel.Framework.User();
            PrireRel.Framework.Statics.TMCUser.Login("admin", "admin");
            PrireRel.CybeTor.Framework.UtilityFunctions.SetupDataManagerFactory(true);
            return statistic;
        }

        /// <summary>
        /// A patient of clinic 1 with a number of its own for each run; its serial from 4000 on
        /// gives a birth year of 2010. The journal is open for editing.
        /// </summary>
        private static ContinuationBusinessManager NewPatient(out string cpr)
        {
            cpr = "010110" + (4000 + (Environment.TickCount & 0x7fffffff) % 6000);
            PatientObject patient = new PatientObject();
            patient.Firstname = "Statistik";
            patient.Lastname = "Test";
            patient.Cpr = cpr;
            patient.PatientStatus = 1;
            patient.PreferredDentalClinicid = 1;
            patient.ManualEditingAllowed = true;
            patient = (PatientObject)DataManagerFactory.PatientDataManager.Create(patient);
            ContinuationBusinessManager cbm = new ContinuationBusinessManager(patient);
            cbm.Edit();
            return cbm;
        }

        /// <summary>
        /// Runs the statistic for the month of now into the test database and opens that database.
        /// </summary>
        private static NpgsqlConnection Run(AbstractStatisticPlugin statistic, DateTime now)
        {
            DbConnectionStringBuilder database = new DbConnectionStringBuilder();
            database.ConnectionString = Environment.GetEnvironmentVariable("EXPORT_TEST_DB") ?? DefaultConnectionString;
            statistic.databaseServer = (string)database["Data Source"];
            statistic.databaseName = (string)database["Initial Catalog"];
            statistic.databaseUser = (string)database["User ID"];
            statistic.databasePassword = (string)database["Password"];
            statistic.log = log4net.LogManager.GetLogger(typeof(StatisticCollectorTests));
            statistic.patientCache = new Dictionary<int, PatientObject>();
            statistic.before(now);
            statistic.runMonth(now);
            statistic.after(now);

            string[] hostAndPort = statistic.databaseServer.Split(',');
            NpgsqlConnectionStringBuilder postgres = new NpgsqlConnectionStringBuilder
            {
                Host = hostAndPort[0], Port = hostAndPort.Length > 1 ? int.Parse(hostAndPort[1]) : 5432,
                Database = statistic.databaseName, Username = statistic.databaseUser, Password = statistic.databasePassword
            };
            NpgsqlConnection connection = new NpgsqlConnection(postgres.ConnectionString);
            connection.Open();
            return connection;
        }
    }
}
