using System;
using System.Collections.Generic;
using System.Reflection;
using System.Text;
using log4net;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.MedCom.Letter
{
    /// <summary>
    /// One invoice within a letter, holding at most 15 service items.
    /// </summary>
    class EDIRegning : List<EDIYdelse>
    {
        static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        readonly EDIPatient patient;

        public EDIRegning(EDIPatient _patient)
        {
            patient = _patient;
        }

        public new void Add(EDIYdelse _ydelse)
        {
            // Rejects the 16th item, so Count never exceeds 15.
            if (this.Count == 15)
            {
                log.Warn("Tilføjede mere end de maksimum 15 tilladte ydelser pr. regning. Antal: " + this.Count);
                throw new IndexOutOfRangeException("Maksimum ydelser pr. regning oversteget. MAX = 15");
            }

            base.Add(_ydelse);
        }

        /// <summary>
        /// The segments ToString writes, one a line: six fixed ones, the patient's FTX line when it
        /// has statistics, and four for each item. For example, 3 items gives 18, or 19 with FTX.
        /// </summary>
        public int SegmentCount()
        {
            return ToString().Split(new[] { Environment.NewLine }, StringSplitOptions.RemoveEmptyEntries).Length;
        }

        public override string ToString()
        {
            StringBuilder sb = new StringBuilder();
            sb.Append("BUS+1:AFR\'");
            sb.Append(Environment.NewLine);
            sb.Append(patient);
            sb.Append("QTY+DET:" + Count + "\'");
            sb.Append(Environment.NewLine);

            foreach (EDIYdelse ydelse in this)
            {
                sb.Append(ydelse);
            }

            return sb.ToString();
        }
    }
}
