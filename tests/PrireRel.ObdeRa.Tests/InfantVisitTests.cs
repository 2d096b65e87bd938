using System;
using System.Text;
using NUnit.Framework;
using PrireRel.Configuration;
using PrireRel.General;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.BM.MaternityVisitSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.TemporaryCprNumber;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// Runs against the application-server stand-in (stubs/AppServer) that .ci/run starts with its
    /// seed user admin/admin; APPSERVER_URL names another address.
    /// </summary>
    [TestFixture]
    public class InfantVisitTests
    {
        [SetUp]
        public void LogIn()
        {
            // Only the URL and timeout are set; the other members of the private ServerConfig keep
            // their defaults of zero and null.
            Configuration.Statics.TMCServerConfig = new ServerConfig
            {
                ServerURL = Environment.GetEnvironmentVariable("APPSERVER_URL") ?? "http://127.0.0.1:8080/PRIREREL/XMLController",
                ServerTimeout = 10000
            };
            // Login talks to the configured server, so the configuration must be set first.
            PrireRel.Framework.Statics.TMCUser.Login("admin", "admin");
            DataManagerFactory.childDataManager = new ChildDataManager();
            DataManagerFactory.personDataManager = new PersonDataManager();
            // JournalEntryManager takes the person manager cast to DentistManager, so
            // personDataManager has to be created, as that type, before this line.
            DataManagerFactory.journalEntryManager = new JournalEntryManager((DentistManager)DataManagerFactory.personDataManager);
            DataManagerFactory.journalInterventionResultManager = new JournalInterventionResultManager();
        }

        [Test]
        public void MaternityVisitIsSavedAndReadBackDocumentedByTheUser()
        {
            ChildObject child = new ChildObject();
            // A generated CPR number and a random suffix on the last name make each run's child
            // new on the shared server, which the zero-courses assert depends on.
            child.Cpr = new CprGenerator().Generate("010925", true);
            child.FirstName = "Ida";
            child.LastName = "Barsel" + Guid.NewGuid().ToString("N").Substring(0, 8);
            child.Archived = false;
            child.Passive = false;
            child.Gender = 1;
            child.AddressProtection = false;
            child.IsPhoneNumberSecret = false;
            child.HasNemSMS = false;
            child.HasDigitalPost = false;
            child.localArea = 1;
            child = (ChildObject)DataManagerFactory.childDataManager.Create(child);

            MaternityVisitBusinessManager bm = new MaternityVisitBusinessManager(child.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
            Assert.AreEqual(0, bm.getActiveCourses().Length);
            // The course is made by the business manager and reaches the server only through the
            // visit that references it when saved.
            JournalSchemaCourseObject course = bm.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Barsel / Tidligt besøgs");
            JournalSchemaMaternityVisitDataObject visit = (JournalSchemaMaternityVisitDataObject)bm.newDataObject();
            visit.Course = course;
            visit.hasChanges = true;
            visit.VisitationDate = new DateTime(2025, 9, 8);
            visit.PresentMother = true;
            visit.ExAndObsNoComments = true;
            visit.ContactLax = true;
            visit.ContactComment = "Sløv ved besøget";
            // After this save the child has one active course with one header, as the next reads
            // assert.
            bm.save(visit);

            JournalSchemaCourseObject[] courses = bm.getActiveCourses();
            Assert.AreEqual(1, courses.Length);
            JournalSchemaDataHeaderObject[] headers = bm.getHeaders(courses[0]);
            Assert.AreEqual(1, headers.Length);
            JournalSchemaMaternityVisitDataObject read = (JournalSchemaMaternityVisitDataObject)bm.getDataObject(headers[0]);
            read.Header = headers[0];
            Assert.AreEqual(new DateTime(2025, 9, 8), read.VisitationDate);
            Assert.AreEqual(true, read.PresentMother);
            // Fields the test never set read back empty: PresentFather as null and ContactQuivers
            // as not true, while ContactLax, which was set, reads as true.
            Assert.IsNull(read.PresentFather);
            Assert.AreEqual(true, read.ExAndObsNoComments);
            Assert.IsTrue(read.ContactLax.IsTrue);
            Assert.IsFalse(read.ContactQuivers.IsTrue);
            Assert.AreEqual("Sløv ved besøget", read.ContactComment);
            // DocumentedBy and Documented are never set by the test; the save fills them with the
            // logged-in user and today's date.
            Assert.AreEqual(PrireRel.Framework.Statics.TMCUser.UserId, read.DocumentedBy);
            Assert.AreEqual(DateTime.Today, read.Documented.Date);
        }

        /// <summary>
        /// A minimal IServerConfig with settable properties, so SetUp can fill only the members the
        /// client needs.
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
