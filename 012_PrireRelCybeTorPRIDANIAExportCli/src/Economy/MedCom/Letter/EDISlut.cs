/*
 * Renders the closing lines of an EDI letter: UNT with the segment count and letter number, then
 * UNZ with the UNH count and envelope number. The caller sets all four values as strings
 * beforehand; none of them is computed here.
 */
using System;
using System.Text;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.MedCom.Letter
{
    class EDISlut
    {
        string antSeg = null;
        string brevNr = null;
        string antUNH = null;
        string kuvertNr = null;

        public string AntSeg
        {
            get { return antSeg; }
            set { antSeg = value; }
        }

        public string BrevNr
        {
            get { return brevNr; }
            set { brevNr = value; }
        }

        public string AntUNH
        {
            get { return antUNH; }
            set { antUNH = value; }
        }

        public string KuvertNr
        {
            get { return kuvertNr; }
            set { kuvertNr = value; }
        }

        public override string ToString()
        {
            // Any property left null stops rendering with ArgumentNullException, so both lines are
            // written together or not at all.
            EDIHelper.HaltOnNullStringProperties(this.GetType(), this);
            StringBuilder sb = new StringBuilder();

            sb.Append("UNT+" + AntSeg + "+" + BrevNr + "\'");
            sb.Append(Environment.NewLine);
            sb.Append("UNZ+" + AntUNH + "+" + KuvertNr + "\'");
            sb.Append(Environment.NewLine);

            return sb.ToString();
        }

    }
}
