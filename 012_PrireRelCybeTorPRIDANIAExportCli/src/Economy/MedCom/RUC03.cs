using System.Text;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.MedCom.Letter;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.MedCom
{
    /// <summary>
    /// A whole RUC03 letter: the envelope and letter header, the bills, then the letter and
    /// envelope trailer.
    /// </summary>
    class RUC03
    {
        readonly EDIStart start;
        readonly EDIRegningCollection regninger;
        readonly EDISlut slut;

        public RUC03(EDIStart _start, EDIRegningCollection _regninger, EDISlut _slut)
        {
            start = _start;
            regninger = _regninger;
            slut = _slut;
        }

        public override string ToString()
        {
            StringBuilder sb = new StringBuilder();
            sb.Append(start);
            sb.Append(regninger);
            sb.Append(slut);
            return sb.ToString();
        }
    }
}
