/*
 * Holds a trauma schema's date and three text fields and moves them between its properties and the
 * journal result item it extends. addTraumaSKSCodes writes the properties out under the TMTDIA00x
 * element codes and refuses a second run while its flag is set. setFromResult reads sub-results
 * back into the properties by the same codes. Because both directions share these constants,
 * changing one code changes both writing and reading.
 */
using System;
using System.Collections.Generic;
using PrireRel.Journal;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.Journal.ArcheTypes;

namespace PrireRel.CybeTor.Journal.BM
{
    public class LORVAFENTraumaSchemaDataObject : ResultItem
    {
        private const string ELEM_RESULT_TYPE = "TMTDIA";
        private const string ELEM_TRAUMA_DATE = "TMTDIA001";
        private const string ELEM_TRAUMA_ANAMNESIS = "TMTDIA002";
        private const string ELEM_TRAUMA_TREATMENT_PLAN = "TMTDIA003";
        private const string ELEM_TRAUMA_CORRESPONDANCE_NOTES = "TMTDIA004";

        /// <summary>
        /// Set by addTraumaSKSCodes only after all four values are added; while it is true, another
        /// call throws NotSupportedException.
        /// </summary>
        private bool _dataPreparedForSave = false;

        private string _ResultType = ELEM_RESULT_TYPE;

        public bool dataPreparedForSave
        {
            get { return _dataPreparedForSave; }
            set { _dataPreparedForSave = value; }
        }

        public string ResultType
        {
            get { return _ResultType; }
            set { _ResultType = value; }
        }

        /// <summary>
        /// If this is never assigned, it holds DateTime.MinValue, and that is the date
        /// addTraumaSKSCodes writes.
        /// </summary>
        private DateTime traumaDate;
        public DateTime TraumaDate
        {
            get { return traumaDate; }
            set { traumaDate = value; }
        }


        private string traumaAnamnesis;
        public string TraumaAnamnesis
        {
            get { return traumaAnamnesis; }
            set { traumaAnamnesis = value; }
        }

        private string traumaTreatmentPlan;
        public string TraumaTreatmentPlan
        {
            get { return traumaTreatmentPlan; }
            set { traumaTreatmentPlan = value; }
        }

        private string traumaCorrespondanceNotes;
        public string TraumaCorrespondanceNotes
        {
            get { return traumaCorrespondanceNotes; }
            set { traumaCorrespondanceNotes = value; }
        }


        public void addTraumaSKSCodes()
        {
            // The guard runs before any add, so a repeated call adds nothing. The flag is set only
            // after all four adds, so if one of them throws, the method can be called again.
            if (dataPreparedForSave)
            {
                throw new NotSupportedException("The Schema results can only be saved one time per schema being filled. Resolution: Create new schema and save the values to the newly created schema.");
            }
            addDate(ELEM_TRAUMA_DATE, TraumaDate);
            addString(ELEM_TRAUMA_ANAMNESIS, TraumaAnamnesis);
            addString(ELEM_TRAUMA_TREATMENT_PLAN, TraumaTreatmentPlan);
            addString(ELEM_TRAUMA_CORRESPONDANCE_NOTES, TraumaCorrespondanceNotes);
            dataPreparedForSave = true;
        }

        /// <summary>
        /// Retrieve the stored result values into the trauma properties.
        /// </summary>
        public void setFromResult()
        {
            getIntValue("foo");

            List<JournalInterventionResultObject> subResults = JournalInterventionResult.SubResults;
            // The list obtained from SubResults is sorted in place before reading. When a code
            // occurs more than once, the entry that comes later in this order overwrites the
            // earlier ones.
            subResults.Sort(new InterventionResultSorter());
            foreach (JournalInterventionResultObject res in subResults)
            {
                // Sub-results with other codes are ignored, and a code that has no sub-result
                // leaves its property unchanged.
                if (res.ResultType == ELEM_TRAUMA_DATE)
                {
                    TraumaDate = new DateSimple(res).DateValue;
                }
                if (res.ResultType == ELEM_TRAUMA_ANAMNESIS)
                {
                    TraumaAnamnesis = new StrSimple(res).StringValue;
                }
                if (res.ResultType == ELEM_TRAUMA_TREATMENT_PLAN)
                {
                    TraumaTreatmentPlan = new StrSimple(res).StringValue;
                }
                if (res.ResultType == ELEM_TRAUMA_CORRESPONDANCE_NOTES)
                {
                    TraumaCorrespondanceNotes = new StrSimple(res).StringValue;
                }

            }
        }




    }
}
