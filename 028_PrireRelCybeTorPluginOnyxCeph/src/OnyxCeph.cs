/*
 * Looks up a patient by the given id and writes their id, birth date, sex letter, last name and
 * first name as ISO-8859-1 text lines to PatDat.dat in the temp folder. It then starts
 * OnyxCeph.exe from the folder set in OnyxCephPath, passing the patient's CPR. Each step has its
 * own try/catch, so a failed file write still leads to a launch attempt; each failure shows a
 * message box and logs a negative code.
 */
using System;
using System.Linq;
using System.Text;
using log4net;
using System.Reflection;
using System.IO;

using PrireRel.CybeTor;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Patient.DL;
using System.Configuration;
using PrireRel.Data.PropertyAttributes;

namespace PrireRel.CybeTor.Plugin.OnyxCeph
{
    // Dette plugin skriver patientdata til filen 'PatDat.dat' og kalder efterfølgende 'OnyxCeph.exe'
    public class OnyxCeph : BasePatientPlugin
    {
        /// <summary>
        /// One logger shared by all instances, named after the declaring type.
        /// </summary>
        private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        public override object Execute(string PatientId, string FirstName, string LastName)
        {
            // Henter patienten ud fra CPR. Der returneres null, hvis patienten ikke findes.
            PatientObject patient = (PatientObject)DataManagerFactory.PatientDataManager.GetDataList(new SingleFieldFilter("cpr", PatientId)).First;

            if (patient != null)
            {
                // Indlæs konfigurations parametre
                log.Debug("Reading config setting 'OnyxCephCprDash'");
                // Dashing stays off unless the setting parses as a boolean; a value such as "yes"
                // fails TryParse and leaves it false.
                bool addDash = false;
                string addDashConfig = ConfigurationManager.AppSettings.Get("OnyxCephCprDash");
                if (!String.IsNullOrEmpty(addDashConfig)) { Boolean.TryParse(addDashConfig, out addDash); }
                log.DebugFormat("OnyxCephCprDash setting from config has been set to: {0}", addDash);
                
                // Klargorer logning
                GenericAttribute[] logPars = { new GenericAttribute("PatientId", PatientId) };
               
                // Opret PatDat.dat filen i tmp mappen
                try
                {
                    // FileMode.Create replaces any PatDat.dat already there, so earlier patient
                    // data does not linger.
                    StreamWriter writer = new StreamWriter(
                                            new FileStream(Path.GetTempPath() + "\\PatDat.dat", FileMode.Create, FileAccess.ReadWrite),
                                            Encoding.GetEncoding("ISO-8859-1"));

                    string cpr = patient.Cpr;
                    if (addDash && cpr.Length == 10)
                    {
                        // Only 10-character values are dashed, e.g. "0101901234" becomes
                        // "010190-1234".
                        cpr = $"{cpr.Substring(0, 6)}-{cpr.Substring(6, 4)}";
                    }
                    
                    writer.WriteLine(cpr);
                    // The sex line that follows parses the CPR from index 9; for a 10-digit CPR
                    // that is the last digit, odd giving M and even F, so "...1234" gives F.
                    writer.WriteLine(patient.BirthDay.ToString("yyyyMMdd"));

                    // Tjek patient køn
                    if (Int32.Parse(patient.Cpr.Substring(9)) % 2 == 1) { writer.WriteLine("M"); }
                    else { writer.WriteLine("F"); }

                    writer.WriteLine(patient.PersonLastName);
                    // Write rather than WriteLine, so the file ends without a trailing newline.
                    writer.Write(patient.Firstname);
                    writer.Flush();
                    writer.Close();
                    // Code 0 marks a written file; -1 and -2 mark write and launch failures.
                    LogClientPluginAccess(0, logPars);                    
                }
                catch (Exception ex)
                {
                    System.Windows.Forms.MessageBox.Show("'PatDat.dat' kunne ikke gemmes i temp folderen.\n" + ex.Message);
                    LogClientPluginAccess(-1, logPars);                    
                }

                // Åbn OnyxCeph.exe 
                try
                {
                    string ocephPath = ConfigurationManager.AppSettings.Get("OnyxCephPath");
                    // A missing OnyxCephPath setting makes EndsWith throw, which lands in the
                    // catch below and shows the configuration hint.
                    if (!ocephPath.EndsWith("\\")) { ocephPath += "\\"; }
                    // The process gets the undashed CPR even when the file holds the dashed form.
                    System.Diagnostics.Process.Start(ocephPath + "OnyxCeph.exe", patient.Cpr);
                }
                catch (Exception ex)
                {
                    System.Windows.Forms.MessageBox.Show("Der opstod en fejl ved opstarten Onyx Ceph.\n Husk at tilføje stien til 'OnyxCeph.exe' i konfigurationsfilen (<add key=\"OnyxCephPath\" value=\"[ApplikationsSti]\"/>)\n" + ex.Message);
                    LogClientPluginAccess(-2, logPars);                    
                }
            }

            // The result is null whether or not the patient was found.
            return null;
        }

        /// <summary>
        /// Label shown for this plugin in the menu.
        /// </summary>
        override public string GetMenuName()
        {                       
            return "Åbn i Onyx Ceph";
        }
    }
}
