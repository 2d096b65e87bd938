using System;
using System.IO;
using NUnit.Framework;
using PrireRel.Configuration;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// The start that the tests driving the child-health client's windows share: a client
    /// configuration naming the application-server stand-in (APPSERVER_URL names another address),
    /// and a log-in as its seed user admin/admin with the data managers the client sets up.
    /// </summary>
    internal static class ClientLogin
    {
        public static readonly string Url = Environment.GetEnvironmentVariable("APPSERVER_URL") ?? "http://127.0.0.1:8080/PRIREREL/XMLController";

        public static void LoadConfiguration()
        {
            string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") + ".config");
            File.WriteAllText(file, "<ClientConfiguration xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\"><Configurations>"
                + "<anyType xsi:type=\"ServerConfig\"><ServerURL>" + Url + "</ServerURL></anyType></Configurations></ClientConfiguration>");
            new ConfigFactory(file, TestContext.CurrentContext.TestDirectory);
            Configuration.Statics.TMCServerConfig = (ServerConfig)ConfigFactory.configuration(ServerConfig.ConfigID);
            Configuration.Statics.RenmenoCareApiConfig = new PasswordLogin();
        }

        public static void LogIn()
        {
            PrireRel.Framework.Statics.TMCUser.Login("admin", "admin");
            UtilityFunctions.setupDataManagerFactory();
        }

        /// <summary>A child born on the date (ddMMyy), with a temporary CPR number of its own, in local area 1; not yet stored.</summary>
        public static ChildObject NewChild(string born, string firstName, string lastName, bool boy = true)
        {
            return new ChildObject { Cpr = new PrireRel.ObdeRa.TemporaryCprNumber.CprGenerator().Generate(born, boy), FirstName = firstName, LastName = lastName, localArea = 1 };
        }

        private class PasswordLogin : IRenmenoCareApiConfig
        {
            public string BaseUrl { get; set; }
            public bool AllowPasswordLogin => true;
            public string IdentityServerUrl => null;
        }
    }
}
