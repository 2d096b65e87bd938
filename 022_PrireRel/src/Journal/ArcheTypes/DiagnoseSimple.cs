/*
 * Maps a diagnosis result onto typed properties: the diagnosis and its description as text, and a
 * diagnosis date and a control date stored as text. Each accessor reads or writes a single value
 * through the inherited getSingleValue and setSingleValue, keyed by the finding path plus a field
 * constant. The first constructor resets the element list and fills every field. The second
 * exposes an existing result object.
 */
using System;
using Microsoft.VisualBasic;
using System.Collections.Generic;
using System.Windows.Forms;

namespace PrireRel.Journal.ArcheTypes
{
    public class DiagnoseSimple : ArcheTypeResult
    {
        /// <summary>
        /// The parameters share the property names, so the this. prefix is what routes each
        /// assignment to the property setter rather than back to the parameter.
        /// </summary>
        public DiagnoseSimple(string KlassId, string Diagnose, string Description, DateTime DiagnoseDate, DateTime ControlDate) : base(KlassId)
        {
            this.Jiro.RinfoElements = new List<JournalRInfoElementObject>();
            this.Diagnose = Diagnose;
            this.Description = Description;
            this.DiagnoseDate = DiagnoseDate;
            this.ControlDate = ControlDate;
        }

        public DiagnoseSimple(JournalInterventionResultObject _jiro) : base(_jiro)
        {
        }

        public string Diagnose
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_DIAG_DIAGNOSE).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_DIAG_DIAGNOSE, value); }
        }

        public string Description
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_DIAG_DESCRIPTION).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_DIAG_DESCRIPTION, value); }
        }

        /// <summary>
        /// Both date properties use the same scheme: read the text, swap the space for "T", then
        /// parse. A parse failure shows the bad text and yields the current time. Any earlier
        /// failure shows the result type and yields DateTime.MinValue.
        /// </summary>
        public DateTime DiagnoseDate
        {
            get
            {
                DateTime DateValue = new DateTime();
                string s = null;
                try
                {
                    s = Convert.ToString(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_DIAG_DIAGNOSEDATE).Value);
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
                // Reached only after the outer catch, since every successful path returns inside
                // the try.
                return DateTime.MinValue;
            }
            set
            {
                // Writes the form the getters expect, with invariant culture fixing the ':'
                // separators. A time of 14:05:09.750 is saved as 14:05:09.0, so milliseconds are
                // lost on a round trip.
                var rinfo_date = value.ToString("yyyy-MM-dd HH:mm:ss.0", System.Globalization.CultureInfo.InvariantCulture);
                setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_DIAG_DIAGNOSEDATE, rinfo_date);
            }
        }

        /// <summary>
        /// Same read path as DiagnoseDate. A default DateTime argument is still formatted and
        /// saved, so an unset control date is stored as a real value rather than left out.
        /// </summary>
        public DateTime ControlDate
        {
            get
            {
                DateTime DateValue = new DateTime();
                string s = null;
                try
                {
                    s = Convert.ToString(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_DIAG_CONTROLDATE).Value);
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
                setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_DIAG_CONTROLDATE, rinfo_date);
            }

        }
    }
}
