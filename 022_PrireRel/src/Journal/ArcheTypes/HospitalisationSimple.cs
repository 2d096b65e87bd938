/*
 * Maps a hospitalisation result onto typed properties: diagnosis text, a separation-from-parents
 * flag with a cause text, a hospitalisation date and a whole-number duration. Each property reads
 * or writes one keyed value under the finding path through the inherited getSingleValue and
 * setSingleValue. The flag is stored as "0" or "1", the date as invariant "yyyy-MM-dd HH:mm:ss.0"
 * text, and the duration as its decimal string. The first constructor starts from an empty element
 * list; the second wraps an existing result.
 */
using System;
using Microsoft.VisualBasic;
using System.Collections.Generic;
using System.Windows.Forms;

namespace PrireRel.Journal.ArcheTypes
{
    public class HospitalisationSimple : ArcheTypeResult
    {
        public HospitalisationSimple(string KlassId, string Diagnose, bool SeparationFromParents, string SeparationFromParentsCause, DateTime HospitalisationDate, int HospitalisationDuration) : base(KlassId)
        {
            this.Jiro.RinfoElements = new List<JournalRInfoElementObject>();
            this.Diagnose = Diagnose;
            this.SeparationFromParents = SeparationFromParents;
            this.SeparationFromParentsCause = SeparationFromParentsCause;
            this.HospitalisationDate = HospitalisationDate;
            this.HospitalisationDuration = HospitalisationDuration;
        }

        public HospitalisationSimple(JournalInterventionResultObject _jiro) : base(_jiro)
        {
        }

        /// <summary>
        /// Uses the RINFO_DIAG_DIAGNOSE key, the same one DiagnoseSimple.Diagnose uses, so both
        /// classes read the same field name from their results.
        /// </summary>
        public string Diagnose
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_DIAG_DIAGNOSE).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_DIAG_DIAGNOSE, value); }
        }

        public bool SeparationFromParents
        
        {
            get
            {
                // Any nonzero integer reads as true. Non-numeric text throws from Convert.ToInt32
                // and is not caught.
                int nValue = Convert.ToInt32(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HOSP_SEPARATION).Value);
                if (nValue == 0) return false;
                return true;
            }
            set
            {
                if (!value)
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HOSP_SEPARATION, "0");
                else
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HOSP_SEPARATION, "1");
            }
        }

        public string SeparationFromParentsCause
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HOSP_SEPARATION_CAUSE).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HOSP_SEPARATION_CAUSE, value); }
        }

        /// <summary>
        /// Returns the parsed date, or the current time after a message when parsing fails. When
        /// the text is null or otherwise cannot be prepared, it returns DateTime.MinValue after a
        /// message naming the result type.
        /// </summary>
        public DateTime HospitalisationDate
        {
            get
            {
                DateTime DateValue = new DateTime();
                string s = null;
                try
                {
                    s = Convert.ToString(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HOSP_HOSPITALISATIONDATE).Value);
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
                var rinfo_date = value.ToString("yyyy-MM-dd HH:mm:ss.0", System.Globalization.CultureInfo.InvariantCulture);
                setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HOSP_HOSPITALISATIONDATE, rinfo_date);
            }
        }


        /// <summary>
        /// Only a FormatException is turned into 0, so "14" gives 14 and "two" gives 0. A number
        /// beyond int range raises OverflowException, and null text raises ArgumentNullException,
        /// to the caller.
        /// </summary>
        public int HospitalisationDuration
        {
            get {
                try
                {
                    return int.Parse(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HOSP_HOSPITALISATIONDURATION).Value);
                }
                catch (FormatException fe)
                {
                    return 0;
                }  
            }
            // Convert.ToString of an int writes plain digits such as "14", which int.Parse in the
            // getter reads back.
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_HOSP_HOSPITALISATIONDURATION, Convert.ToString(value)); }
        }

    }
}
