/*
 * Looks up a patient by CPR, builds a command line of quoted -PatId, -Firstname, -Lastname,
 * -Birthday and -SEX arguments from the stored record, and launches OnyxCeph.exe with it. The
 * install folder comes from a registry key under HKEY_LOCAL_MACHINE, or from the OnyxCeph3Path app
 * setting when that key is absent. A launch is reported through LogClientPluginAccess with 0 and a
 * failure with -1, together with a message box and a log4net error. Execute returns null on every
 * path.
 */
using System.Configuration;
using System.Diagnostics;
using System.Text;
using Microsoft.Win32;
using System;
using log4net;
using System.Windows.Forms;
using System.Reflection;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Patient;
using PrireRel.CybeTor.Patient.DL;
using PrireRel.Data.Filters;
using PrireRel.Data;
using System.IO;
using PrireRel.Data.PropertyAttributes;

namespace PrireRel.CybeTor.Plugin.OnyxCeph3
{
    public class OnyxCeph3 : BasePatientPlugin
    {
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public override string GetMenuName()
        {
            return "Åbn i Onyx Ceph3";
        }

        public override object Execute(string PatientId, string FirstName, string LastName)
        {
            var patientDm = DataManagerFactory.PatientDataManager;
            // The patient is found by filtering the "cpr" field on PatientId and taking First; a
            // null patient skips all later work and returns null without logging access.
            var patient = (PatientObject)patientDm.GetDataList(new SingleFieldFilter("cpr", PatientId)).First;
            GenericAttribute[] logItems = new GenericAttribute[] { new GenericAttribute("PatientId", PatientId) };

            log.Debug("Reading config setting 'OnyxCeph3CprDash'");

            // Stays false when the setting is missing or empty, and also when it does not parse,
            // because TryParse writes false on failure.
            bool OnyxCeph3CprDash = false;
            var OnyxCprDashString = ConfigurationManager.AppSettings.Get("OnyxCeph3CprDash");
            if (!string.IsNullOrEmpty(OnyxCprDashString))
            {
                Boolean.TryParse(OnyxCprDashString, out OnyxCeph3CprDash);
            }
            log.DebugFormat("OnyxCeph3CprDash setting from config has been set to: {0}", OnyxCeph3CprDash);

            if (patient != null)
            {
                var arguments = new StringBuilder();

                var cpr = patient.Cpr;
                // Only an exactly ten-character CPR gets the dash, placed after the sixth
                // character, so 1234567890 becomes 123456-7890.
                if (OnyxCeph3CprDash && cpr.Length == 10)
                {
                    cpr = string.Format("{0}-{1}", cpr.Substring(0, 6), cpr.Substring(6, 4));
                }

                arguments.Append(" -PatId=\"" + cpr + "\"");


                // Double quotes are removed so a name cannot end the quoted argument early, and a
                // null name becomes an empty value.
                arguments.Append(" -Firstname=\"" + (patient.Firstname ?? string.Empty).Replace("\"", string.Empty) + "\"");
                arguments.Append(" -Lastname=\"" + (patient.Lastname ?? string.Empty).Replace("\"", string.Empty) + "\"");


                // Eight digits, year first, with no separators.
                arguments.Append(" -Birthday=\"" + patient.BirthDay.ToString("yyyyMMdd") + "\"");

                //Determine gender
                arguments.Append(" -SEX=\"");
                int sexDigit;
                // Reads from the undashed patient.Cpr, not from the possibly dashed copy; the
                // length test runs first so Substring(9) cannot throw, and for a ten-character CPR
                // it yields just the last digit.
                if (patient.Cpr.Length < 10 || !Int32.TryParse(patient.Cpr.Substring(9), out sexDigit))
                {
                    LogClientPluginAccess(-1, logItems);
                    MessageBox.Show("Der opstod en fejl ved opstarten Onyx Ceph3.\n Patientens CPR-nummer er ugyldigt.");
                    log.Error("Der opstod en fejl ved opstarten af Onyx Ceph3. Patientens CPR-nummer er ugyldigt.");
                    return null;
                }
                // The parsed number's parity picks the sex: a last digit of 3 gives M, a 4 gives
                // F.
                if (sexDigit % 2 == 1)
                {
                    arguments.Append("M");
                }
                else
                {
                    arguments.Append("F");
                }
                arguments.Append("\"");

                try
                {
                    log.Debug("Start fetching OnyxCeph3 values from registry...");

                    RegistryKey onyxCeph3Key = null;
                    // Any exception while opening the key is swallowed, leaving onyxCeph3Key null
                    // so the config fallback below is used.
                    try
                    {
                        log.Debug("Fetching registry key '...Software\\Image Instruments\\OnyxCeph'");
                        onyxCeph3Key = Registry.LocalMachine.OpenSubKey("Software\\Image Instruments\\OnyxCeph");
                        if (onyxCeph3Key != null)
                        {
                            log.Debug("Finished fetching registry key. Retrieved value was: " + onyxCeph3Key.Name);
                        }
                        else
                        {
                            log.Debug("Finished fetching registry key. However no key was found.");
                        }

                    }
                    catch (Exception) { }

                    string installPath = "";
                    if (onyxCeph3Key != null)
                    {
                        log.Debug("Fetching registry subkey 'Install Path'");
                        // A missing registry value or config setting leaves installPath null, and
                        // EndsWith then throws into the outer catch, which shows the configuration
                        // hint.
                        installPath = (string)onyxCeph3Key.GetValue("Install Path");
                        log.Debug("Finished fetching subkey 'Install Path'. Value was: " + installPath);
                    }
                    else
                    {
                        log.Debug("No registry key was found. Attempting to locate OnyxCeph3 based on config setting 'OnyxCeph3Path'");
                        installPath = ConfigurationManager.AppSettings.Get("OnyxCeph3Path");
                        log.Debug("OnyxCeph3 location setting from config has been set to: " + installPath);
                    }

                    //Ensure path is ends with a backslash regardless of location where setting was retrieved from
                    if (!installPath.EndsWith(@"\"))
                    {
                        installPath += @"\";
                    }

                    string execPath = installPath + "OnyxCeph.exe";

                    //Execute program
                    log.Debug("Starting OnyxCeph3 at: " + execPath + " using the following arguments: " + arguments.ToString());
                    // Each appended argument already starts with a space, so the string passed
                    // here begins with one.
                    Process.Start(execPath, arguments.ToString());

                    // Success is recorded only after Process.Start returns without throwing.
                    LogClientPluginAccess(0, logItems);
                    log.Debug("Finished starting OnyxCeph3.");

                }
                catch (Exception ex)
                {
                    // Reached by any exception from the registry read, path building or process
                    // start.
                    LogClientPluginAccess(-1, logItems);
                    MessageBox.Show("Der opstod en fejl ved opstarten Onyx Ceph3.\n Husk at tilføje stien til 'OnyxCeph.exe' i konfigurationsfilen (<add key=\"OnyxCeph3Path\" value=\"[ApplikationsSti]\"/>)\n" + ex.Message);
                    log.Error("Der opstod en fejl ved opstarten af Onyx Ceph3.", ex);
                }

            }
            return null;
        }
    }
}
