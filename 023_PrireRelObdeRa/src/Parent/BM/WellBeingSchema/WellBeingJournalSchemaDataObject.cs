/*
 * Holds one journal schema entry of result type TMSAU: five question scores, three summary flags,
 * a reasons text and a visit date. getJournalInterventionResults writes these as one parent result
 * whose sub-results carry element codes, and setFromResult reads such a result back, dispatching
 * each sub-result by its code. Both methods share the Questions array and the inherited hasChanges
 * flag: loading clears the flag, so writing yields nothing until a change sets it again.
 * Documented, DocumentedBy and SchemaTitle need a Header, and Cpr needs a Course with a journal
 * entry.
 */
using System;
using Microsoft.SqlServer.Server;
using NullableTypes;
using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using System.Linq;
using System.Collections.Generic;

namespace PrireRel.ObdeRa.Parent.BM.WellBeingSchema
{
    public class WellBeingJournalSchemaDataObject : JournalSchemaDataObject
    {

        /// <summary>
        /// Result type of the parent result; every element code and choice code below starts with
        /// it.
        /// </summary>
        private const String RESULT_TYPE = "TMSAU";
        private const String ELEM_VISITATIONSDATO = "TMSAUA001";
        private const String ELEM_WHOFive_FIRST_BORN = "TMSAUB002A";
        private const String ELEM_WHOFive_SECOND_BORN = "TMSAUB002B";
        /// <summary>
        /// Element codes under which the five question scores are written and read.
        /// </summary>
        private const String ELEM_WHOFive_1 = "TMSAUA005";
        private const String ELEM_WHOFive_2 = "TMSAUA007";
        private const String ELEM_WHOFive_3 = "TMSAUA009";
        private const String ELEM_WHOFive_4 = "TMSAUA011";
        private const String ELEM_WHOFive_5 = "TMSAUA013";
        private const String ELEM_WHOFive_1_Score = "TMSAUA006";
        private const String ELEM_WHOFive_2_Score = "TMSAUA008";
        private const String ELEM_WHOFive_3_Score = "TMSAUA010";
        private const String ELEM_WHOFive_4_Score = "TMSAUA012";
        private const String ELEM_WHOFive_5_Score = "TMSAUA014";
        /// <summary>
        /// One element code is shared by all summary choices; the choice itself travels as the
        /// KlassSimple value.
        /// </summary>
        private const String ELEM_WHOFive_SUMMARIZE = "TMSAUA015";
        private const String ELEM_WHOFive_SUMMARIZE_REASONS_TEXT = "TMSAUA016";
        private const String ELEM_WHOFive_SUMMARIZE_SCORE = "TMSAUA017";
        private const String CONST_WHOFive_FIRST_BORN = "TMSAUB002A";
        private const String CONST_WHOFive_SECOND_BORN = "TMSAUB002B";
        /// <summary>
        /// Choice values for the summary element; each true flag writes one of these.
        /// </summary>
        private const String CONST_WHOFive_SUMMARIZE_NO_FILL_IN = "TMSAUB003A";
        private const String CONST_WHOFive_SUMMARIZE_REASONS = "TMSAUB003B";
        private const String CONST_WHOFive_SUMMARIZE_REFERENCE = "TMSAUB003C";

        private DateTime _visitationsdato;
        private String _WHOFiveSummarizeReasonsText = null;

        /// <summary>
        /// Flags start as Null. Writing only checks IsTrue, so Null and false both emit nothing.
        /// </summary>
        private NullableBoolean _WHOFiveSummarizeNoFillIn = NullableBoolean.Null;
        private NullableBoolean _WHOFiveSummarizeReasons = NullableBoolean.Null;
        private NullableBoolean _WHOFiveSummarizeReference = NullableBoolean.Null;

        /// <summary>
        /// Codes that setFromResult uses to recognise score entries.
        /// </summary>
        private string[] WHOFive_Question_Elements = new string[] { ELEM_WHOFive_1, ELEM_WHOFive_2, ELEM_WHOFive_3, ELEM_WHOFive_4, ELEM_WHOFive_5 };

        /// <summary>
        /// Scores are indexed by question number minus one: null means never set, and -1 means set
        /// without a score. Only the first five slots are written or read by the methods below.
        /// </summary>
        private int?[] Questions = new int?[13]; 

        public WellBeingJournalSchemaDataObject()
        {
           
        }

        #region Properties

        public bool HasNotBeenSaved { get; set; } // false is the default

        protected override string GetResultType()
        {
            return RESULT_TYPE;
        }


        public String SchemaTitle
        {
            // Built from Documented and DocumentedByInitials, so it throws when Header is null;
            // the date is formatted as day-month-year with dashes.
            get { return Documented.ToString("dd-MM-yyyy") + " af: " + DocumentedByInitials; }
        }

        /// <summary>
        /// Throws rather than returning a default when there is no header.
        /// </summary>
        public DateTime Documented
        {
            get
            {
                if (this.Header == null)
                    throw new Exception("The WHOFive schema selected does not have a header associated.");

                return this.Header.DocumentedDate;
            }
        }

        public String DocumentedBy
        {
            get
            {
                if (this.Header == null)
                    throw new Exception("The WHOFive schema selected does not have a header associated.");

                return this.Header.DocumentedBy.ToString();
            }
        }
        /// <summary>
        /// Looks the author up by the DocumentedBy id and falls back to "?" when the lookup returns
        /// null; a missing Header still throws through DocumentedBy.
        /// </summary>
        public String DocumentedByInitials
        {
            get
            {
                PrireRel.General.DentistObject dentist = (PrireRel.General.DentistObject)DataManagerFactory.personDataManager.GetObjectByID(this.DocumentedBy);
                if (dentist == null)
                    return "?";
                return dentist.Initials;
            }
        }

        private bool cprFetched = false;
        private string cpr = null;
        /// <summary>
        /// The value is looked up once and cached. A child that is not found caches null and is
        /// never looked up again, while a missing journal entry throws before the cache flag is
        /// set, so the next read retries.
        /// </summary>
        public string Cpr
        {
            get
            {
                if (!cprFetched)
                {
                    JournalEntryObject entry = this.Course.getJournalEntryObject();
                    if (entry == null)
                        throw new Exception("The WHOFive-schema selected is not associated with a course.");

                    ChildObject pat = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(entry.PatientId.ToString());
                    cprFetched = true;
                    cpr = pat != null ? pat.CprMassaged : null;
                }
                return cpr;
            }
        }

        public DateTime Visitationsdato { get => _visitationsdato; set => _visitationsdato = value; }

        public NullableBoolean WHOFiveSummarizeNoFillIn { get => _WHOFiveSummarizeNoFillIn; set => _WHOFiveSummarizeNoFillIn = value; }
        public NullableBoolean WHOFiveSummarizeReasons { get => _WHOFiveSummarizeReasons; set => _WHOFiveSummarizeReasons = value; }
        public NullableBoolean WHOFiveSummarizeReference { get => _WHOFiveSummarizeReference; set => _WHOFiveSummarizeReference = value; }
        public string WHOFiveSummarizeReasonsText { get => _WHOFiveSummarizeReasonsText; set => _WHOFiveSummarizeReasonsText = value; }
        /// <summary>
        /// Sums the stored question scores and multiplies by four; for example, scores 3, 4, 2, 5
        /// and 1 give 15 * 4 = 60. A question marked unanswered holds -1 and counts as zero.
        /// </summary>
        public int WHOFiveSummarizeScore { get => Questions.Sum(x => x.HasValue && x.Value >= 0 ? x.Value : 0) * 4; }

        /// <summary>
        /// Question numbers are 1-based and valid from 1 to 13; 0 or anything above 13 throws
        /// IndexOutOfRangeException. Never-set and cleared questions both return -1.
        /// </summary>
        public int GetScoreForQuestion(int question)
        {
            if (Questions[(question - 1)].HasValue)
            {
                return Questions[(question - 1)].Value;
            }
            return -1;
        }
        /// <summary>
        /// A null score is stored as -1 rather than null, so a cleared question still holds a
        /// value. Both never-set and cleared questions read back as -1 and add zero to
        /// WHOFiveSummarizeScore.
        /// </summary>
        public void SetScoreForQuestion(int question, int? score)
        {
            if (score.HasValue)
            {
                Questions[(question - 1)] = score.Value;
            }
            else
            {
                Questions[(question - 1)] = -1;
            }
        }

        #endregion Properties


        #region SchemaDataObject

        /// <summary>
        /// Returns an empty array when nothing has changed. Otherwise it builds one parent result
        /// containing five integer scores (unanswered ones as -1), one summary entry per true flag,
        /// the reasons text when it is not null (an empty string is still written), and the visit
        /// date. The visit date is always written and is DateTime.MinValue if it was never set.
        /// </summary>
        public override JournalInterventionResultObject[] getJournalInterventionResults()
        {
            if (this.hasChanges)
            {
                JournalInterventionResultObject JIRO = new JournalInterventionResultObject();
                JIRO.ResultType = RESULT_TYPE;
                JIRO.SubResults = new List<JournalInterventionResultObject>();

                
                JIRO.SubResults.Add(new IntegerSimple(ELEM_WHOFive_1, GetScoreForQuestion(1)).Result);
                JIRO.SubResults.Add(new IntegerSimple(ELEM_WHOFive_2, GetScoreForQuestion(2)).Result);
                JIRO.SubResults.Add(new IntegerSimple(ELEM_WHOFive_3, GetScoreForQuestion(3)).Result);
                JIRO.SubResults.Add(new IntegerSimple(ELEM_WHOFive_4, GetScoreForQuestion(4)).Result);
                JIRO.SubResults.Add(new IntegerSimple(ELEM_WHOFive_5, GetScoreForQuestion(5)).Result);

                // Flags are checked independently, so two true flags add two sub-results with the
                // same element code and different choice values.
                if (this.WHOFiveSummarizeNoFillIn.IsTrue)
                {
                    JIRO.SubResults.Add(new KlassSimple(ELEM_WHOFive_SUMMARIZE, CONST_WHOFive_SUMMARIZE_NO_FILL_IN).Result);
                }
                if (this.WHOFiveSummarizeReasons.IsTrue)
                {
                    JIRO.SubResults.Add(new KlassSimple(ELEM_WHOFive_SUMMARIZE, CONST_WHOFive_SUMMARIZE_REASONS).Result);
                }
                if (this.WHOFiveSummarizeReference.IsTrue)
                {
                    JIRO.SubResults.Add(new KlassSimple(ELEM_WHOFive_SUMMARIZE, CONST_WHOFive_SUMMARIZE_REFERENCE).Result);
                }
                if (this.WHOFiveSummarizeReasonsText != null)
                {
                    JIRO.SubResults.Add(new StrSimple(ELEM_WHOFive_SUMMARIZE_REASONS_TEXT, this.WHOFiveSummarizeReasonsText).Result);
                }

               
                JIRO.SubResults.Add(new DateSimple(ELEM_VISITATIONSDATO, this.Visitationsdato).Result);
               
                return new JournalInterventionResultObject[] { JIRO };
            }
            else
                return new JournalInterventionResultObject[0];
        }
        /// <summary>
        /// Reads only the first array element and throws when the array is empty. That element's
        /// SubResults list is sorted in place by InterventionResultSorter, so the caller's list
        /// order changes.
        /// </summary>
        public override void setFromResult(JournalInterventionResultObject[] JIRO)
        {
            List<JournalInterventionResultObject> SortedResults = JIRO[0].SubResults;
            SortedResults.Sort(new InterventionResultSorter());

            foreach (var jiro in SortedResults)
            {
                if (this.WHOFive_Question_Elements.Contains(jiro.ResultType))
                {
                    string dropid = new KlassSimple(jiro).KlassIdValue;
                    // The score arrives as a non-null int, so SetScoreForQuestion stores it
                    // directly; a written -1 comes back as -1, not as null.
                    int score = new IntegerSimple(jiro).IntegerValue;

                    switch (jiro.ResultType)
                    {
                        case ELEM_WHOFive_1:
                            this.SetScoreForQuestion(1, score);
                            break;
                        case ELEM_WHOFive_2:
                            this.SetScoreForQuestion(2, score);
                            break;
                        case ELEM_WHOFive_3:
                            this.SetScoreForQuestion(3, score);
                            break;
                        case ELEM_WHOFive_4:
                            this.SetScoreForQuestion(4, score);
                            break;
                        case ELEM_WHOFive_5:
                            this.SetScoreForQuestion(5, score);
                            break;
                    }

                }
                else if (jiro.ResultType == ELEM_WHOFive_SUMMARIZE)
                {
                    string dropid = new KlassSimple(jiro).KlassIdValue;

                    // Each summary entry sets its own flag and keeps flags already set by an
                    // earlier entry, so several stored flags all stay true.
                    WHOFiveSummarizeNoFillIn = dropid == CONST_WHOFive_SUMMARIZE_NO_FILL_IN || WHOFiveSummarizeNoFillIn.IsTrue;
                    WHOFiveSummarizeReasons = dropid == CONST_WHOFive_SUMMARIZE_REASONS || WHOFiveSummarizeReasons.IsTrue;
                    WHOFiveSummarizeReference = dropid == CONST_WHOFive_SUMMARIZE_REFERENCE || WHOFiveSummarizeReference.IsTrue;
                }
                else if (jiro.ResultType == ELEM_WHOFive_SUMMARIZE_REASONS_TEXT)
                {
                    this.WHOFiveSummarizeReasonsText = new StrSimple(jiro).StringValue;
                }
                // This is a plain if rather than an else if, but it still matches only the visit
                // date entry because that code differs from all the others.
                if (jiro.ResultType == ELEM_VISITATIONSDATO)
                {
                    this.Visitationsdato = new DateSimple(jiro).DateValue;
                }
            }

            // Marks the freshly loaded state as unchanged, so getJournalInterventionResults
            // returns an empty array until something sets hasChanges again.
            this.hasChanges = false;
        }

        #endregion SchemaDataObject
    }
}
