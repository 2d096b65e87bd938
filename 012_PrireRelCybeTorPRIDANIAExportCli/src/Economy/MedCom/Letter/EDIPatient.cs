/*
 * Holds one patient's invoice data as strings and renders it as the patient block of an EDI
 * invoice. The block is a PNA line with the patient id and CPR qualifier, a PRC line, two DTM date
 * lines, and an FTX line when statistics text is present. Rendering first checks all properties
 * through EDIHelper, so every field must be set beforehand.
 */
using System;
using System.Text;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.MedCom.Letter
{
    class EDIPatient
    {
        string patID11 = null;
        string iMSFU = null;

        string startdato42 = null;
        string slutdato43 = null;


        string statistik15abcde = null;

        public string PatID11
        {
            get { return patID11; }
            set { patID11 = value; }
        }

        public string IMSFU
        {
            get { return iMSFU; }
            set { iMSFU = value; }
        }

        public string Startdato42
        {
            get { return startdato42; }
            set { startdato42 = value; }
        }

        public string Slutdato43
        {
            get { return slutdato43; }
            set { slutdato43 = value; }
        }

        public string Statistik15abcde
        {
            get { return statistik15abcde; }
            set { statistik15abcde = value; }   
        }

        public override string ToString()
        {
            // Throws ArgumentNullException naming the first unset property, so no partial block is
            // ever produced.
            EDIHelper.HaltOnNullStringProperties(this.GetType(), this);

            StringBuilder sb = new StringBuilder();
            sb.Append("PNA+PAT+" + patID11 + ":CPR:" + iMSFU + "\'");
            sb.Append(Environment.NewLine);
            sb.Append("PRC+CON\'");
            sb.Append(Environment.NewLine);
            sb.Append("DTM+194:" + startdato42 + ":102\'");
            sb.Append(Environment.NewLine);
            sb.Append("DTM+206:" + slutdato43 + ":102\'");
            sb.Append(Environment.NewLine);

            // Empty statistics leave out the FTX line. The block is therefore four or five
            // newline-ended lines, and EDIRegning.SegmentCount counts it by splitting on those
            // newlines.
            if (!String.IsNullOrEmpty(Statistik15abcde))
            {
                sb.Append("FTX+ACF+++" + Statistik15abcde + "\'");
                sb.Append(Environment.NewLine);
            }

            return sb.ToString();
        }

    }
}
