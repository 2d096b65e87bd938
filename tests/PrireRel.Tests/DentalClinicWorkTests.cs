/*
 * Runs two checks against the application server at APPSERVER_URL or a local default, each after
 * logging in as admin. The first saves a keyword whose items hold "Y" and "N" and reads them back
 * through IsPositive. The second gives a new chair an availability from 08:00 to 12:00 one week
 * ahead and asks for two 30-minute free slots. Each test sets its own server configuration rather
 * than sharing a SetUp method. Guid-based names keep the created keyword and chair apart between
 * runs.
 */
using System;
using System.Linq;
using System.Text;
using NUnit.Framework;
using PrireRel.Calendar;
using PrireRel.Configuration;
using PrireRel.Framework;
using PrireRel.General;

namespace PrireRel.Tests
{
    /// <summary>
    /// Keyword switches as the dental client reads them and the free times its multi-booking finds;
    /// runs against the application-server stand-in (stubs/AppServer), APPSERVER_URL naming another
    /// address.
    /// </summary>
    [TestFixture]
    public class DentalClinicWorkTests
    {
        [Test]
        public void KeywordValueYIsPositiveAsTheMainWindowReadsIt()
        {
            Configuration.Statics.TMCServerConfig = new ServerConfig
            {
                ServerURL = Environment.GetEnvironmentVariable("APPSERVER_URL") ?? "http://127.0.0.1:8080/PRIREREL/XMLController",
                ServerTimeout = 10000
            };
            new User().Login("admin", "admin");
            Keyword keyword = new Keyword();
            // A random keyword id means each run creates a new keyword.
            keyword.KeywordId = "Switches" + Guid.NewGuid().ToString("N");
            // The value "Y" is stored under EnablePRIDANIA and "N" under enableNemSMS. IsPositive
            // is asked by those names below.
            keyword.Items.Add(new KeywordItem(1, "Y", "EnablePRIDANIA"));
            keyword.Items.Add(new KeywordItem(2, "N", "enableNemSMS"));
            KeywordManager keywords = new KeywordManager();
            keywords.CreateKeyword(keyword);

            // New KeywordManager instances are used, so the instance that created the keyword is
            // not reused for the lookup.
            Assert.IsTrue(new KeywordManager().IsPositive(keyword.KeywordId, "EnablePRIDANIA"));
            Assert.IsFalse(new KeywordManager().IsPositive(keyword.KeywordId, "enableNemSMS"));
        }

        [Test]
        public void AFreeMorningHoldsTheTimesAMultiBookingAsksFor()
        {
            Configuration.Statics.TMCServerConfig = new ServerConfig
            {
                ServerURL = Environment.GetEnvironmentVariable("APPSERVER_URL") ?? "http://127.0.0.1:8080/PRIREREL/XMLController",
                ServerTimeout = 10000
            };
            new User().Login("admin", "admin");
            // A new chair is used, so no earlier booking or availability takes up its morning.
            ChairObject chair = (ChairObject)new ChairManager().Create(new ChairObject { ClinicId = 1, Name = "Stol " + Guid.NewGuid().ToString("N"), IsActive = true });
            DateTime day = DateTime.Today.AddDays(7);
            // Dentist 1 is available on the new chair from 08:00 to 12:00 on that single day,
            // since ValidFrom and ValidTo are the same day.
            new AvailabilityManager().Create(new AvailabilityObject { DentistId = 1, ChairId = chair.ChairId, StartTime = day.AddHours(8), EndTime = day.AddHours(12), ValidFrom = day, ValidTo = day });

            // As FormMultiBooking asks, "Med tilgængelighed", for two checked patients.
            TimeSlotObject[] found = new BookingManager().FindAvailableTime(new TimeSlotCriteria { ChairId = chair.ChairId, DentistId = 1, Count = 2, Length = 30, StartTime = day });

            // The expected result is two back-to-back 30-minute slots from the start of
            // availability: 08:00 and 08:30 (AddHours(8.5)). The order must match as well.
            Assert.AreEqual(new[] { day.AddHours(8), day.AddHours(8.5) }, found.Select(slot => slot.StartTime).ToArray());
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
