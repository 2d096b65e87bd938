/*
 * Maps a colour-vision result onto typed properties: a class name as text, an entry date stored as
 * invariant-formatted text, and two flags stored as "0" or "1". Every property goes through the
 * inherited getSingleValue and setSingleValue with a key made of the finding path, a slash and a
 * field constant. The first constructor starts a new result with an empty element list and assigns
 * each property. The second wraps an existing result object.
 */
using System;
using Microsoft.VisualBasic;
using System.Collections.Generic;
using System.Windows.Forms;

namespace PrireRel.Journal.ArcheTypes
{
    public class ColourVisionEntrySimple : ArcheTypeResult
    {
        public ColourVisionEntrySimple(string KlassId, string ClassName, DateTime ColourVisionEntryDate, bool ExaminationNormal, bool ExaminationUncertain)  : base(KlassId)
        {
            this.Jiro.RinfoElements = new List<JournalRInfoElementObject>();
            this.ClassName = ClassName;
            this.ColourVisionEntryDate = ColourVisionEntryDate;
            this.ExaminationNormal = ExaminationNormal;
            this.ExaminationUncertain = ExaminationUncertain;
        }

        public ColourVisionEntrySimple(JournalInterventionResultObject _jiro) : base(_jiro)
        {
        }

        public string ClassName
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_COLOUR_VISION_CLASS_NAME).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_COLOUR_VISION_CLASS_NAME, value); }
        }


        /// <summary>
        /// Reading has three outcomes. A good value returns the parsed date. Text that fails to
        /// parse shows a message box and returns the current time. A failure while reading or
        /// preparing the text, for instance null text making Replace throw, shows a message naming
        /// the result type and returns DateTime.MinValue.
        /// </summary>
        public DateTime ColourVisionEntryDate
        {
            get
            {
                DateTime DateValue = new DateTime();
                string s = null;
                try
                {
                    s = Convert.ToString(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_COLOUR_VISION_ENTRY_DATE).Value);
                    // Turns the stored "yyyy-MM-dd HH:mm:ss.0" form into "yyyy-MM-ddTHH:mm:ss.0",
                    // an ISO-style shape that DateTime.Parse reads the same under any culture.
                    s = s.Replace(" ", "T");


                    try
                    {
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
                // Invariant culture keeps ':' as the time separator whatever the user's culture.
                // The ".0" is literal, so milliseconds are dropped and do not come back on read.
                var rinfo_date = value.ToString("yyyy-MM-dd HH:mm:ss.0", System.Globalization.CultureInfo.InvariantCulture);
                setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_COLOUR_VISION_ENTRY_DATE, rinfo_date);
            }
        }

        public bool ExaminationNormal
        {
            get
            {
                // Any nonzero number reads as true, so a stored "2" is true. Text that
                // Convert.ToInt32 cannot parse raises an exception to the caller, because nothing
                // here catches it.
                int nValue = Convert.ToInt32(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_COLOUR_VISION_EXAMINATION_NORMAL).Value);
                if (nValue == 0) return false;
                return true;
            }
            set
            {
                if (!value)
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_COLOUR_VISION_EXAMINATION_NORMAL, "0");
                else
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_COLOUR_VISION_EXAMINATION_NORMAL, "1");
            }
        }

        public bool ExaminationUncertain
        {
            get
            {
                int nValue = Convert.ToInt32(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_COLOUR_VISION_EXAMINATION_UNCERTAIN).Value);
                if (nValue == 0) return false;
                return true;
            }
            set
            {
                if (!value)
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_COLOUR_VISION_EXAMINATION_UNCERTAIN, "0");
                else
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_COLOUR_VISION_EXAMINATION_UNCERTAIN, "1");
            }
        }
    }
}
