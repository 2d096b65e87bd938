/*
 * Creates a dentist with a random id and checks that it is not yet listed for the clinic with that
 * same id. It then relates the dentist to that clinic and checks the filtered list, the relation
 * type and the relations dictionary. Finally it removes the relation and the dentist and checks
 * that the dictionary has no entry for the clinic. SetUp points the configuration at APPSERVER_URL
 * or a local default, with a BasicDataTimeout of 10.
 */
using System;
using System.Linq;
using System.Text;
using NUnit.Framework;
using PrireRel.Configuration;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.General.Dentist;

namespace PrireRel.Tests
{
    /// <summary>
    /// A dentist's clinic relations through 022's DentistManager, against the application-server
    /// stand-in (stubs/AppServer) that .ci/run starts; APPSERVER_URL names another address.
    /// </summary>
    [TestFixture]
    public class DentistClinicRelationTests
    {
        [SetUp]
        public void PointAtServer()
        {
            Configuration.Statics.TMCServerConfig = new ServerConfig
            {
                ServerURL = Environment.GetEnvironmentVariable("APPSERVER_URL") ?? "http://127.0.0.1:8080/PRIREREL/XMLController",
                ServerTimeout = 10000,
                BasicDataTimeout = 10
            };
        }

        [Test]
        public void ANewDentistIsListedAtAClinicOnceRelatedToIt()
        {
            new User().Login("admin", "admin");
            DentistManager manager = new DentistManager();
            // Next(800000) gives 0 to 799999, so the id falls in the range 100000 to 899999. It
            // serves as both the dentist id and the clinic id.
            int id = 100000 + new Random().Next(800000);
            DentistObject dentist = new DentistObject();
            dentist.DentistId = id;
            dentist.Name = "Ny bruger " + id;
            dentist.IsActive = true;
            manager.Create(dentist);
            // Before the relation exists, the filter for that clinic must not list the new
            // dentist.
            Assert.IsFalse(manager.GetDataList(new DentistClinicFilter(id)).ToList<DentistObject>().Any(d => d.DentistId == id));

            DentistClinicRelationHolder holder = new DentistClinicRelationHolder();
            // The holder is keyed by clinic and carries the dentist id, and the relation read back
            // below must have Type 0.
            holder.ClinicId = id;
            holder.DentistClinicRelationItems.Add(new DentistClinicRelationItem(id, 0));
            manager.CreateDentistClinicRelation(holder);
            try
            {
                DentistObject found = manager.GetDataList(new DentistClinicFilter(id)).ToList<DentistObject>().Single();
                Assert.AreEqual(id, found.DentistId);
                Assert.AreEqual(0, found.DentistClinicRelations.Single().Type);
                // The relations dictionary is keyed by clinic id.
                Assert.AreEqual(id, manager.FindDentistClinicRelationsAsDictionary()[id].DentistClinicRelationItems.Single().DentistId);
            }
            finally
            {
                // The relation is removed before the dentist, inside finally, so cleanup runs even
                // when an assert above fails.
                manager.RemoveDentistClinicRelation(holder);
                manager.Remove(dentist);
            }
            // After cleanup, the clinic id must no longer be a key in the dictionary.
            Assert.IsFalse(manager.FindDentistClinicRelationsAsDictionary().ContainsKey(id));
        }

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
