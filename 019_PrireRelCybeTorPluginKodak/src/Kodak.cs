/*
 * Launches an external Kodak program for one patient from a plugin menu entry. Execute reads the
 * program path and a storage folder from the application settings and builds a command line from
 * the patient's id and names. It then checks that the program exists, creates the folder if
 * needed, and starts the program without waiting for it. A failure at any step is logged with
 * every value gathered so far and shown in a message box rather than rethrown. GetMenuName
 * supplies the menu caption for this action.
 */
using log4net;
using System;
using System.Configuration;
using System.Diagnostics;
using System.IO;
using System.Reflection;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Plugin.Kodak
{
    public class Kodak : BasePatientPlugin
    {
        private static ILog log = LogManager.GetLogger(MethodInfo.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// These are app setting keys read in Execute. A missing key yields null, which fails the
        /// File.Exists check or the DirectoryInfo constructor and so ends in the catch block.
        /// </summary>
        private static string ConfigNameExe = "KodakPluginBinary";
        private static string ConfigNameStoragePath = "KodakStoragePath";

        public override object Execute(string PatientId, string FirstName, string LastName)
        {
            var exe = "";
            var storagePath = "";
            var args = "";
            log.DebugFormat("Executing Kodak plugin for patientid: {0}, firstname: {1}, lastname: {2}", PatientId, FirstName, LastName);
            try
            {
                exe = ConfigurationManager.AppSettings.Get(ConfigNameExe);
                storagePath = ConfigurationManager.AppSettings.Get(ConfigNameStoragePath);
                // Quotes are stripped from the patient values so they cannot close the quoted
                // arguments early. For example, storage C:\Data, id 123, Doe and Jane give
                // -P"C:\Data\123" -N"Doe_123" -F"Jane".
                args = string.Format(@" -P""{0}\{3}"" -N""{1}_{3}"" -F""{2}""", storagePath, StripQuotes(LastName), StripQuotes(FirstName), StripQuotes(PatientId));
                
                if (!File.Exists(exe))
                {
                    throw new FileNotFoundException("File not found!", exe);
                }

                var d = new DirectoryInfo(storagePath);
                if (!d.Exists)
                {
                    log.Debug("Storage path not found, creating...");
                    d.Create();
                }

                // Checked again after a refresh, as Create does not update the cached Exists value.
                d.Refresh();
                if (!d.Exists)
                {
                    throw new DirectoryNotFoundException("Storage path not found : " + storagePath + "!");
                }

                log.Debug("KodakPluginBinary:" + exe);
                log.Debug("Kodak Args:" + args);

                Process.Start(exe, args);
                log.Debug("Done executing Kodak plugin");
            }
            catch (Exception ex)
            {
                log.Error("Error starting Kodak plugin.", ex);
                log.ErrorFormat("patientid : {0}", PatientId);
                log.ErrorFormat("FirstName : {0}", FirstName);
                log.ErrorFormat("LastName : {0}", LastName);
                log.ErrorFormat("exe : {0}", exe);
                log.ErrorFormat("storagePath: {0}", storagePath);
                log.ErrorFormat("args : {0}", args);

                MessageBox.Show("Der opstod en fejl ved opstarten af Kodak." + Environment.NewLine +
                    "Check KodakPluginBinary og KodakStoragePath i configurationsfilen." + Environment.NewLine + Environment.NewLine + 
                    "Error : " + ex.Message);
            }
            // Null is returned on both the success path and the error path.
            return null;
        }

        private static string StripQuotes(string value)
        {
            return value == null ? null : value.Replace("\"", "");
        }
        
        public override string GetMenuName()
        {
            // In a Windows Forms menu, the ampersand makes K the keyboard mnemonic.
            return "Åbn i " + "&Kodak";
        }
    }
}
