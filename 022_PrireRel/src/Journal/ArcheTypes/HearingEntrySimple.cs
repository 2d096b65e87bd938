/*
 * Maps a hearing-screening result onto typed properties: class name, entry date, per-ear flags and
 * texts, two comment flags, a referral flag, and seven text fields named after frequencies from
 * 250 to 8000. Each property is one keyed value under the finding path, read and written through
 * the inherited getSingleValue and setSingleValue. The long constructor starts a new result with
 * an empty element list and writes its fields. The other constructor wraps an existing result.
 * Dates use the same text format and fallback reading as the other archetypes here, and flags are
 * stored as "0" or "1".
 */
using System;
using Microsoft.VisualBasic;
using System.Collections.Generic;
using System.Windows.Forms;

namespace PrireRel.Journal.ArcheTypes
{
    public class HearingEntrySimple : ArcheTypeResult
    {
        /// <summary>
        /// The boolean RightEar and LeftEar arguments go to HearingEntryRight and HearingLeft,
        /// which are keyed by RINFO_HEARING_RIGHT and RINFO_HEARING_LEFT. The string properties
        /// named RightEar and LeftEar use other keys and are not assigned by this constructor.
        /// </summary>
        public HearingEntrySimple(string KlassId, string ClassName, DateTime HearingEntryDate, bool RightEar, bool LeftEar, 
            bool HearingCommentsYes, bool HearingCommentsNo, string Hearing250, string Hearing500, string Hearing1000, 
            string Hearing2000, string Hearing4000, string Hearing6000, string Hearing8000, bool HearingReferral )  : base(KlassId)
        {
            // The list is replaced before any setter runs. The assignment order below differs from
            // the parameter order, with HearingReferral written before the frequency fields.
            this.Jiro.RinfoElements = new List<JournalRInfoElementObject>();
            this.ClassName = ClassName;
            this.HearingEntryDate = HearingEntryDate;
            this.HearingEntryRight = RightEar;
            this.HearingLeft = LeftEar;
            this.HearingCommentsYes = HearingCommentsYes;
            this.HearingCommentsNo = HearingCommentsNo;
            this.HearingReferral = HearingReferral;
            this.Hearing250 = Hearing250;
            this.Hearing500 = Hearing500;
            this.Hearing1000 = Hearing1000;
            this.Hearing2000 = Hearing2000;
            this.Hearing4000 = Hearing4000;
            this.Hearing6000 = Hearing6000;
            this.Hearing8000 = Hearing8000;
        }

        /// <summary>
        /// Wraps an existing result. No field is written, so every getter reads what the result
        /// already holds.
        /// </summary>
        public HearingEntrySimple(JournalInterventionResultObject _jiro) : base(_jiro)
        {
        }

        public string ClassName
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_CLASS_NAME).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_CLASS_NAME, value); }
        }


        /// <summary>
        /// Text has its space swapped for "T" and goes to DateTime.Parse. Unparsable text gives a
        /// message box and the current time. A failure before parsing, such as null text reaching
        /// Replace, gives a message with ResultType and DateTime.MinValue.
        /// </summary>
        public DateTime HearingEntryDate
        {
            get
            {
                DateTime DateValue = new DateTime();
                string s = null;
                try
                {
                    s = Convert.ToString(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_ENTRY_DATE).Value);
                    s = s.Replace(" ", "T");


                    try
                    {
                        // DateTime.Parse uses the current culture, but the ISO-like shape with "T"
                        // produced above is read the same way in every culture.
                        DateValue = DateTime.Parse(s);
                        return DateValue;
                    }
                    catch (Exception exdi)
                    {
                        Interaction.MsgBox("Kunne ikke konvertere dato: " + s + " - Indsætter dags dato i stedet");
                        return DateAndTime.Now;
                    }

                }
                catch (Exception ex)
                {
                    Interaction.MsgBox(s + " er ikke en dato. Info: " + this.Jiro.ResultType + ".  Kontakt LORVAFEN");
                }
                return DateTime.MinValue;
            }
            set
            {
                // Stored as "yyyy-MM-dd HH:mm:ss.0" in invariant culture, so the ':' separators
                // never follow the user's culture. Fractional seconds are cut to a literal ".0".
                var rinfo_date = value.ToString("yyyy-MM-dd HH:mm:ss.0", System.Globalization.CultureInfo.InvariantCulture);
                setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_ENTRY_DATE, rinfo_date);
            }
        }

        /// <summary>
        /// Free text under its own key, separate from the HearingEntryRight flag. Whatever string
        /// is stored comes back unchanged.
        /// </summary>
        public string RightEar
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_RIGHT_EAR).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_RIGHT_EAR, value); }
        }

        /// <summary>
        /// Text kept under RINFO_HEARING_LEFT_EAR, a different key from the HearingLeft flag, and
        /// not written by the constructor.
        /// </summary>
        public string LeftEar
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_LEFT_EAR).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_LEFT_EAR, value); }
        }

        /// <summary>
        /// Zero reads false and any other integer reads true. Non-numeric stored text makes
        /// Convert.ToInt32 throw to the caller. Nothing ties this flag to HearingCommentsNo, so
        /// both can be true or both false.
        /// </summary>
        public bool HearingCommentsYes
        {
            get
            {
                int nValue = Convert.ToInt32(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_COMMENTS_YES).Value);
                if (nValue == 0) return false;
                return true;
            }
            set
            {
                if (!value)
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_COMMENTS_YES, "0");
                else
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_COMMENTS_YES, "1");
            }
        }

        /// <summary>
        /// Read and written the same way as HearingCommentsYes, under its own key.
        /// </summary>
        public bool HearingCommentsNo
        {
            get
            {
                int nValue = Convert.ToInt32(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_COMMENTS_NO).Value);
                if (nValue == 0) return false;
                return true;
            }
            set
            {
                if (!value)
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_COMMENTS_NO, "0");
                else
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_COMMENTS_NO, "1");
            }
        }

        /// <summary>
        /// The frequency fields hold whatever text the caller passes, with no numeric check or unit
        /// conversion, so "20" and "20 dB" are both kept as written.
        /// </summary>
        public string Hearing250
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_250).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_250, value); }
        }

        public string Hearing500
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_500).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_500, value); }
        }

        public string Hearing1000
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_1000).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_1000, value); }
        }

        public string Hearing2000
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_2000).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_2000, value); }
        }

        public string Hearing4000
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_4000).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_4000, value); }
        }

        public string Hearing6000
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_6000).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_6000, value); }
        }

        public string Hearing8000
        {
            // Highest of the seven frequency fields. Like the others it is plain text in and out.
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_8000).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_8000, value); }
        }

        /// <summary>
        /// The setter stores "1" for true and "0" for false, which the getter's zero test maps back
        /// to the same value.
        /// </summary>
        public bool HearingReferral
        {
            get
            {
                int nValue = Convert.ToInt32(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_REFERRAL).Value);
                if (nValue == 0) return false;
                return true;
            }
            set
            {
                if (!value)
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_REFERRAL, "0");
                else
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_REFERRAL, "1");
            }
        }

        /// <summary>
        /// Flag written from the constructor's RightEar argument. A stored "1" reads true and "0"
        /// reads false.
        /// </summary>
        public bool HearingEntryRight
        {
            get
            {
                int nValue = Convert.ToInt32(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_RIGHT).Value);
                if (nValue == 0) return false;
                return true;
            }
            set
            {
                if (!value)
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_RIGHT, "0");
                else
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_RIGHT, "1");
            }
        }

        /// <summary>
        /// Flag written from the constructor's LeftEar argument, under RINFO_HEARING_LEFT rather
        /// than the key of the LeftEar property.
        /// </summary>
        public bool HearingLeft
        {
            get
            {
                int nValue = Convert.ToInt32(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_LEFT).Value);
                if (nValue == 0) return false;
                return true;
            }
            set
            {
                if (!value)
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_LEFT, "0");
                else
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HEARING_LEFT, "1");
            }

        }
    }
}
