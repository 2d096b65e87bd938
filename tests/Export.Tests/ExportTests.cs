/*
 * Runs the export client's scheduled tasks end to end against a real database and checks both the
 * files they write and the rows they mark. A one-time setup rewrites the test assembly's own
 * config file so both named connection strings point at the test database and output goes to a
 * fresh temporary folder. Before each test, every table is dropped, Schema.sql is replayed and the
 * fixed Rows batch is inserted. Each test then runs TaskExecuter on a copy of TaskConfig.xml whose
 * shutdown task is inactive, and finds its output by the export id, the whole days since
 * DBHelper.BATCHSTARTDATE. The folder is deleted once, after all tests.
 */
using System;
using System.Configuration;
using System.Data;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Xml;
using NUnit.Framework;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Base;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Tests
{
    // The statistics collector's references bring PrireRel.CybeTor.ConfigurationManager and the
    // PrireRel.Configuration namespace, which would be found before System.Configuration's types.
    using Configuration = System.Configuration.Configuration;
    using ConfigurationManager = System.Configuration.ConfigurationManager;

    /// <summary>
    /// Runs the export client's tasks against a PostgreSQL database (through the SqlClient
    /// stand-in) given by EXPORT_TEST_DB as a SQL Server style connection string, by default the
    /// local prirerel_test database. Every test starts from Schema.sql and the same few rows.
    /// </summary>
    [TestFixture]
    public class ExportTests
    {
        private const string DefaultConnectionString = "Data Source=127.0.0.1,5432;Initial Catalog=prirerel_test;User ID=prirerel;Password=prirerel";

        /// <summary>
        /// Built once, when the class loads, so every DaysAgo value is fixed then and SetUp
        /// reinserts identical text for each test. Invoice 1 starts with a NULL exportBatchId and
        /// the others with 0. The whole string goes to the server as one batch.
        /// </summary>
        private static readonly string Rows =
            "INSERT INTO CLINIC (clinicId, name, streetAddress, phoneNumber, email) VALUES (1, 'Eksempelby Tandklinik', 'Skolevej 1', '11223344', 'klinik@clinic.example');\n" +
            "INSERT INTO DENTIST (dentistId, name) VALUES (1, 'Tandlæge Hansen');\n" +
            "INSERT INTO Patient (patientId, cpr, firstName, lastName, streetAddress, zip, city, email, dentistId, RiskProfile) VALUES\n" +
            " (1, '0101701018', 'Anna', 'Jensen', 'Vestergade 2', '1000', 'Eksempelby', 'anna@patient.example', 1, 'A'),\n" +
            " (2, '1503821008', 'Bo', 'Nielsen', 'Østergade 3', '1000', 'Eksempelby', NULL, 1, NULL),\n" +
            " (3, '2309951002', 'Carl', 'Olsen', 'Nørregade 4', '1000', 'Eksempelby', NULL, 1, NULL),\n" +
            // An invalid CPR number (its last digit one too high).
            " (4, '0101701019', 'Dorte', 'Berg', 'Søndergade 5', '1000', 'Eksempelby', NULL, 1, NULL);\n" +
            "INSERT INTO PRIDANIAProduct (productId, productCode, agreementType) VALUES (1, '1101', 'SYG'), (2, '1202', 'SYG'), (3, '5010', 'SYG');\n" +
            "INSERT INTO PRIDANIAInvoice (invoiceId, invoiceNumber, invoiceStatus, clinicId, patientId, elderCarePlan, treatmentStart, treatmentEnd, lastUpdatedDate," +
            " bkGrantWithTCard, bkGrantWithoutTCard, grantFromTCard, total, exportBatchId) VALUES\n" +
            // Owes 412.50 and has grants from both cards.
            " (1, 5001, 300, 1, 1, 1, '" + DaysAgo(10) + "', '" + DaysAgo(9) + "', '" + DaysAgo(8) + "', 100, 50, 25, 412.50, NULL),\n" +
            // Owes nothing.
            " (2, 5002, 300, 1, 2, 0, '" + DaysAgo(10) + "', '" + DaysAgo(9) + "', '" + DaysAgo(8) + "', 0, 0, 0, 0, 0),\n" +
            // Changed two days ago, within the five days' retention.
            " (3, 5003, 300, 1, 3, 0, '" + DaysAgo(4) + "', '" + DaysAgo(3) + "', '" + DaysAgo(2) + "', 0, 0, 0, 200, 0),\n" +
            // Not sent yet.
            " (4, 5004, 200, 1, 3, 0, '" + DaysAgo(10) + "', '" + DaysAgo(9) + "', '" + DaysAgo(8) + "', 0, 0, 0, 300, 0),\n" +
            // Paid too much: 150 is paid out to the patient.
            " (5, 5005, 300, 1, 2, 0, '" + DaysAgo(10) + "', '" + DaysAgo(9) + "', '" + DaysAgo(8) + "', 0, 0, 0, -150, 0),\n" +
            // A second payout: the payouts' G68 items make both headers before their G69 items are filed.
            " (6, 5006, 300, 1, 1, 0, '" + DaysAgo(10) + "', '" + DaysAgo(9) + "', '" + DaysAgo(8) + "', 0, 0, 0, -75, 0),\n" +
            // Its patient's CPR number is invalid.
            " (7, 5007, 300, 1, 4, 0, '" + DaysAgo(10) + "', '" + DaysAgo(9) + "', '" + DaysAgo(8) + "', 0, 0, 0, 100, 0);\n" +
            "INSERT INTO PRIDANIAInvoiceItem (invoiceId, productId, amount, publicInsShare) VALUES\n" +
            " (1, 1, 1, 120.00), (1, 2, 2, 80.50), (1, 3, 1, 0), (2, 1, 1, 60), (3, 1, 1, 60), (4, 1, 1, 60), (7, 1, 1, 60);\n";

        /// <summary>
        /// Set once in the one-time setup and shared by every test; TaskConfigWithoutShutdown
        /// creates the folder, and the one-time teardown removes it.
        /// </summary>
        private string outputDirectory;

        [OneTimeSetUp]
        public void PointSettingsAtTestDatabase()
        {
            // EXPORT_TEST_DB, when set and non-empty, replaces the default for the whole run.
            string connectionString = Environment.GetEnvironmentVariable("EXPORT_TEST_DB");
            if (string.IsNullOrEmpty(connectionString))
            {
                connectionString = DefaultConnectionString;
            }
            // A new GUID in "N" form (32 hex digits, no hyphens) gives each run its own folder, so
            // files left by an earlier run cannot satisfy the assertions.
            outputDirectory = Path.Combine(Path.GetTempPath(), "export-tests-" + Guid.NewGuid().ToString("N"));

            // Edits the running assembly's own config file. The PrireRel and ElbeTo connection
            // strings and the OutputDirectory and Retention settings must already exist there, or
            // the indexers below yield null.
            Configuration config = ConfigurationManager.OpenMappedExeConfiguration(
                new ExeConfigurationFileMap { ExeConfigFilename = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile },
                ConfigurationUserLevel.None);
            config.ConnectionStrings.ConnectionStrings["PrireRel"].ConnectionString = connectionString;
            config.ConnectionStrings.ConnectionStrings["ElbeTo"].ConnectionString = connectionString;
            config.AppSettings.Settings["OutputDirectory"].Value = outputDirectory;
            // Five days' retention is what keeps invoice 3, changed two days ago, out of the
            // export.
            config.AppSettings.Settings["Retention"].Value = "5";
            // Save must come before the refreshes; RefreshSection then makes ConfigurationManager
            // reread the saved sections instead of the copies it has already cached.
            config.Save(ConfigurationSaveMode.Modified);
            ConfigurationManager.RefreshSection("connectionStrings");
            ConfigurationManager.RefreshSection("appSettings");
        }

        [SetUp]
        public void MakeDatabase()
        {
            // IF EXISTS lets the first run against an empty database pass; dropping every listed
            // table makes each test start from the schema file alone.
            DataManager.ExecuteNonQuery("DROP TABLE IF EXISTS PRIDANIAInvoiceExportItem, PRIDANIAInvoiceExport, PRIDANIA_MEDCOM_LOG, PRIDANIAInvoiceItem, "
                                        + "PRIDANIAInvoice, PRIDANIAProduct, Patient, DENTIST, CLINIC", "PrireRel");
            // Schema.sql is read from the test output directory, beside the test assembly.
            DataManager.ExecuteNonQuery(File.ReadAllText(Path.Combine(TestContext.CurrentContext.TestDirectory, "Schema.sql")), "PrireRel");
            DataManager.ExecuteNonQuery(Rows, "PrireRel");
        }

        [OneTimeTearDown]
        public void RemoveOutput()
        {
            if (Directory.Exists(outputDirectory))
            {
                Directory.Delete(outputDirectory, true);
            }
        }

        /// <summary>
        /// One run must produce every output file and mark the right invoices; a second run right
        /// after it must write nothing and add no rows.
        /// </summary>
        [Test]
        public void TasksWriteLetterAndPrismeFilesMarkInvoicesAndExportNothingTwice()
        {
            string taskConfig = TaskConfigWithoutShutdown();
            // The tasks run where it is now between 15:00 and 16:00, whose hours a 12-hour clock
            // writes as 03 (Mono's local time follows TZ).
            string zone = Environment.GetEnvironmentVariable("TZ");
            // Picks the whole-hour zone in which it is now 15 o'clock. At 09 UTC: (15 - 9 + 36) %
            // 24 - 12 = 6, giving "Etc/GMT-6", which is UTC+6 because Etc names invert the sign.
            // At 20 UTC: 31 % 24 - 12 = -5, giving "Etc/GMT+5". The offset stays in -12..11.
            int offset = (15 - DateTime.UtcNow.Hour + 36) % 24 - 12;
            Environment.SetEnvironmentVariable("TZ", "Etc/GMT" + (offset > 0 ? "-" : "+") + Math.Abs(offset));
            // Without clearing the cache, DateTime.Now would keep using the zone read before TZ
            // changed.
            TimeZoneInfo.ClearCachedData();
            // start and end bracket the run, because the letter's hour may be taken on either side
            // of an hour boundary; the asserts below accept either one.
            DateTime start, end;
            try
            {
                start = DateTime.Now;
                new TaskExecuter(taskConfig).ExecuteTasks();
                end = DateTime.Now;
            }
            finally
            {
                // Restored in finally even when the tasks throw. If TZ was unset, zone is null,
                // which removes the variable again.
                Environment.SetEnvironmentVariable("TZ", zone);
                TimeZoneInfo.ClearCachedData();
            }

            // Uses start, so the id matches the names of all four files written during this run.
            string exportId = (start - DBHelper.BATCHSTARTDATE).Days.ToString();
            string letter = File.ReadAllText(Path.Combine(outputDirectory, "MedComTask_" + exportId + ".txt"));
            StringAssert.StartsWith("UNB+UNOC:3+", letter);
            Assert.That(letter, Does.Contain(":14+" + start.ToString("yyMMdd:HH")).Or.Contain(":14+" + end.ToString("yyMMdd:HH")));
            Assert.That(letter, Does.Contain("DTM+137:" + start.ToString("yyyyMMddHH")).Or.Contain("DTM+137:" + end.ToString("yyyyMMddHH")));
            // Only patients 1 and 2 appear: patient 3's invoices are either within retention or
            // not yet sent, patient 4's CPR number is invalid, and product 5010 is left out.
            StringAssert.Contains("PNA+PAT+0101701018:CPR:IM'", letter);
            StringAssert.Contains("FTX+ACF+++A", letter);
            StringAssert.Contains("PNA+PAT+1503821008:CPR:IM'", letter);
            StringAssert.DoesNotContain("2309951002", letter);
            StringAssert.DoesNotContain("0101701019", letter);
            StringAssert.Contains("LIN+++1202:YNR'", letter);
            StringAssert.DoesNotContain("LIN+++5010", letter);
            // UNT counts the segments from UNH to UNT, one a line.
            string[] segments = letter.Split(new[] { Environment.NewLine }, StringSplitOptions.RemoveEmptyEntries);
            // Worked example: with UNH at index 1 and UNT at index 20, UNT must start with
            // "UNT+20+". Splitting at NewLine assumes one segment a line.
            int unh = Array.FindIndex(segments, segment => segment.StartsWith("UNH+"));
            int unt = Array.FindIndex(segments, segment => segment.StartsWith("UNT+"));
            StringAssert.StartsWith("UNT+" + (unt - unh + 1) + "+", segments[unt]);
            string debitor = File.ReadAllText(Path.Combine(outputDirectory, "Debitor_" + exportId + ".txt"));
            StringAssert.Contains("01$0101701018$Anna Jensen$Vestergade 2$1000$Eksempelby$", debitor);
            // 412.50 is invoice 1's total as inserted.
            StringAssert.Contains("$412.50$", debitor);
            StringAssert.EndsWith("99$4$", debitor);
            FileAssert.Exists(Path.Combine(outputDirectory, "GE550010Q_" + exportId + ".txt"));
            StringAssert.Contains("LORVAFENG68", File.ReadAllText(Path.Combine(outputDirectory, "G68_G69_" + exportId + ".txt")));

            // Invoices 1, 5 and 6 end with 3, invoice 2 with 2, and invoices 3, 4 and 7, which the
            // run leaves out, keep 0.
            DataTable invoices = DataManager.Execute("SELECT invoiceId, exportBatchId FROM PRIDANIAInvoice ORDER BY invoiceId", "PrireRel");
            Assert.That(invoices.Rows[0]["exportBatchId"], Is.EqualTo(3));
            Assert.That(invoices.Rows[1]["exportBatchId"], Is.EqualTo(2));
            Assert.That(invoices.Rows[2]["exportBatchId"], Is.EqualTo(0));
            Assert.That(invoices.Rows[3]["exportBatchId"], Is.EqualTo(0));
            Assert.That(invoices.Rows[4]["exportBatchId"], Is.EqualTo(3));
            Assert.That(invoices.Rows[5]["exportBatchId"], Is.EqualTo(3));
            Assert.That(invoices.Rows[6]["exportBatchId"], Is.EqualTo(0));
            Assert.That(Count("PRIDANIA_MEDCOM_LOG"), Is.EqualTo(4));
            Assert.That(Count("PRIDANIAInvoiceExport"), Is.EqualTo(3));
            // Read through the ElbeTo connection, which setup points at the same database. Sorting
            // by invoiceId and then description makes the expected array order fixed.
            DataTable items = DataManager.Execute("SELECT PRIDANIAInvoiceExport.invoiceId, beskrivelse FROM PRIDANIAInvoiceExportItem INNER JOIN PRIDANIAInvoiceExport "
                                                  + "ON PRIDANIAInvoiceExportItem.PRIDANIAInvoiceExportId = PRIDANIAInvoiceExport.PRIDANIAInvoiceExportId "
                                                  + "ORDER BY PRIDANIAInvoiceExport.invoiceId, beskrivelse", "ElbeTo");
            // Three headers, for invoices 1, 5 and 6: each payout invoice gets one G68 and one G69
            // item.
            Assert.That(items.Rows.Cast<DataRow>().Select(item => item["invoiceId"] + " " + item["beskrivelse"]).ToArray(),
                        Is.EqualTo(new[] { "1 Debitor", "1 G69", "1 G69", "1 G69", "1 G69", "5 G68", "5 G69", "6 G68", "6 G69" }));
            int exportItems = Count("PRIDANIAInvoiceExportItem");

            // WrittenFiles is static and is not reset between runs, so only its growth is
            // compared.
            int writtenFiles = SimpleTaskWriterBase.WrittenFiles.Count;
            new TaskExecuter(taskConfig).ExecuteTasks();

            Assert.That(SimpleTaskWriterBase.WrittenFiles.Count, Is.EqualTo(writtenFiles));
            Assert.That(Count("PRIDANIA_MEDCOM_LOG"), Is.EqualTo(4));
            Assert.That(Count("PRIDANIAInvoiceExportItem"), Is.EqualTo(exportItems));
        }

        [Test]
        public void APrivateProductOpensNoBillInTheLetter()
        {
            // Bo's invoice holds only the private product 5010, which the letter leaves out.
            DataManager.ExecuteNonQuery("UPDATE PRIDANIAInvoiceItem SET productId = 3, publicInsShare = 0 WHERE invoiceId = 2", "PrireRel");

            // These tests keep the machine's own zone, so the id comes from the local clock before
            // the run.
            string exportId = (DateTime.Now - DBHelper.BATCHSTARTDATE).Days.ToString();
            new TaskExecuter(TaskConfigWithoutShutdown()).ExecuteTasks();

            string letter = File.ReadAllText(Path.Combine(outputDirectory, "MedComTask_" + exportId + ".txt"));
            StringAssert.DoesNotContain("QTY+DET:0'", letter);
        }

        [Test]
        public void AnotherInvoiceOfTheSameDebtorTakesTheNextIndex()
        {
            // Turning invoice 6 from a payout of 75 into a debt of 75 gives patient 1 two owing
            // invoices, 1 and 6, whose "02$" records must carry the indexes 0 and 1. The indexes
            // are compared as sorted strings.
            DataManager.ExecuteNonQuery("UPDATE PRIDANIAInvoice SET total = 75 WHERE invoiceId = 6", "PrireRel");

            string exportId = (DateTime.Now - DBHelper.BATCHSTARTDATE).Days.ToString();
            new TaskExecuter(TaskConfigWithoutShutdown()).ExecuteTasks();

            string[] lines = File.ReadAllLines(Path.Combine(outputDirectory, "Debitor_" + exportId + ".txt"));
            Assert.That(lines.Where(line => line.StartsWith("02$0101701018$")).Select(line => line.Split('$')[3]).OrderBy(index => index),
                        Is.EqualTo(new[] { "0", "1" }));
        }

        [Test]
        public void EachFieldOfAPayoutRecordHasItsOwnTag()
        {
            string exportId = (DateTime.Now - DBHelper.BATCHSTARTDATE).Days.ToString();
            new TaskExecuter(TaskConfigWithoutShutdown()).ExecuteTasks();

            // Invoices 5 and 6 are the two payouts; each of their records must use every two-digit
            // "&" tag at most once.
            string[] payouts = File.ReadAllLines(Path.Combine(outputDirectory, "G68_G69_" + exportId + ".txt")).Where(line => line.StartsWith("LORVAFENG68")).ToArray();
            Assert.That(payouts.Length, Is.EqualTo(2));
            foreach (string payout in payouts)
            {
                Assert.That(Regex.Matches(payout, "&[0-9]{2}").Cast<Match>().Select(tag => tag.Value), Is.Unique);
            }
        }

        [Test]
        public void SecondPrismeExportOfAnInvoiceAddsItsItemToTheSameHeader()
        {
            DBHelper.UpdatePrismeExportId(2, 1, 1, "G69");
            DBHelper.UpdatePrismeExportId(1, 2, 2, "G69");
            DBHelper.UpdatePrismeExportId(1, 3, 3, "Debitor");

            // Only one header may exist for invoice 1, and both the Debitor item and the G69 item
            // with id 2 must point at it.
            DataTable headers = DataManager.Execute("SELECT PRIDANIAInvoiceExportId FROM PRIDANIAInvoiceExport WHERE invoiceId = 1", "ElbeTo");
            DataTable items = DataManager.Execute("SELECT PRIDANIAInvoiceExportId FROM PRIDANIAInvoiceExportItem WHERE beskrivelse <> 'G69' OR PRIDANIAInvoiceExportItemId = 2", "ElbeTo");
            Assert.That(headers.Rows.Count, Is.EqualTo(1));
            Assert.That(items.Rows.Count, Is.EqualTo(2));
            Assert.That(items.Rows[0][0], Is.EqualTo(headers.Rows[0][0]));
            Assert.That(items.Rows[1][0], Is.EqualTo(headers.Rows[0][0]));
        }

        [Test]
        public void LookupsByIdGivenAsTextFindThePatientAndClinic()
        {
            // The ids are given as text, which exercises text parameters meeting integer id
            // columns.
            Assert.That(DBHelper.GetEmailFromPatientId("1"), Is.EqualTo("anna@patient.example"));

            PatientClinicInfo info = DBHelper.GetPatientClincInfoFromInvoiceId("1");

            Assert.That(info.Name, Is.EqualTo("Eksempelby Tandklinik"));
            Assert.That(info.TreatmentProvider, Is.EqualTo("Tandlæge Hansen"));
        }

        [Test]
        public void QuotedTextIsSentAsItIs()
        {
            // The literal holds IF, GetDate() - 1, datetime, DATEPART and a comment marker;
            // masking keeps all of them out of the rewrite, and the doubled quote is stored as
            // one, so the stored name ends with "-- '".
            DataManager.ExecuteNonQuery("UPDATE CLINIC SET name = 'IF GetDate() - 1 datetime DATEPART(year, x) -- ''' WHERE clinicId = 1", "PrireRel");

            DataTable clinics = DataManager.Execute("SELECT name FROM CLINIC WHERE name LIKE 'IF GetDate() - 1 datetime%'", "PrireRel");

            Assert.That(clinics.Rows[0]["name"], Is.EqualTo("IF GetDate() - 1 datetime DATEPART(year, x) -- '"));
        }

        [Test]
        public void DatePartGivesTheYearAndMonthAsNumbers()
        {
            // DATEPART(year, …) becomes an int cast of EXTRACT(YEAR FROM …), and the datetime
            // inside the CAST becomes timestamp, so both columns come back as int.
            DataTable invoices = DataManager.Execute("SELECT DATEPART(year, treatmentStart) AS y, DATEPART(month, CAST('2024-03-05' AS datetime)) AS m "
                                                     + "FROM PRIDANIAInvoice WHERE invoiceId = 1", "PrireRel");

            // treatmentStart is DaysAgo(10), fixed when Rows was built.
            Assert.That(invoices.Rows[0]["y"], Is.EqualTo(DateTime.Now.AddDays(-10).Year));
            Assert.That(invoices.Rows[0]["m"], Is.EqualTo(3));
        }

        /// <summary>
        /// The shipped TaskConfig.xml with its last task, which ends the process, turned off.
        /// </summary>
        private string TaskConfigWithoutShutdown()
        {
            XmlDocument document = new XmlDocument();
            document.Load(Path.Combine(TestContext.CurrentContext.TestDirectory, "TaskConfig.xml"));
            XmlNamespaceManager namespaces = new XmlNamespaceManager(document.NameTable);
            namespaces.AddNamespace("c", "http://tempuri.org/config.xsd");
            // Matches the Task whose Location mentions ShutdownTask, in the config schema's
            // namespace. If no such task exists, SelectSingleNode returns null and this line
            // throws.
            document.SelectSingleNode("//c:Task[c:Location[contains(., 'ShutdownTask')]]/c:Active", namespaces).InnerText = "false";
            // Creates the shared output folder before the copy is saved into it; the tasks write
            // their files there as well.
            Directory.CreateDirectory(outputDirectory);
            string path = Path.Combine(outputDirectory, "TaskConfig.xml");
            document.Save(path);
            return path;
        }

        private static string DaysAgo(int days)
        {
            // Year first and zero-padded, so the server reads it the same way whether dates are
            // read month first or day first.
            return DateTime.Now.AddDays(-days).ToString("yyyy-MM-dd HH:mm:ss");
        }

        private static int Count(string table)
        {
            // Counts by fetching every row through the PrireRel connection.
            return DataManager.Execute("SELECT * FROM " + table, "PrireRel").Rows.Count;
        }
    }
}
