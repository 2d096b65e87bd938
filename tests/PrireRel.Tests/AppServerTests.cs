/*
 * Checks login and chair create, search, update and remove against the application server at
 * APPSERVER_URL or a local default address. PointAtServer runs before each test and replaces the
 * server configuration static with a small IServerConfig that sets only the URL and timeout. The
 * chair test logs in as admin before it uses ChairManager. It then finds its chair by contains,
 * ends-with and starts-with filters, which all depend on a unique name.
 */
using System;
using System.Linq;
using System.Text;
using NUnit.Framework;
using PrireRel.Configuration;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using PrireRel.Framework.Exceptions;
using PrireRel.General;

namespace PrireRel.Tests
{
    /// <summary>
    /// Runs against the application-server stand-in (stubs/AppServer) that .ci/run starts with its
    /// seed data; APPSERVER_URL names another address.
    /// </summary>
    [TestFixture]
    public class AppServerTests
    {
        [SetUp]
        public void PointAtServer()
        {
            // Only ServerURL and ServerTimeout are set. The other members keep their defaults:
            // zero for the other timeouts and null for both encodings.
            Configuration.Statics.TMCServerConfig = new ServerConfig
            {
                ServerURL = Environment.GetEnvironmentVariable("APPSERVER_URL") ?? "http://127.0.0.1:8080/PRIREREL/XMLController",
                ServerTimeout = 10000
            };
        }

        [Test]
        public void SeedUserLogsInAndAWrongPasswordIsRefused()
        {
            // A wrong password must throw UserNotFoundException rather than return a user that is
            // not authenticated.
            Assert.Throws<UserNotFoundException>(() => new User().Login("admin", "wrong"));

            User user = new User();
            user.Login("admin", "admin");
            Assert.IsTrue(user.Authenticated);
            Assert.IsNotEmpty(user.Token);
            Assert.IsTrue(user.IsAdmin);
        }

        [Test]
        public void ChairManagerSavesFindsUpdatesAndRemovesThroughTheServer()
        {
            new User().Login("admin", "admin");
            ChairManager manager = new ChairManager();
            // The Guid in N format adds 32 hex digits, so the searches below can match only this
            // chair.
            string name = "Stol " + Guid.NewGuid().ToString("N");

            ChairObject chair = new ChairObject();
            chair.ClinicId = 1;
            chair.Name = name;
            chair.HasXray = true;
            chair.IsActive = true;
            chair = (ChairObject)manager.Create(chair);
            Assert.Greater(chair.ChairId, 0);

            // The search text drops the first five characters ("Stol ") and is upper-cased, so
            // this passes only if the contains filter ignores case. Single requires exactly one
            // match.
            ChairObject found = manager.GetDataList(new SingleFieldContainsFilter(ChairObject.ITEM_NAME, name.Substring(5).ToUpper())).ToList<ChairObject>().Single();
            Assert.AreEqual(chair.ChairId, found.ChairId);
            Assert.IsTrue(found.HasXray);

            found.Name = name + " Nord";
            manager.Update(found);
            // The lower-case " nord" must match the saved " Nord", so this filter also has to
            // ignore case. Counting by ChairId keeps other chairs with the same ending out of the
            // result.
            Assert.AreEqual(1, manager.GetDataList(new SingleFieldEndsWithFilter(ChairObject.ITEM_NAME, " nord")).ToList<ChairObject>().Count(c => c.ChairId == chair.ChairId));

            manager.Remove(found);
            // A starts-with search on the original name would also match the renamed chair, so an
            // empty result shows that the chair is gone.
            Assert.IsEmpty(manager.GetDataList(new SingleFieldStartsWithFilter(ChairObject.ITEM_NAME, name)).ToList<ChairObject>());
        }

        /// <summary>
        /// A property bag that lets the fixture supply the URL and timeout through IServerConfig.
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
