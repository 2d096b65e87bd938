/*
 * Holds a batch of invoices. ToString joins each EDIRegning's EDI text in list order, and
 * SegmentCount adds up the segment counts the invoices report. An empty collection yields an empty
 * string and 0.
 */
using System.Collections.Generic;
using System.Text;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.MedCom.Letter;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.MedCom
{
    class EDIRegningCollection : List<EDIRegning>
    {
        public int SegmentCount()
        {
            int segmentCount = 0;

            foreach (EDIRegning regning in this)
            {
                segmentCount += regning.SegmentCount();
            }
            return segmentCount;
        }

        public override string ToString()
        {
            StringBuilder sb = new StringBuilder();

            foreach (EDIRegning regning in this)
            {
                sb.Append(regning);
            }
            return sb.ToString();
        }
    }
}
