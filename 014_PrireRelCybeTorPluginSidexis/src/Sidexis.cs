/*
 * Hands a patient over to the Sidexis executable by writing two records to a configured mailslot
 * file and then starting that executable. Execute reads the paths from app settings, checks them,
 * looks up the patient by the given id, and fills the instance fields. generateFile then reads
 * those fields, so they must be set before it is called. Each record is NUL-separated text with a
 * two-byte length prefix, and its accented characters are turned into single bytes by
 * StrBuildToBytes. Main does the same with fixed paths and generated values, without configuration
 * or a patient lookup.
 */
using System;
using System.Diagnostics;
using System.Reflection;
using System.IO;
using System.Configuration;
using System.Windows.Forms;
using PrireRel.Data.Filters;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Patient.DL;
using log4net;
using System.Text;

namespace PrireRel.CybeTor.Plugin.Sidexis
{
    public class Sidexis : BasePatientPlugin
    { 
        /// <summary>
        /// Per-call state. Execute or Main sets these fields, and generateFile reads them to build
        /// both records, so all of them must be set before generateFile runs.
        /// </summary>
        private string exe;
        private string cpr;
        private string firstName;
        private string lastName;
        private string mailslot;
        private string dentist;
        private string gender;
        private DateTime birthDay;
        /// <summary>
        /// Written as a fixed field in both records, followed by CONST_TARGETPRODUCT.
        /// </summary>
        private const string CONST_PRODUCT = "TM Tand";
        private const string CONST_TARGETPRODUCT = "Sidexis";
        private string computername;
        /// <summary>
        /// log4net logger keyed on the declaring type, shared by all instances.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Standalone entry point. It writes a record for a random number to a hardcoded mailslot
        /// path and then starts the hardcoded executable, with no configuration or patient lookup.
        /// </summary>
        static void Main(string[] args)
        {
            Random random = new Random();
            // The same random number serves as both the id and the last name. Its final digit
            // decides the gender below.
            int CPR = random.Next(1, 99999999);
            Sidexis sdx = new Sidexis();
            sdx.exe = @"c:\Sidexis\Sidexis.exe"; ;
            sdx.mailslot = @"c:\lorvafen.sdx";
            sdx.cpr = CPR.ToString();
            // Non-ASCII name, so the StrBuildToBytes character mapping is exercised.
            sdx.firstName = "ÆØÅæøå";

            sdx.lastName = CPR.ToString();

            sdx.birthDay = DateTime.Now;
            sdx.dentist = "adm1";
            sdx.computername = SystemInformation.ComputerName;
            // Same gender rule as Execute: an even last digit gives "F" and an odd one gives "M".
            // For example, 4712343 ends in 3 and gives "M".
            if (Int32.Parse(sdx.cpr.Substring(sdx.cpr.Length - 1)) % 2 == 0)
            {
                sdx.gender = "F";
            }
            else
            {
                sdx.gender = "M";
            }
            sdx.generateFile();

            Process.Start(sdx.exe);
            
        }

        /// <summary>
        /// Checks the configured executable and mailslot folder, loads the patient, writes the
        /// mailslot records, and starts the executable. Each outcome is reported through
        /// LogClientPluginAccess: -1 for a missing binary, -2 for a missing mailslot folder, and 0
        /// for success. Configuration errors are thrown to the caller, while launch errors are
        /// shown in a message box. The method always returns null when it returns normally.
        /// </summary>
        public override object Execute(string PatientId, string FirstName, string LastName)
        {
            log.Debug("Executing Sidexis plugin");
            log.DebugFormat("patientid : {0}", PatientId);
            log.DebugFormat("FirstName : {0}", FirstName);
            log.DebugFormat("LastName : {0}", LastName);

            // Attached to every LogClientPluginAccess call below, so each access record carries
            // the patient id.
            var propertyAttributes = new PrireRel.Data.PropertyAttributes.GenericAttribute[]
            {
                new PrireRel.Data.PropertyAttributes.GenericAttribute("PatientId", PatientId)
            };

            exe = ConfigurationManager.AppSettings.Get("SidexisBinary");
            // The access log is written before throwing, so a missing binary is still recorded.
            if (!File.Exists(exe))
            {
                log.WarnFormat("Sidexis executeable file not found! ({0})", exe);

                this.LogClientPluginAccess(-1, propertyAttributes);

                throw new FileNotFoundException("Sidexis executeable file not found!", exe);

            }

            mailslot = ConfigurationManager.AppSettings.Get("SidexisMailslot");
            FileInfo mailslotFile = new FileInfo(mailslot);
            // Only the folder must exist, because generateFile opens the file in Append mode and
            // creates it if it is missing.
            DirectoryInfo mailslotDir = new DirectoryInfo(mailslotFile.DirectoryName);
            if (!mailslotDir.Exists)
            {
                log.WarnFormat("Sidexis mailslot folder not found! ({0})", mailslotDir.FullName);

                this.LogClientPluginAccess(-2, propertyAttributes);

                throw new DirectoryNotFoundException(String.Format("Sidexis mailslot folder not found! ({0})", mailslotDir.FullName));
            }

            // Names are cut to at most 32 characters by the Left extension below. Null or empty
            // names pass through unchanged.
            firstName = FirstName.Left(32);
            lastName = LastName.Left(32);
            cpr = PatientId;
            

            SingleFieldFilter spf = new SingleFieldFilter("cpr", PatientId);
            // Takes the first patient whose cpr field matches PatientId. Its birthday goes into
            // both records.
            var p = (PatientObject)PrireRel.CybeTor.Data.DataManagerFactory.PatientDataManager.GetDataList(spf).First;

            birthDay = p.BirthDay;
            // The current user's initials fill the dentist field of the "N" record.
            dentist = PrireRel.Framework.Statics.CurrentUser.Initials;
            if (Int32.Parse(cpr.Substring(p.Cpr.Length - 1)) % 2 == 0)
            {
                gender = "F";
            }
            else
            {
                gender = "M";
            }
            computername = SystemInformation.ComputerName;

            Process proc = null;
            try
            {
                log.Debug("Generating file");
                this.generateFile();
                log.DebugFormat("Launching Sidexis executeable : {0}", exe);
                // The empty verbatim prefix does not change the path.
                proc = Process.Start(@"" + exe);
                this.LogClientPluginAccess(0, propertyAttributes);

            }
            catch (Exception err)
            {
                // The Process overload is used here. proc is still null if generateFile or
                // Process.Start failed.
                this.LogClientPluginAccess(proc, propertyAttributes);


                log.Error("Error starting Sidexis plugin.", err);
                log.ErrorFormat("patientid : {0}", PatientId);
                log.ErrorFormat("FirstName : {0}", FirstName);
                log.ErrorFormat("LastName : {0}", LastName);
                log.ErrorFormat("Sidexis exe : {0}", exe);
                log.ErrorFormat("Sidexis mailslot : {0}", mailslot);

                StringBuilder errorMsg = new StringBuilder();
                errorMsg.Append("Der opstod en fejl ved opstarten af Sidexis.");
                errorMsg.Append(Environment.NewLine);
                errorMsg.Append(Environment.NewLine);
                errorMsg.Append("Error : " + err.Message);
                MessageBox.Show(errorMsg.ToString());
            }

            return null;
        }

        /// <summary>
        /// Appends two records, an "N" record and then an "A" record, to the mailslot file. Each
        /// record is a two-byte length followed by its text converted by StrBuildToBytes. Every
        /// field ends with a NUL, and the record ends with CRLF.
        /// </summary>
        private void generateFile()
        {
            
            FileStream Output = null;
            try
            {

                StringBuilder wholeLine = new StringBuilder();
                // Append mode keeps any records already in the file and creates the file if it
                // does not exist.
                Output = new FileStream(mailslot, System.IO.FileMode.Append);

                using (BinaryWriter w = new BinaryWriter(Output))
                {
                    char zero = '\0';

                    wholeLine.Append("N");
                    wholeLine.Append(zero);
                    wholeLine.Append(lastName);
                    wholeLine.Append(zero);
                    wholeLine.Append(firstName);
                    wholeLine.Append(zero);
                    // Dates are written day.month.year with two-digit day and month, for example
                    // 05.03.1980.
                    wholeLine.Append(birthDay.ToString("dd.MM.yyyy"));
                    wholeLine.Append(zero);
                    wholeLine.Append(cpr);
                    wholeLine.Append(zero);
                    wholeLine.Append(gender);
                    wholeLine.Append(zero);
                    wholeLine.Append(dentist);
                    wholeLine.Append(zero);
                    wholeLine.Append(CONST_PRODUCT);
                    wholeLine.Append(zero);
                    wholeLine.Append(CONST_TARGETPRODUCT);
                    wholeLine.Append(zero);
                    wholeLine.Append("\r\n");

                    log.Debug(wholeLine);
                    // The length counts the two prefix bytes as well. For example, a 40-character
                    // record gives 42, written as the bytes 42, 0, low byte first.
                    w.Write(IntToByteArray(wholeLine.Length+2));
                    w.Write(StrBuildToBytes(wholeLine));

                    // A fresh builder, so the "A" record does not contain the "N" record's text.
                    wholeLine = new StringBuilder();

                    wholeLine.Append("A");
                    wholeLine.Append(zero);
                    wholeLine.Append(lastName);
                    wholeLine.Append(zero);
                    wholeLine.Append(firstName);
                    wholeLine.Append(zero);
                    wholeLine.Append(birthDay.ToString("dd.MM.yyyy"));
                    wholeLine.Append(zero);
                    wholeLine.Append(cpr);
                    wholeLine.Append(zero);

                    // The "A" record has no gender or dentist field. Instead it carries the
                    // computer name and the current date and time.
                    wholeLine.Append(computername);
                    wholeLine.Append(zero);
                    wholeLine.Append(DateTime.Now.ToString("dd.MM.yyyy"));
                    wholeLine.Append(zero);
                    wholeLine.Append(DateTime.Now.ToString("HH:mm:ss"));
                    wholeLine.Append(zero);
                    wholeLine.Append(CONST_PRODUCT);
                    wholeLine.Append(zero);
                    wholeLine.Append(CONST_TARGETPRODUCT);
                   wholeLine.Append(zero);
                    
                   // A fixed "0" field closes the "A" record before its CRLF.
                   wholeLine.Append("0");
                    wholeLine.Append(zero);
                    
                    
                    wholeLine.Append("\r\n");

                    log.Debug(wholeLine);
                    w.Write(IntToByteArray(wholeLine.Length+2));
                    w.Write(StrBuildToBytes(wholeLine));

                }
            }
            finally
            {
                // The stream is closed here even if the writer was never created or an append
                // failed.
                if (Output != null)
                    Output.Close();
            }
            
        }

        /// <summary>
        /// Uses the SidexisMenuLabel app setting if it is present and non-empty. Otherwise it
        /// returns the built-in label. Any exception while reading the setting is ignored, and the
        /// default is used.
        /// </summary>
        public override string GetMenuName()
        {
            var menuLabel = "";

            try
            {
                menuLabel = ConfigurationManager.AppSettings.Get("SidexisMenuLabel");
            }
            catch
            {
            }

            if (!String.IsNullOrEmpty(menuLabel))
                return menuLabel;

            return "Åbn i S&idexis";
        }

        /// <summary>
        /// Splits a length into two bytes, low byte first. The high byte is toConvert/256, so only
        /// values below 65536 fit.
        /// </summary>
        private static byte[] IntToByteArray(int toConvert)
        {
            return new byte[] {(byte) Math.IEEERemainder(toConvert, 256), (byte) (toConvert/256)};
        }

        /// <summary>
        /// Converts a record to one byte per character, so the byte count equals the character
        /// count that the length prefix was based on. Each accented letter listed gets its fixed
        /// byte from the table. Any other character is cast to byte, which keeps only its low eight
        /// bits.
        /// </summary>
        internal static byte[] StrBuildToBytes(StringBuilder strBuild)
        {
            byte[] newValue = new byte[strBuild.Length];
            for (var i = 0; i < newValue.Length; i++)
            {
                switch (strBuild[i])
                {
                    case 'Ä':
                        newValue[i] = 142;
                        break;
                    case 'Å':
                        newValue[i] = 143;
                        break;
                    case 'Æ':
                        newValue[i] = 146;
                        break;
                    case 'Ç':
                        newValue[i] = 128;
                        break;
                    case 'É':
                        newValue[i] = 144;
                        break;
                    case 'Ñ':
                        newValue[i] = 165;
                        break;
                    case 'Ö':
                        newValue[i] = 153;
                        break;
                    case 'Ø':
                        newValue[i] = 157;
                        break;
                    case 'Ü':
                        newValue[i] = 154;
                        break;
                    case 'à':
                        newValue[i] = 133;
                        break;
                    case 'á':
                        newValue[i] = 160;
                        break;
                    case 'â':
                        newValue[i] = 131;
                        break;
                    case 'ä':
                        newValue[i] = 132;
                        break;
                    case 'å':
                        newValue[i] = 134;
                        break;
                    case 'æ':
                        newValue[i] = 145;
                        break;
                    case 'ç':
                        newValue[i] = 135;
                        break;
                    case 'è':
                        newValue[i] = 138;
                        break;
                    case 'é':
                        newValue[i] = 130;
                        break;
                    case 'ê':
                        newValue[i] = 136;
                        break;
                    case 'ë':
                        newValue[i] = 137;
                        break;
                    case 'ì':
                        newValue[i] = 141;
                        break;
                    case 'í':
                        newValue[i] = 161;
                        break;
                    case 'î':
                        newValue[i] = 140;
                        break;
                    case 'ï':
                        newValue[i] = 139;
                        break;
                    case 'ñ':
                        newValue[i] = 164;
                        break;
                    case 'ò':
                        newValue[i] = 149;
                        break;
                    case 'ó':
                        newValue[i] = 162;
                        break;
                    case 'ô':
                        newValue[i] = 147;
                        break;
                    case 'ö':
                        newValue[i] = 148;
                        break;
                    case 'ø':
                        newValue[i] = 155;
                        break;
                    case 'ù':
                        newValue[i] = 151;
                        break;
                    case 'ú':
                        newValue[i] = 163;
                        break;
                    case 'û':
                        newValue[i] = 150;
                        break;
                    case 'ü':
                        newValue[i] = 129;
                        break;
                    case 'ÿ':
                        newValue[i] = 152;
                        break;

                    default:
                        // For plain ASCII, such as field text, NUL and CRLF, the byte equals the
                        // character code.
                        newValue[i] = (byte)strBuild[i];
                        break;

                }
            }
            return newValue;
        }

    }
    public static class StringExtensions
    {
        /// <summary>
        /// Returns at most maxLength leading characters, for example "Andersen".Left(3) gives
        /// "And". Shorter strings are returned whole. A negative maxLength is treated as its
        /// absolute value.
        /// </summary>
        public static string Left(this string value, int maxLength)
        {
            if (string.IsNullOrEmpty(value)) return value;
            maxLength = Math.Abs(maxLength);

            return (value.Length <= maxLength
                   ? value
                   : value.Substring(0, maxLength)
                   );
        }
    }

}
