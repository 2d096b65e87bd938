using System;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Patient.DL;
using PrireRel.Framework;

namespace PrireRel.CybeTor.Tests
{
    /// <summary>
    /// The start that the server tests share: the seed user admin/admin logged in at the
    /// application-server stand-in (APPSERVER_URL names another address), with the data managers
    /// the dental client sets up.
    /// </summary>
    internal static class ServerLogin
    {
        public static void LogIn()
        {
            Configuration.Statics.TMCServerConfig = new PrireRel.CybeTor.Config.ServerConfig
            {
                ServerURL = Environment.GetEnvironmentVariable("APPSERVER_URL") ?? "http://127.0.0.1:8080/CYBETOR/XMLController",
                ServerTimeout = 10000
            };
            PrireRel.Framework.Statics.TMCUser = new User();
            PrireRel.Framework.Statics.TMCUser.Login("admin", "admin");
            UtilityFunctions.SetupDataManagerFactory(true);
        }

        /// <summary>Logs in, and stores the patient on the stand-in server under a new CPR number.</summary>
        public static PatientObject LogInWithNewPatient(PatientObject patient)
        {
            LogIn();
            patient.Cpr = new Random().Next(100000000, 999999999) + "0";
            return (PatientObject)new PatientDataManager().Create(patient);
        }
    }
}
