using System;
using System.Text;
using NUnit.Framework;
using PrireRel.Configuration;
using PrireRel.Framework;
using PrireRel.General;

namespace PrireRel.Tests
{
    /// <summary>
    /// Keyword switches as the dental client reads them; runs against the application-server
    /// stand-in (stubs/AppServer), APPSERVER_URL naming another address.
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
            keyword.KeywordId = "Switches" + Guid.NewGuid().ToString("N");
            keyword.Items.Add(new KeywordItem(1, "Y", "EnablePRIDANIA"));
            keyword.Items.Add(new KeywordItem(2, "N", "enableNemSMS"));
            KeywordManager keywords = new KeywordManager();
            keywords.CreateKeyword(keyword);

            Assert.IsTrue(new KeywordManager().IsPositive(keyword.KeywordId, "EnablePRIDANIA"));
            Assert.IsFalse(new KeywordManager().IsPositive(keyword.KeywordId, "enableNemSMS"));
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
