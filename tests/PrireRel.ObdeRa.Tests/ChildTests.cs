/*
 * Tests child records, temporary CPR numbers and the health chart's illness list. Before each test
 * the server settings and admin login are set, and DataManagerFactory gets a new ChildDataManager.
 * The create test goes through the server and searches for the child again by name. The other two
 * tests need no server data.
 */
using System;
using System.Linq;
using System.Text;
using NUnit.Framework;
using PrireRel.Configuration;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using PrireRel.ObdeRa.Child.BM.HealthChart;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.HealthChart;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.TemporaryCprNumber;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// Runs against the application-server stand-in (stubs/AppServer) that .ci/run starts with its
    /// seed user admin/admin; APPSERVER_URL names another address.
    /// </summary>
    [TestFixture]
    public class ChildTests
    {
        [SetUp]
        public void LogIn()
        {
            // Only URL and timeout are set here, so the encodings stay null.
            Configuration.Statics.TMCServerConfig = new ServerConfig
            {
                ServerURL = Environment.GetEnvironmentVariable("APPSERVER_URL") ?? "http://127.0.0.1:8080/PRIREREL/XMLController",
                ServerTimeout = 10000
            };
            PrireRel.Framework.Statics.TMCUser.Login("admin", "admin");
            // Only the child manager is set, unlike the administration tests, which set up the
            // whole factory.
            DataManagerFactory.childDataManager = new ChildDataManager();
        }

        [Test]
        public void ChildIsCreatedAndFoundAgainByName()
        {
            // The eight random characters make the last name differ on each run, so the search
            // below can expect a single match.
            string lastName = "Hansen" + Guid.NewGuid().ToString("N").Substring(0, 8);
            ChildObject child = new ChildObject();
            // True asks the generator for a girl's number, matching Gender 0 just below.
            child.Cpr = new CprGenerator().Generate("010120", true);
            child.FirstName = "Anna";
            child.LastName = lastName;
            child.Archived = false;
            child.Passive = false;
            child.Gender = 0;
            child.AddressProtection = false;
            child.IsPhoneNumberSecret = false;
            child.HasNemSMS = false;
            child.HasDigitalPost = false;
            child.localArea = 1;
            // The created object comes back with its server id, which must be positive.
            ChildObject created = (ChildObject)DataManagerFactory.childDataManager.Create(child);
            Assert.Greater(created.ChildId, 0);

            DataFilterList filters = new DataFilterList();
            filters.Add(new SingleFieldStartsWithFilter("firstName", "anna"));
            // The search prefix is "Hansen" plus the first four random characters; Single then
            // needs exactly one child to match both filters.
            filters.Add(new SingleFieldStartsWithFilter("lastName", lastName.Substring(0, 10)));
            ChildObject found = DataManagerFactory.childDataManager.GetDataList(filters).ToList<ChildObject>().Single();
            Assert.AreEqual(created.ChildId, found.ChildId);
            // The CPR must come back as stored.
            Assert.AreEqual(child.Cpr, found.Cpr);
        }

        [Test]
        public void TemporaryCprAddsSixtyToTheDayAndGivesGirlsEvenAndBoysOddSerials()
        {
            CprGenerator generator = new CprGenerator();
            // The serials are random, so twenty rounds test the even and odd rule many times.
            for (int i = 0; i < 20; i++)
            {
                string girl = generator.Generate("050312", true);
                string boy = generator.Generate("050312", false);
                // 60 is added to the day, so "05" becomes "65", while the month and year digits
                // stay as they are, followed by four serial digits.
                StringAssert.IsMatch("^650312[0-9]{4}$", girl);
                StringAssert.IsMatch("^650312[0-9]{4}$", boy);
                // The last four digits are even for a girl and odd for a boy.
                Assert.AreEqual(0, int.Parse(girl.Substring(6)) % 2, girl);
                Assert.AreEqual(1, int.Parse(boy.Substring(6)) % 2, boy);
            }
            // An input that is not six digits, here "0503", comes back unchanged.
            Assert.AreEqual("0503", generator.Generate("0503", true));
        }

        [Test]
        public void AnIllnessListedInTheHealthChartShowsItsDescriptionAndDate()
        {
            PrireRel.Controls.ListView list = new PrireRel.Controls.ListView();
            // The two columns give the view format a description column and a date column to fill.
            list.Columns.Add("Beskrivelse");
            list.Columns.Add("Dato");
            JournalSchemaHealthChartDataObject.IllnessWrapper illness = new JournalSchemaHealthChartDataObject.IllnessWrapper { Description = "Mæslinger", DiagnoseDate = new DateTime(2024, 3, 5) };
            list.Populate(new[] { illness }, new HealthChartIllnessViewFormat());

            // The date is written day-month-year with dashes and two-digit day and month, so day 5
            // of month 3 shows as "05-03".
            Assert.AreEqual(new[] { "Mæslinger", "05-03-2024" }, new[] { list.Items[0].SubItems[0].Text, list.Items[0].SubItems[1].Text });
        }

        /// <summary>
        /// Carries only what LogIn sets; no configuration file is read.
        /// </summary>
        private class ServerConfig : IServerConfig
        {
            public int ServerTimeout { get; set; }
            public string ServerURL { get; set; }
            public int DataTimeout { get; set; }
            public int BasicDataTimeout { get; set; }
            public Encoding HTTPCoding { get; set; }
            public Encoding XMLCoding { get; set; }
        }
    }
}
