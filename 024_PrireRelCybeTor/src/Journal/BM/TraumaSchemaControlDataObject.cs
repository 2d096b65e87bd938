using System;
using System.Collections;
using System.Collections.Generic;
using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;

namespace PrireRel.CybeTor.Journal.BM
{
    /// <summary>
    /// One follow-up (control) of the old trauma schema: per tooth, x-ray, tenderness to pressure
    /// and to percussion, vitality, colour, loosening, resorption and changed root formation.
    /// addTraumaControlSKSCodes turns the lists into journal results, and setFromResult reads
    /// them back as gridConsultation rows.
    /// </summary>
    public class TraumaSchemaControlDataObject : PrireRel.CybeTor.Journal.BM.Model.ResultItem
    {
        public const string ELEM_ROENTGEN = "TMTDBC001";
        public const string ELEM_OEMHED_VED_TRYK = "TMTDBC002";
        public const string ELEM_OEMHED_VED_PERCUSSION = "TMTDBC003";
        public const string ELEM_VITALITET = "TMTDBC004";
        public const string ELEM_FARVE = "TMTDBC005";
        public const string ELEM_LOESNING = "TMTDBC006";
        public const string ELEM_RESORPTION = "TMTDBC007";
        public const string ELEM_AENDRET_RODDANNELSE = "TMTDBC008";

        /// <summary>
        /// The finding codes in the order of the consultation grid's columns 1 to 8 (column 0 is
        /// the tooth).
        /// </summary>
        public string[] klassIds = new string[] {
            ELEM_ROENTGEN,
            ELEM_OEMHED_VED_TRYK,
            ELEM_OEMHED_VED_PERCUSSION,
            ELEM_VITALITET,
            ELEM_FARVE,
            ELEM_LOESNING,
            ELEM_RESORPTION,
            ELEM_AENDRET_RODDANNELSE,
        };

        /// <summary>
        /// Distinct anatomy ids of the read-back rows, in descending order as the examination's.
        /// </summary>
        private ArrayList _anatomiIds = new ArrayList();
        public ArrayList anatomiIds { get { return _anatomiIds; } set { _anatomiIds = value; } }
        private ArrayList _gridConsultation = new ArrayList();
        public ArrayList gridConsultation { get { return _gridConsultation; } set { _gridConsultation = value; } }

        private bool _dataPreparedForSave;
        public bool dataPreparedForSave { get { return _dataPreparedForSave; } set { _dataPreparedForSave = value; } }

        /// <summary>
        /// The per-tooth findings to save, each a LocationStrSimple of its code.
        /// </summary>
        private ArrayList _Roentgen = new ArrayList();
        public ArrayList Roentgen { get { return _Roentgen; } set { _Roentgen = value; } }
        private ArrayList _Oemhed_ved_tryk = new ArrayList();
        public ArrayList Oemhed_ved_tryk { get { return _Oemhed_ved_tryk; } set { _Oemhed_ved_tryk = value; } }
        private ArrayList _Oemhed_ved_percussion = new ArrayList();
        public ArrayList Oemhed_ved_percussion { get { return _Oemhed_ved_percussion; } set { _Oemhed_ved_percussion = value; } }
        private ArrayList _Vitalitet = new ArrayList();
        public ArrayList Vitalitet { get { return _Vitalitet; } set { _Vitalitet = value; } }
        private ArrayList _Farve = new ArrayList();
        public ArrayList Farve { get { return _Farve; } set { _Farve = value; } }
        private ArrayList _Loesning = new ArrayList();
        public ArrayList Loesning { get { return _Loesning; } set { _Loesning = value; } }
        private ArrayList _Resorption = new ArrayList();
        public ArrayList Resorption { get { return _Resorption; } set { _Resorption = value; } }
        private ArrayList _Aendret_roddannelse = new ArrayList();
        public ArrayList Aendret_roddannelse { get { return _Aendret_roddannelse; } set { _Aendret_roddannelse = value; } }

        /// <summary>
        /// Adds every finding as a journal value, list by list. It may run once per filled control.
        /// </summary>
        public void addTraumaControlSKSCodes()
        {
            if (dataPreparedForSave)
                throw new NotSupportedException("The Schema results can only be saved one time per schema being filled. Resolution: Create new schema and save the values to the newly created schema.");

            foreach (ArrayList list in new ArrayList[] { Roentgen, Oemhed_ved_tryk, Oemhed_ved_percussion, Vitalitet, Farve, Loesning, Resorption, Aendret_roddannelse })
            {
                foreach (LocationStrSimple item in list)
                    addValue(item.Result);
            }

            dataPreparedForSave = true;
        }

        /// <summary>
        /// Rebuilds gridConsultation and anatomiIds from the saved sub-results; results of other
        /// codes are passed over.
        /// </summary>
        public void setFromResult()
        {
            gridConsultation = new ArrayList();
            anatomiIds = new ArrayList();
            getIntValue("foo");

            List<JournalInterventionResultObject> intervResults = JournalInterventionResult.SubResults;
            intervResults.Sort(new InterventionResultSorter());
            foreach (JournalInterventionResultObject res in intervResults)
            {
                if (Array.IndexOf(klassIds, res.ResultType) != -1)
                {
                    LocationStrSimple ls = new LocationStrSimple(res);
                    if (!anatomiIds.Contains(ls.AnatomiId))
                    {
                        anatomiIds.Add(ls.AnatomiId);
                    }
                    gridConsultation.Add(ls);
                }
            }

            anatomiIds.Sort();
            anatomiIds.Reverse();
        }
    }
}
