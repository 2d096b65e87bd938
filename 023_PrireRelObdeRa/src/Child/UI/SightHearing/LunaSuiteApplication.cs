/*
 * Converts a child's hearing entries to and from an XML patient document. GenerateXml builds a
 * LunaPatient from the child's details and the entries, then serializes it to a UTF-8 string.
 * CreateDataFile writes that string to InputDataFilePath after the base class has handled it.
 * CollectMeasurements later reads the same path back, deserializes a LunaPatient and turns its
 * audiogram into one left-ear and one right-ear entry. Not-heard values are rewritten in both
 * directions, between the document's "NH" marker and a parenthesised form in the entries.
 */
using System;
using System.IO;
using System.Text;
using System.Xml;
using System.Reflection;
using log4net;
using System.Xml.Serialization;
using System.Xml.XPath;
using System.Collections.Generic;
using PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema;
using System.Text.RegularExpressions;
using System.Globalization;
using PrireRel.ObdeRa.Child.DL;

namespace PrireRel.ObdeRa.Child.UI.SightHearing
{
    internal class LunaSuiteApplication : AudioApplicationBase
    {
        #region Constants

        public const string APP_NAME = "Luna";

        /// <summary>
        /// Not-heard marker in the XML. CollectMeasurements swaps it for NOT_HEARD_HEARING_ENTRY,
        /// and GenerateXml writes it for every parenthesised value.
        /// </summary>
        private const string NOT_HEARD_LUNA = "NH";
        /// <summary>
        /// Entry-side form of a not-heard value. On export any parenthesised text, not only this
        /// exact text, becomes NOT_HEARD_LUNA.
        /// </summary>
        private const string NOT_HEARD_HEARING_ENTRY = "(90)";

        #endregion

        #region Public Variables

        internal override string AppArgument
        {
            get { return "xml"; }
        }

        internal override string AppName
        {
            get { return APP_NAME; }
        }
        #endregion

        #region Constructor

        public LunaSuiteApplication(ChildObject childObject)
            : base(childObject)
        {
            // Assigns the inherited log field, with a logger named after this class.
            log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        }

        #endregion

        /// <summary>
        /// Returns an empty array when no file exists at InputDataFilePath. Otherwise it returns
        /// exactly two entries, left then right, with the same date. Only 250 to 8000 Hz are read;
        /// the 125, 750, 1500 and 3000 values are ignored.
        /// </summary>
        internal override PreSchoolHearingEntry[] CollectMeasurements()
        {
            List<PreSchoolHearingEntry> preSchoolHearingEntries = new List<PreSchoolHearingEntry>();
            if (File.Exists(InputDataFilePath))
            {
                LunaPatient lunaPatient;
                using (var fileStream = new StreamReader(InputDataFilePath))
                {
                    // Malformed XML makes Deserialize throw, and nothing here catches it.
                    XmlSerializer deserializer = new XmlSerializer(typeof(LunaPatient));
                    lunaPatient = (LunaPatient)deserializer.Deserialize(fileStream);
                }
                LunaAudiogram lunaAudiogram = lunaPatient.Audiogram;

                DateTime soundTestDate;
                // The date must match yyyyMMdd_HHmmss exactly. A missing or non-matching value
                // falls back to the current time, so the entries then carry the import time rather
                // than the test time.
                if (lunaAudiogram.Date_Time_of_meassure == null || !DateTime.TryParseExact(lunaAudiogram.Date_Time_of_meassure, "yyyyMMdd_HHmmss", CultureInfo.InvariantCulture, DateTimeStyles.None, out soundTestDate))
                {
                    soundTestDate = DateTime.Now;
                }

                // Replace is a plain substring swap, so "NH" becomes "(90)" while numeric values
                // pass unchanged. A frequency element absent from the XML keeps its "--" default
                // from LunaAudiogram.
                preSchoolHearingEntries.Add(new PreSchoolHearingEntry
                {
                    HearingEntryDate = soundTestDate,
                    HearingEntryLeft = true,
                    HearingEntryRight = false,
                    Hearing250 = lunaAudiogram.AIR_L_250.Replace(NOT_HEARD_LUNA, NOT_HEARD_HEARING_ENTRY),
                    Hearing500 = lunaAudiogram.AIR_L_500.Replace(NOT_HEARD_LUNA, NOT_HEARD_HEARING_ENTRY),
                    Hearing1000 = lunaAudiogram.AIR_L_1000.Replace(NOT_HEARD_LUNA, NOT_HEARD_HEARING_ENTRY),
                    Hearing2000 = lunaAudiogram.AIR_L_2000.Replace(NOT_HEARD_LUNA, NOT_HEARD_HEARING_ENTRY),
                    Hearing4000 = lunaAudiogram.AIR_L_4000.Replace(NOT_HEARD_LUNA, NOT_HEARD_HEARING_ENTRY),
                    Hearing6000 = lunaAudiogram.AIR_L_6000.Replace(NOT_HEARD_LUNA, NOT_HEARD_HEARING_ENTRY),
                    Hearing8000 = lunaAudiogram.AIR_L_8000.Replace(NOT_HEARD_LUNA, NOT_HEARD_HEARING_ENTRY),
                    NoComments = true
                });
                preSchoolHearingEntries.Add(new PreSchoolHearingEntry
                {
                    HearingEntryDate = soundTestDate,
                    HearingEntryLeft = false,
                    HearingEntryRight = true,
                    Hearing250 = lunaAudiogram.AIR_R_250.Replace(NOT_HEARD_LUNA, NOT_HEARD_HEARING_ENTRY),
                    Hearing500 = lunaAudiogram.AIR_R_500.Replace(NOT_HEARD_LUNA, NOT_HEARD_HEARING_ENTRY),
                    Hearing1000 = lunaAudiogram.AIR_R_1000.Replace(NOT_HEARD_LUNA, NOT_HEARD_HEARING_ENTRY),
                    Hearing2000 = lunaAudiogram.AIR_R_2000.Replace(NOT_HEARD_LUNA, NOT_HEARD_HEARING_ENTRY),
                    Hearing4000 = lunaAudiogram.AIR_R_4000.Replace(NOT_HEARD_LUNA, NOT_HEARD_HEARING_ENTRY),
                    Hearing6000 = lunaAudiogram.AIR_R_6000.Replace(NOT_HEARD_LUNA, NOT_HEARD_HEARING_ENTRY),
                    Hearing8000 = lunaAudiogram.AIR_R_8000.Replace(NOT_HEARD_LUNA, NOT_HEARD_HEARING_ENTRY),
                    NoComments = true
                });
            }
            return preSchoolHearingEntries.ToArray();
        }

        /// <summary>
        /// Entries are grouped by HearingEntryDate and one audiogram is built per group. The
        /// patient holds a single Audiogram, so each group's audiogram replaces the one before it.
        /// With null or empty entries the XML carries only the patient details.
        /// </summary>
        internal override string GenerateXml(ChildObject childObject, PreSchoolHearingEntry[] preSchoolHearingEntries = null)
        {
            // The birth date is written as yyyyMMdd and Firm_school is always empty.
            LunaPatient lunaPatient = new LunaPatient() { Cpr_id = childObject.Cpr, Name = childObject.FirstName, Lastname = childObject.LastName, Firm_school = "", Date_of_birth = childObject.birthDate.ToString("yyyyMMdd") };

            if (preSchoolHearingEntries != null && preSchoolHearingEntries.Length > 0)
            {
                // Grouping uses exact DateTime equality, so two entries that differ by a single
                // tick end up in separate groups.
                Dictionary<DateTime, List<PreSchoolHearingEntry>> preSchoolHearingEntryPerDate = new Dictionary<DateTime, List<PreSchoolHearingEntry>>();
                foreach (PreSchoolHearingEntry preSchoolHearingEntry in preSchoolHearingEntries)
                {
                    if (!preSchoolHearingEntryPerDate.ContainsKey(preSchoolHearingEntry.HearingEntryDate))
                    {
                        preSchoolHearingEntryPerDate.Add(preSchoolHearingEntry.HearingEntryDate, new List<PreSchoolHearingEntry>());
                    }
                    preSchoolHearingEntryPerDate[preSchoolHearingEntry.HearingEntryDate].Add(preSchoolHearingEntry);
                }
                foreach (DateTime preSchoolHearingDate in preSchoolHearingEntryPerDate.Keys)
                {
                    // The date is written in the same format CollectMeasurements parses. A round
                    // trip therefore keeps it to the second, dropping milliseconds.
                    LunaAudiogram lunaAudiogram = new LunaAudiogram() { Date_Time_of_meassure = preSchoolHearingDate.ToString("yyyyMMdd_HHmmss") };
                    foreach (PreSchoolHearingEntry preSchoolHearingEntry in preSchoolHearingEntryPerDate[preSchoolHearingDate])
                    {
                        // Left and right are checked independently, so an entry with both flags
                        // fills both ears. A later entry in the same group overwrites an earlier
                        // one for the same ear.
                        if (preSchoolHearingEntry.HearingEntryLeft)
                        {
                            // The lazy pattern replaces each parenthesised run: "(90)" becomes
                            // "NH" and "(1)(2)" becomes "NHNH". "()" is left alone because .+
                            // needs at least one character. A null Hearing value makes
                            // Regex.Replace throw.
                            lunaAudiogram.AIR_L_250 = Regex.Replace(preSchoolHearingEntry.Hearing250, @"\((.+?)\)", NOT_HEARD_LUNA);
                            lunaAudiogram.AIR_L_500 = Regex.Replace(preSchoolHearingEntry.Hearing500, @"\((.+?)\)", NOT_HEARD_LUNA);
                            lunaAudiogram.AIR_L_1000 = Regex.Replace(preSchoolHearingEntry.Hearing1000, @"\((.+?)\)", NOT_HEARD_LUNA);
                            lunaAudiogram.AIR_L_2000 = Regex.Replace(preSchoolHearingEntry.Hearing2000, @"\((.+?)\)", NOT_HEARD_LUNA);
                            lunaAudiogram.AIR_L_4000 = Regex.Replace(preSchoolHearingEntry.Hearing4000, @"\((.+?)\)", NOT_HEARD_LUNA);
                            lunaAudiogram.AIR_L_6000 = Regex.Replace(preSchoolHearingEntry.Hearing6000, @"\((.+?)\)", NOT_HEARD_LUNA);
                            lunaAudiogram.AIR_L_8000 = Regex.Replace(preSchoolHearingEntry.Hearing8000, @"\((.+?)\)", NOT_HEARD_LUNA);
                        }
                        if (preSchoolHearingEntry.HearingEntryRight)
                        {
                            lunaAudiogram.AIR_R_250 = Regex.Replace(preSchoolHearingEntry.Hearing250, @"\((.+?)\)", NOT_HEARD_LUNA);
                            lunaAudiogram.AIR_R_500 = Regex.Replace(preSchoolHearingEntry.Hearing500, @"\((.+?)\)", NOT_HEARD_LUNA);
                            lunaAudiogram.AIR_R_1000 = Regex.Replace(preSchoolHearingEntry.Hearing1000, @"\((.+?)\)", NOT_HEARD_LUNA);
                            lunaAudiogram.AIR_R_2000 = Regex.Replace(preSchoolHearingEntry.Hearing2000, @"\((.+?)\)", NOT_HEARD_LUNA);
                            lunaAudiogram.AIR_R_4000 = Regex.Replace(preSchoolHearingEntry.Hearing4000, @"\((.+?)\)", NOT_HEARD_LUNA);
                            lunaAudiogram.AIR_R_6000 = Regex.Replace(preSchoolHearingEntry.Hearing6000, @"\((.+?)\)", NOT_HEARD_LUNA);
                            lunaAudiogram.AIR_R_8000 = Regex.Replace(preSchoolHearingEntry.Hearing8000, @"\((.+?)\)", NOT_HEARD_LUNA);
                        }
                    }
                    lunaPatient.Audiogram = lunaAudiogram;
                }
            }

            string xmlstring = "";
            using (MemoryStream memoryStream = new MemoryStream())
            using (StreamWriter streamWriter = new StreamWriter(memoryStream, System.Text.Encoding.UTF8))
            {
                XmlSerializerNamespaces ns = new XmlSerializerNamespaces();
                // An empty prefix mapped to the empty namespace stops the serializer adding its
                // default xsi and xsd namespace declarations to the root element.
                ns.Add("", "");
                XmlSerializer serializer = new XmlSerializer(typeof(LunaPatient));
                serializer.Serialize(streamWriter, lunaPatient, ns);
                // Rewinds the stream so reading starts at the beginning of the serialized bytes.
                // StreamReader detects and skips the UTF-8 byte order mark that the StreamWriter
                // wrote.
                memoryStream.Position = 0;
                xmlstring = new StreamReader(memoryStream).ReadToEnd();
            }
            return xmlstring;
        }

        /// <summary>
        /// Runs the base handling first, then replaces whatever is at InputDataFilePath with the
        /// given text. This is the path CollectMeasurements reads back.
        /// </summary>
        internal override void CreateDataFile(string s)
        {
            base.CreateDataFile(s);

            // File.Delete does not throw when the file is absent, so the first export works
            // without an existing file.
            File.Delete(InputDataFilePath);
            StreamWriter streamWriter = File.CreateText(InputDataFilePath);
            streamWriter.Write(s);
            streamWriter.Close();
        }
    }

    /// <summary>
    /// Property names serialize as element names exactly as spelled, for example Cpr_id. Renaming a
    /// property therefore changes the XML that this class writes and reads.
    /// </summary>
    [XmlRoot("PATIENT")]
    [XmlInclude(typeof(LunaAudiogram))]
    public class LunaPatient
    {
        #region Properties

        public string Cpr_id { get; set; }
        public string Name { get; set; }
        public string Lastname { get; set; }
        public string Firm_school { get; set; }
        public string Date_of_birth { get; set; }        

        [XmlElement("AUDIOGRAM")]
        public LunaAudiogram Audiogram { get; set; }
        #endregion
    }

    public class LunaAudiogram
    {
        #region Properties

        /// <summary>
        /// Kept as text in yyyyMMdd_HHmmss form. Null here makes CollectMeasurements fall back to
        /// the current time.
        /// </summary>
        public string Date_Time_of_meassure { get; set; }

        /// <summary>
        /// "--" is what unset frequencies serialize as. GenerateXml never assigns 125, 750, 1500 or
        /// 3000, so those always export as "--".
        /// </summary>
        public string AIR_L_125 { get; set; } = "--";
        public string AIR_L_250 { get; set; } = "--";
        public string AIR_L_500 { get; set; } = "--";

        public string AIR_L_750 { get; set; } = "--";

        public string AIR_L_1000 { get; set; } = "--";
        public string AIR_L_1500 { get; set; } = "--";
        public string AIR_L_2000 { get; set; } = "--";
        public string AIR_L_3000 { get; set; } = "--";
        public string AIR_L_4000 { get; set; } = "--";
        public string AIR_L_6000 { get; set; } = "--";
        public string AIR_L_8000 { get; set; } = "--";  

        /// <summary>
        /// The right-ear set mirrors the left one, with the same defaults and the same frequencies
        /// left unassigned.
        /// </summary>
        public string AIR_R_125 { get; set; } = "--";
        public string AIR_R_250 { get; set; } = "--";
        public string AIR_R_500 { get; set; } = "--";

        public string AIR_R_750 { get; set; } = "--";
        public string AIR_R_1000 { get; set; } = "--";
        public string AIR_R_1500 { get; set; } = "--";
        public string AIR_R_2000 { get; set; } = "--";
        public string AIR_R_3000 { get; set; } = "--";
        public string AIR_R_4000 { get; set; } = "--";
        public string AIR_R_6000 { get; set; } = "--";
        public string AIR_R_8000 { get; set; } = "--";
        #endregion
    }
}
