/*
 * Holds four string values and turns them into LIN, DTM, ATT and QTY segments, each closed by an
 * apostrophe and a newline.
 */
using System;
using System.Text;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.MedCom.Letter
{
    /// <summary>
    /// One service on a bill: service number, treatment date, time code and count, four segments
    /// as EDIRegning.SegmentCount reckons. Every value must be set, or ToString throws.
    /// </summary>
    class EDIYdelse
    {
        /// <summary>
        /// All start null, so an unset value is caught in ToString.
        /// </summary>
        string tidspunktskode18to32 = null;
        string ydelsesnr18to32 = null;
        string behandlingsdato18to32 = null;
        string antalydelser = null;

        public string Tidspunktskode18to32
        {
            get { return tidspunktskode18to32; }
            set { tidspunktskode18to32 = value; }
        }

        public string Ydelsesnr18to32
        {
            get { return ydelsesnr18to32; }
            set { ydelsesnr18to32 = value; }
        }

        public string Behandlingsdato18to32
        {
            get { return behandlingsdato18to32; }
            set { behandlingsdato18to32 = value; }
        }

        public string Antalydelser
        {
            get { return antalydelser; }
            set { antalydelser = value; }
        }

        public override string ToString()
        {
            EDIHelper.HaltOnNullStringProperties(this.GetType(), this);

            StringBuilder sb = new StringBuilder();
            // The +++ leaves the first two LIN elements empty and puts the service number in the
            // third, qualified YNR.
            sb.Append("LIN+++" + ydelsesnr18to32 + ":YNR\'");
            sb.Append(Environment.NewLine);
            // The date must already be in the form qualifier 102 requires; it is not formatted
            // here.
            sb.Append("DTM+194:" + behandlingsdato18to32 + ":102\'");
            sb.Append(Environment.NewLine);
            sb.Append("ATT+TID+" + tidspunktskode18to32 + "\'");
            sb.Append(Environment.NewLine);
            // The count is inserted as text, so the caller passes it already formatted, for
            // example "1".
            sb.Append("QTY+47:" + antalydelser + "\'");
            sb.Append(Environment.NewLine);

            return sb.ToString();
        }
    }
}
