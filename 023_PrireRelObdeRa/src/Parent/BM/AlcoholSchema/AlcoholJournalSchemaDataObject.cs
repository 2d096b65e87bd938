/*
 * Holds one alcohol questionnaire journal schema and converts it to and from the journal's
 * intervention-result tree. getJournalInterventionResults builds a single root result whose
 * sub-results hold the edition flags, the three stored question scores, the summary flags and
 * text, the computed total and the visit date. setFromResult reads such a tree back into the same
 * properties and then clears hasChanges. Scores live in a fixed 1-based array reached through
 * GetScoreForQuestion and SetScoreForQuestion, and the total is derived from it rather than
 * stored. Header, Course and the data managers supply the documenter and the child's CPR when
 * those are read.
 */
using System;
using System.Linq;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;
using PrireRel.General;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa.Parent.BM.AlcoholSchema
{
	public class AlcoholJournalSchemaDataObject : PrireRel.Journal.JournalSchemaDataObject
	{
		/// <summary>
		/// Result type of the root result built by getJournalInterventionResults and reported by
		/// GetResultType.
		/// </summary>
		private const string RESULT_TYPE								= "TMSAV";						// intervention

		/// <summary>
		/// Each ELEM_ code is used as the ResultType of one sub-result, and the CONST_ codes below
		/// are the values stored in KlassSimple sub-results under ELEM_ALCOHOL_EDITION or
		/// ELEM_Alcohol_SUMMARIZE.
		/// </summary>
		private const string ELEM_VISITATIONSDATO						= "TMSAVA001";					// intervention.result
        private const string ELEM_ALCOHOL_EDITION                       = "TMSAVA002";					// intervention.result
		private const string ELEM_Alcohol_1						        = "TMSAVA005";					// intervention.result
		private const string ELEM_Alcohol_2					            = "TMSAVA007";					// intervention.result
		private const string ELEM_Alcohol_3						        = "TMSAVA009";					// intervention.result

		private const string ELEM_Alcohol_1_Score			            = "TMSAVA006";					// intervention.result
		private const string ELEM_Alcohol_2_Score			            = "TMSAVA008";					// intervention.result
		private const string ELEM_Alcohol_3_Score	        	        = "TMSAVA010";					// intervention.result
		private const string ELEM_Alcohol_SUMMARIZE                     = "TMSAVA015";					// intervention.result
		private const string ELEM_Alcohol_SUMMARIZE_REASONS_TEXT        = "TMSAVA016";					// intervention.result
		private const string ELEM_Alcohol_SUMMARIZE_SCORE               = "TMSAVA017";					// intervention.result

		////////////////////////////////
		private const string CONST_Alcohol_SUMMARIZE_NO_FILL_IN         = "TMSAVB003A";					// intervention.result.value
		private const string CONST_Alcohol_SUMMARIZE_REASONS            = "TMSAVB003B";					// intervention.result.value
		private const string CONST_Alcohol_SUMMARIZE_REFERENCE          = "TMSAVB003C";					// intervention.result.value


        private const string CONST_ALCOHOL_1ST_TIME = "TMSAVB002A";					// intervention.result.value
        private const string CONST_ALCOHOL_2ND_TIME = "TMSAVB002B";					// intervention.result.value
        private const string CONST_ALCOHOL_3RD_TIME = "TMSAVB002C";					// intervention.result.value

		////////////////////////////////

		private DateTime _visitationsdato;
        /// <summary>
        /// getJournalInterventionResults writes one edition entry for each of these flags that is
        /// true. setFromResult only ever sets them to true, so loading never clears a flag that a
        /// subclass constructor already set.
        /// </summary>
        public bool? Alcohol1stTime { get; set; }
        public bool? Alcohol2ndTime { get; set; }
        public bool? Alcohol3rdTime { get; set; }
        /// <summary>
        /// Result types that setFromResult treats as question scores; only questions 1 to 3 are
        /// read and written.
        /// </summary>
        string[] Alcohol_Question_Elements = new string[] { ELEM_Alcohol_1, ELEM_Alcohol_2, ELEM_Alcohol_3 };
        /// <summary>
        /// Question scores by 1-based question number, stored at index number minus one; null means
        /// unanswered and counts as 0 in AlcoholSummarizeScore.
        /// </summary>
        int?[] Questions = new int?[13];

        public AlcoholJournalSchemaDataObject()
		{
            
		}

        public bool HasNotBeenSaved { get; set; }

		protected override string GetResultType()
		{
			return RESULT_TYPE;
		}

        /// <summary>
        /// Gives the documented date as day-month-year with dashes, followed by the documenter's
        /// initials or "?"; it throws through Documented when there is no Header.
        /// </summary>
        public string SchemaTitle { get { return Documented.ToString("dd-MM-yyyy") + " af: " + DocumentedByInitials; } }

        public DateTime Documented
        {
            get
            {
                if (Header == null) { throw new Exception("The Alcohol schema selected does not have a header associated."); }
                 
                return Header.DocumentedDate;
            }
        }

        public string DocumentedBy
        {
            get
            {
                if (Header == null) { throw new Exception("The Alcohol schema selected does not have a header associated."); }
                return Header.DocumentedBy.ToString();
            }
        }

        public string DocumentedByInitials
        {
            get
            {
                // Looks up the documenter by DocumentedBy. A person that is found but is not a
                // DentistObject makes the cast throw InvalidCastException, while a missing person
                // yields "?".
                DentistObject deo = (DentistObject)DataManagerFactory.personDataManager.GetObjectByID(DocumentedBy);
                if (deo == null) { return "?"; }
                else { return deo.Initials; }
            }
        }

        /// <summary>
        /// Cache for Cpr: once cprFetched is true, the stored value is returned without another
        /// lookup, including null for a child that was not found.
        /// </summary>
        string cpr;
        bool cprFetched = false;
        
        public string Cpr
        {
            get
            {
                if (!cprFetched)
                {
                    PrireRel.Journal.JournalEntryObject jeo = Course.getJournalEntryObject();

                    // Throwing here leaves cprFetched false, so the next read tries the lookup
                    // again.
                    if (jeo == null) { throw new Exception("The Alcohol-schema selected is not associated with a course."); }

                    ChildObject co = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(jeo.PatientId.ToString());
                    cprFetched = true;
                    if (co != null) { cpr = co.CprMassaged; }
                    else { cpr = null; }
                }
                return cpr;
            }
        }

		public DateTime Visitationsdato
		{
			get { return _visitationsdato; }
			set { _visitationsdato = value; }
		}

        public bool? AlcoholSummarizeNoFillIn { get; set; }
        public bool? AlcoholSummarizeReasons { get; set; }
        public bool? AlcoholSummarizeReference { get; set; }
        public string AlcoholSummarizeReasonsText { get; set; }
        public int AlcoholSummarizeScore
        {
            get
            {
                // Example: scores 2, 3 and null in the first three slots, with null elsewhere,
                // give 2 + 3 + 0 = 5.
                return Questions.Sum(x => x ?? 0);
            }
        }
        /// <summary>
        /// Question numbers run from 1 to 13; 0 or anything above 13 throws
        /// IndexOutOfRangeException.
        /// </summary>
        public int? GetScoreForQuestion(int question) { return Questions[question - 1]; }
        public void SetScoreForQuestion(int question, int? score) { Questions[question - 1] = score; }
        #region Common JournalSheetObject Getters/Setters

        public override JournalInterventionResultObject[] getJournalInterventionResults()
        {
            // With no pending changes an empty array is returned, so an unchanged schema adds no
            // results.
            if (hasChanges)
            {
                JournalInterventionResultObject intervRootResult = new JournalInterventionResultObject();
                intervRootResult.ResultType = RESULT_TYPE;
                intervRootResult.SubResults = new List<JournalInterventionResultObject>();

                // Each true flag adds its own ELEM_ALCOHOL_EDITION entry, so several editions can
                // be stored at once, while false and null add nothing.
                if (Alcohol1stTime != null)
                {
                    if (Alcohol1stTime.Value)
                    {
                        intervRootResult.SubResults.Add((new KlassSimple(ELEM_ALCOHOL_EDITION, CONST_ALCOHOL_1ST_TIME)).Result);
                    }
                }

                if (Alcohol2ndTime != null)
                {
                    if (Alcohol2ndTime.Value)
                    {
                        intervRootResult.SubResults.Add((new KlassSimple(ELEM_ALCOHOL_EDITION, CONST_ALCOHOL_2ND_TIME)).Result);
                    }
                }

                if (Alcohol3rdTime != null)
                {
                    if (Alcohol3rdTime.Value)
                    {
                        intervRootResult.SubResults.Add((new KlassSimple(ELEM_ALCOHOL_EDITION, CONST_ALCOHOL_3RD_TIME)).Result);
                    }
                }

                // Unanswered questions are left out entirely rather than written as 0.
                if (GetScoreForQuestion(1) != null)
                {
                    intervRootResult.SubResults.Add((new IntegerSimple(ELEM_Alcohol_1, GetScoreForQuestion(1).Value)).Result);
                }

                if (GetScoreForQuestion(2) != null)
                {
                    intervRootResult.SubResults.Add((new IntegerSimple(ELEM_Alcohol_2, GetScoreForQuestion(2).Value)).Result);
                }

                if (GetScoreForQuestion(3) != null)
                {
                    intervRootResult.SubResults.Add((new IntegerSimple(ELEM_Alcohol_3, GetScoreForQuestion(3).Value)).Result);
                }
                if(AlcoholSummarizeNoFillIn != null)
                {
                    if (AlcoholSummarizeNoFillIn.Value)
                    {
                        intervRootResult.SubResults.Add((new KlassSimple(ELEM_Alcohol_SUMMARIZE, CONST_Alcohol_SUMMARIZE_NO_FILL_IN)).Result);
                    }
                }

                if (AlcoholSummarizeReasons != null)
                {
                    if (AlcoholSummarizeReasons.Value)
                    {
                        intervRootResult.SubResults.Add((new KlassSimple(ELEM_Alcohol_SUMMARIZE, CONST_Alcohol_SUMMARIZE_REASONS)).Result);
                    }
                }

                if (AlcoholSummarizeReference != null)
                {
                    if (AlcoholSummarizeReference.Value)
                    {
                        intervRootResult.SubResults.Add((new KlassSimple(ELEM_Alcohol_SUMMARIZE, CONST_Alcohol_SUMMARIZE_REFERENCE)).Result);
                    }
                }
                // A null text is left out, but an empty string is still written.
                if (AlcoholSummarizeReasonsText != null)
                {
                    intervRootResult.SubResults.Add((new StrSimple(ELEM_Alcohol_SUMMARIZE_REASONS_TEXT, AlcoholSummarizeReasonsText)).Result);
                }
                // The total is always written, as 0 when every question is unanswered, and
                // setFromResult never reads it back because it is recomputed from the array.
                intervRootResult.SubResults.Add((new IntegerSimple(ELEM_Alcohol_SUMMARIZE_SCORE, AlcoholSummarizeScore)).Result);
                intervRootResult.SubResults.Add((new DateSimple(ELEM_VISITATIONSDATO, Visitationsdato)).Result);

                return new JournalInterventionResultObject[] { intervRootResult };
            }
            else
            {
                return new JournalInterventionResultObject[] { };
            }
        }

        public override void setFromResult(JournalInterventionResultObject[] JIRO)
        {
            // Only the first element of JIRO is read, and an empty array throws
            // IndexOutOfRangeException. The sub-result list is sorted in place, which also changes
            // the order of the caller's list.
            List<JournalInterventionResultObject> intervRootResults = JIRO[0].SubResults;

            intervRootResults.Sort(new InterventionResultSorter());

            foreach (JournalInterventionResultObject child in intervRootResults)
            {
                if (child.ResultType == (ELEM_ALCOHOL_EDITION))
                {
                    var val = ((new KlassSimple(child)).KlassIdValue);
                    if (val == CONST_ALCOHOL_1ST_TIME)
                    {
                        Alcohol1stTime = true;
                    }
                    else if (val == CONST_ALCOHOL_2ND_TIME)
                    {
                        Alcohol2ndTime = true;
                    }
                    else if (val == CONST_ALCOHOL_3RD_TIME)
                    {
                        Alcohol3rdTime = true;
                    }
                }
                else if (Alcohol_Question_Elements.Contains(child.ResultType))
                {
                    var val = ((new KlassSimple(child)).KlassIdValue);
                    // The score is read through IntegerSimple and stored as it is, replacing any
                    // earlier score for the same question.
                    var int_val = ((new IntegerSimple(child)).IntegerValue);
                    switch (child.ResultType)
                    {
                        case ELEM_Alcohol_1:
                            SetScoreForQuestion(1, int_val);
                            break;
                        case ELEM_Alcohol_2:
                            SetScoreForQuestion(2, int_val);
                            break;
                        case ELEM_Alcohol_3:
                            SetScoreForQuestion(3, int_val);
                            break;
                    }
                }
                else if (child.ResultType == ELEM_Alcohol_SUMMARIZE)
                {
                    // Each summary entry sets its own flag to true and keeps flags already true,
                    // so several entries can all remain true.
                    var val = ((new KlassSimple(child)).KlassIdValue);
                    AlcoholSummarizeNoFillIn = (AlcoholSummarizeNoFillIn ?? false) || val == CONST_Alcohol_SUMMARIZE_NO_FILL_IN;
                    AlcoholSummarizeReasons = (AlcoholSummarizeReasons ?? false) || val == CONST_Alcohol_SUMMARIZE_REASONS;
                    AlcoholSummarizeReference = (AlcoholSummarizeReference ?? false) || val == CONST_Alcohol_SUMMARIZE_REFERENCE;
                }
                else if (child.ResultType == ELEM_Alcohol_SUMMARIZE_REASONS_TEXT)
                {
                    // A later entry of this type in the sorted order overwrites an earlier one;
                    // the same holds for the visit date below.
                    AlcoholSummarizeReasonsText = ((new StrSimple(child)).StringValue);
                }
                else if (child.ResultType == ELEM_VISITATIONSDATO)
                {
                    Visitationsdato = ((new DateSimple(child)).DateValue);
                }
            }
            // Clears hasChanges, so a freshly loaded schema yields an empty array from
            // getJournalInterventionResults until it is marked as changed again.
            hasChanges = false;
        }
		#endregion
	}
}
