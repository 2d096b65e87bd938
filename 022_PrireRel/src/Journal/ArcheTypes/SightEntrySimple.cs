/*
 * Maps a sight-test result onto typed properties: class name, entry date, four text values for
 * right and left eye with and without correction, and flags for binocular and referral. Each
 * property reads or writes one value keyed by the finding path plus a field constant, through the
 * inherited getSingleValue and setSingleValue. The first constructor gives the result an empty
 * element list and then writes every field from its arguments. The second wraps an existing result
 * without writing anything. Dates are kept as invariant "yyyy-MM-dd HH:mm:ss.0" text and flags as
 * "0" or "1".
 */
using System;
using Microsoft.VisualBasic;
using System.Collections.Generic;
using System.Windows.Forms;

namespace PrireRel.Journal.ArcheTypes
{
    public class SightEntrySimple : ArcheTypeResult
    {
        /// <summary>
        /// The arguments share names with the properties, and the this. prefix sends each one to
        /// the property setter. The element list is reset before any of the assignments.
        /// </summary>
        public SightEntrySimple(string KlassId, string ClassName, DateTime SightEntryDate, string RightEyeWithoutCorrection, string LeftEyeWithoutCorrection, string RightEyeWithCorrection, string LeftEyeWithCorrection, bool SightBinocular, bool SightReferral) : base(KlassId)
        {
            this.Jiro.RinfoElements = new List<JournalRInfoElementObject>();
            this.ClassName = ClassName;
            this.SightEntryDate = SightEntryDate;
            this.RightEyeWithoutCorrection = RightEyeWithoutCorrection;
            this.LeftEyeWithoutCorrection = LeftEyeWithoutCorrection;
            this.RightEyeWithCorrection = RightEyeWithCorrection;
            this.LeftEyeWithCorrection = LeftEyeWithCorrection;
            this.SightBinocular = SightBinocular;
            this.SightReferral = SightReferral;
        }

        public SightEntrySimple(JournalInterventionResultObject _jiro) : base(_jiro)
        {
        }

        public string ClassName
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_SIGHT_CLASS_NAME).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_SIGHT_CLASS_NAME, value); }
        }


        /// <summary>
        /// A successful read returns the parsed value. Unparsable text gives a message box and the
        /// current time. A failure before parsing, such as null text reaching Replace, gives a
        /// message with the result type and DateTime.MinValue.
        /// </summary>
        public DateTime SightEntryDate
        {
            get
            {
                DateTime DateValue = new DateTime();
                string s = null;
                try
                {
                    s = Convert.ToString(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_SIGHT_ENTRY_DATE).Value);
                    // The setter's space separator is turned into "T" here, giving the
                    // "yyyy-MM-ddTHH:mm:ss.0" shape that DateTime.Parse reads regardless of
                    // culture.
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
                // Seconds are kept but any fraction becomes the literal ".0", so a value set with
                // milliseconds reads back without them.
                var rinfo_date = value.ToString("yyyy-MM-dd HH:mm:ss.0", System.Globalization.CultureInfo.InvariantCulture);
                setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_SIGHT_ENTRY_DATE, rinfo_date);
            }
        }

        /// <summary>
        /// Eye values are plain text in and out. Nothing here checks or converts them, so a value
        /// stored as "0.8" or "6/6" comes back exactly as stored.
        /// </summary>
        public string RightEyeWithoutCorrection
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_SIGHT_RIGHT_EYE_WITHOUT_CORRECTION).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_SIGHT_RIGHT_EYE_WITHOUT_CORRECTION, value); }
        }

        public string LeftEyeWithoutCorrection
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_SIGHT_LEFT_EYE_WITHOUT_CORRECTION).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_SIGHT_LEFT_EYE_WITHOUT_CORRECTION, value); }
        }

        public string RightEyeWithCorrection
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_SIGHT_RIGHT_EYE_WITH_CORRECTION).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_SIGHT_RIGHT_EYE_WITH_CORRECTION, value); }
        }

        public string LeftEyeWithCorrection
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_SIGHT_LEFT_EYE_WITH_CORRECTION).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_SIGHT_LEFT_EYE_WITH_CORRECTION, value); }
        }

        public bool SightBinocular
        {
            get
            {
                // Zero reads false and every other integer reads true. Text that is not an integer
                // makes Convert.ToInt32 throw to the caller.
                int nValue = Convert.ToInt32(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_SIGHT_BINOCULAR).Value);
                if (nValue == 0) return false;
                return true;
            }
            set
            {
                if (!value)
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_SIGHT_BINOCULAR, "0");
                else
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_SIGHT_BINOCULAR, "1");
            }
        }

        /// <summary>
        /// Same zero/nonzero reading as SightBinocular, under the referral key. The setter writes
        /// "1" or "0", so a round trip keeps the flag.
        /// </summary>
        public bool SightReferral
        {
            get
            {
                int nValue = Convert.ToInt32(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_SIGHT_REFERRAL).Value);
                if (nValue == 0) return false;
                return true;
            }
            set
            {
                if (!value)
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_SIGHT_REFERRAL, "0");
                else
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_SIGHT_REFERRAL, "1");
            }
        }
    }
}
