/*
 * Launches the Scanora program for a given patient by passing the patient's data through a shared
 * ini file. Execute reads the executable path from the LocalMachine registry and checks that the
 * file exists. It then either writes a new ini file from the freshIniFile template or rewrites the
 * patient keys in the existing one, and starts the executable with no arguments. Any failure along
 * the way is logged and shown to the user in a message box, not rethrown. GetMenuName supplies the
 * menu label, taken from app settings or a built-in default.
 */
using log4net;
using Microsoft.Win32;
using System;
using System.Reflection;
using System.Collections.Generic;
using System.IO;
using System.Diagnostics;
using System.Configuration;
using System.Text;
namespace PrireRel.CybeTor.Plugin.Scanora
{
    public class Scanora : BasePatientPlugin
    {
        /// <summary>
        /// The ini path sits under the machine-wide common application data folder, so every user
        /// on the machine shares one file and one current patient.
        /// </summary>
        private string iniFileName = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + @"\SCANORA\SCANORA.ini";

        // consts
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        private const string regKeyScanora = @"SOFTWARE\Soredex\Scanora";
        private const string regValueExeFile = "ExeFile";

        /// <summary>
        /// Always returns null, including on failure, because the catch block below handles every
        /// exception itself.
        /// </summary>
        public override object Execute(string PatientId, string FirstName, string LastName)
        {
            log.Debug("Executing Scanora plugin");
            log.DebugFormat("patientid : {0}", PatientId);
            log.DebugFormat("FirstName : {0}", FirstName);
            log.DebugFormat("LastName : {0}", LastName);

            string exe = null;
            string args = null;

            try
            {
                // open scanora
                log.DebugFormat("Looking up scanora executable in localmachine registry.. key={0}, value={1}", regKeyScanora, regValueExeFile);
                // OpenSubKey returns null when the key is absent, so exe stays null and the check
                // below reports the missing entry.
                RegistryKey myKey = Registry.LocalMachine.OpenSubKey(regKeyScanora);
                if (myKey != null)
                {
                    exe = (string)myKey.GetValue(regValueExeFile);
                }

                // A missing key and a key without the ExeFile value both end up here with the same
                // message.
                if (exe == null)
                {
                    throw new ApplicationException(string.Format("Error resolving path of Scanora.exe via registry. The registry entry : LocalMachine\\{0}\\{1} is missing.", regKeyScanora, regValueExeFile));
                }

                log.DebugFormat("Registry value of Scanora binary : {0}", exe);

                // The executable is verified before the ini is touched, so a missing program
                // leaves the existing ini file unchanged.
                if (!File.Exists(exe))
                {
                    throw new ApplicationException(string.Format("Scanora.exe not found on disk. ({0})", exe));
                }

                if (!File.Exists(iniFileName))
                {
                    log.DebugFormat("Writing a fresh ini file at {0}.", iniFileName);
                    System.IO.File.WriteAllText(iniFileName, freshIniFile(PatientId, FirstName, LastName), Encoding.GetEncoding(28591));
                }
                else
                {
                    log.DebugFormat("Replacing values in existing ini file at {0}.", iniFileName);
                    // The file is rebuilt line by line, keeping order, section headers and unknown
                    // keys. A patient key that is absent from the file is not added.
                    string[] allLines = System.IO.File.ReadAllLines(iniFileName);
                    List<string> linesList = new List<string>();
                    foreach (string l in allLines)
                    {
                        // Comment lines are tested first so that a line like ";mandatory fields
                        // USE_PRACTICE_MANAGEMENT and PATID" is kept as is rather than overwritten
                        // as a key. Lines are matched by substring and the first branch that
                        // matches wins.
                        if (l.Trim().StartsWith(";"))
                        {
                            linesList.Add(l);
                        }
                        else if (l.Contains("USE_PRACTICE_MANAGEMENT"))
                        {
                            linesList.Add(string.Format("USE_PRACTICE_MANAGEMENT = {0}", "1"));
                        }
                        else if (l.Contains("PATID"))
                        {
                            linesList.Add(string.Format("PATID = {0}", PatientId));
                        }
                        else if (l.Contains("PATLNAME"))
                        {
                            linesList.Add(string.Format("PATLNAME = {0}", LastName));
                        }
                        else if (l.Contains("PATFNAME"))
                        {
                            linesList.Add(string.Format("PATFNAME = {0}", FirstName));
                        }
                        else if (l.Contains("PATSOCSEC"))
                        {
                            // The social security field gets the same PatientId as PATID, matching
                            // what freshIniFile writes.
                            linesList.Add(string.Format("PATSOCSEC = {0}", PatientId));
                        }
                        else
                        {
                            linesList.Add(l);
                        }
                    }

                    // Written back with the same code page used for a fresh file, so the patient
                    // names are encoded consistently in both branches.
                    System.IO.File.WriteAllLines(iniFileName, linesList.ToArray(), Encoding.GetEncoding(28591));
                }
                log.Debug("Scanora Binary:" + exe);
                // The patient reaches the program only through the ini file written above, since
                // no command-line arguments are passed.
                Process.Start(exe);
                log.Debug("Done executing Scanora plugin");
            }
            catch (Exception ex)
            {
                // Logs the inputs and the resolved path, then shows the user a Danish message with
                // the exception text. The exception is not passed on to the caller.
                log.Error("Error starting Scanora plugin.", ex);
                log.ErrorFormat("patientid : {0}", PatientId);
                log.ErrorFormat("FirstName : {0}", FirstName);
                log.ErrorFormat("LastName : {0}", LastName);
                log.ErrorFormat("exe : {0}", exe);
                log.ErrorFormat("args : {0}", args);
                System.Text.StringBuilder sb = new System.Text.StringBuilder();
                sb.Append("Der opstod en fejl ved opstarten af Scanora.");
                sb.Append(System.Environment.NewLine);
                sb.Append(System.Environment.NewLine);
                sb.Append("Error : " + ex.Message);
                System.Windows.Forms.MessageBox.Show(sb.ToString());
            }

            return null;
        }
        /// <summary>
        /// Builds the full default ini content. The cpr argument fills both PATID and PATSOCSEC,
        /// the unused patient and address fields get the placeholder 0, and USE_PRACTICE_MANAGEMENT
        /// is set to 1.
        /// </summary>
        private string freshIniFile(string cpr, string firstName, string lastName)
        {
            System.Text.StringBuilder sb = new System.Text.StringBuilder();

            sb.AppendLine("");
            sb.AppendLine("[PracticeManagementInterface]");
            sb.AppendLine("");
            sb.AppendLine(string.Format("CLEAR_PRACTICE_MANAGEMENT_AUTOMATICALLY = {0}", "0"));
            sb.AppendLine("");
            sb.AppendLine(";mandatory fields USE_PRACTICE_MANAGEMENT and PATID");
            sb.AppendLine("");
            sb.AppendLine(string.Format("USE_PRACTICE_MANAGEMENT = {0}", "1"));
            sb.AppendLine(string.Format("PATID = {0}", cpr));
            sb.AppendLine();
            sb.AppendLine(";the rest are just filled in if USE_PRACTICE_MANAGEMENT = 1");
            sb.AppendLine(string.Format("PATLNAME = {0}", lastName));
            sb.AppendLine(string.Format("PATMNAME = {0}", "0"));
            sb.AppendLine(string.Format("PATFNAME = {0}", firstName));
            sb.AppendLine(string.Format("PATSOCSEC = {0}", cpr));
            sb.AppendLine(string.Format("PATBD = {0}", "0"));
            sb.AppendLine(string.Format("PROVIDER1 = {0}", "0"));
            sb.AppendLine(string.Format("PROVIDER2 = {0}", "0"));
            sb.AppendLine(string.Format("ADDRESS1 = {0}", "0"));
            sb.AppendLine(string.Format("ADDRESS2 = {0}", "0"));
            sb.AppendLine(string.Format("CITY = {0}", "0"));
            sb.AppendLine(string.Format("STATE = {0}", "0"));
            sb.AppendLine(string.Format("ZIP = {0}", "0"));
            sb.AppendLine(string.Format("HOMEPHONE = {0}", "0"));
            sb.AppendLine(string.Format("WORKPHONE = {0}", "0"));
            sb.AppendLine(string.Format("FAX = {0}", "0"));
            sb.AppendLine(string.Format("EMAIL1 = {0}", "0"));
            sb.AppendLine(string.Format("EMAIL2 = {0}", "0"));
            sb.AppendLine("");
            sb.AppendLine("[Image]");
            sb.AppendLine(string.Format("LastCaptureID={0}", "0"));
            sb.AppendLine(string.Format("ActiveImageID={0}", "0"));
            sb.AppendLine("");
            sb.AppendLine("[Patient]");
            sb.AppendLine(string.Format("ActivePatientGUID={0}", ""));

            return sb.ToString();
        }
        /// <summary>
        /// Reads the ScanoraMenuLabel app setting, ignoring any exception from the configuration
        /// system. If the setting is null or empty, it falls back to the default label, where the
        /// &amp; marks the S as the menu's keyboard accelerator.
        /// </summary>
        public override string GetMenuName()
        {
            string menuName = "";
            try
            {
                menuName = ConfigurationManager.AppSettings.Get("ScanoraMenuLabel");
            }
            catch
            {
            }
            if (!string.IsNullOrEmpty(menuName))
            {
                return menuName;
            }
            return "Åbn i &Scanora";

        }
    }
}
