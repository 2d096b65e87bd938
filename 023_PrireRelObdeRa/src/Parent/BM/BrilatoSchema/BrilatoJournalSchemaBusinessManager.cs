/*
 * Saves Brilato forms and turns each saved form into a home-visit continuation note. After the
 * base save, the manager reads the form's flags, summary choices and score, and writes them as
 * note lines under a title numbered 1, 2 or 3. The data object converts between typed properties
 * and a flat list of sub-results keyed by element codes: getJournalInterventionResults writes that
 * list, and setFromResult reads it back and clears hasChanges. Each of the three subclasses sets
 * one time flag in its constructor, and BrilatoSchemaType and SchemaTitle both depend on that
 * flag.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Parent.BM.BrilatoSchema;
using ArcheTypes = PrireRel.Journal.ArcheTypes;

namespace PrireRel.ObdeRa.Parent.BM.BrilatoSchema
{
    /// <summary>
    /// Shared base for the three Brilato managers. The constant passed to the base is used both as
    /// the entity note prefix and as the start of the note title.
    /// </summary>
    public abstract class BrilatoJournalSchemaBusinessManager : GenericOneItemManagerWithEntityNotePrefix
    {
        /// <summary>
        /// This one constant is the note prefix given to the base, the start of the note title, and
        /// the last argument to AddTitle, so changing it changes all three together.
        /// </summary>
        public const string Brilato_COURSE_TITLE_NOTE_CHILD_ID = "Brilato";

        /// <summary>
        /// Subclasses pass their arguments through unchanged; only the fixed prefix is added here.
        /// </summary>
        public BrilatoJournalSchemaBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM)
            : base(entityId, JRM, JEM, Brilato_COURSE_TITLE_NOTE_CHILD_ID)
        {
        }

        /// <summary>
        /// The base save runs first, and the home-visit continuation note is added only afterwards.
        /// The cast throws if a manager is handed any object other than a Brilato data object.
        /// </summary>
        protected override void OnJournalSchemaSaved(PrireRel.Journal.JournalSchemaDataObject journalSchemaDataObject)
        {
            base.OnJournalSchemaSaved(journalSchemaDataObject);

            // The note is filed under this manager's _entityId, not under anything read from the
            // data object.
            AddJournalContinuationItems((BrilatoJournalSchemaDataObject)journalSchemaDataObject, _entityId);
        }

        /// <summary>
        /// Each call makes a new continuation manager and adds exactly one Healthcare/HomeVisit
        /// item whose text comes from GenerateContinuationNote.
        /// </summary>
        internal void AddJournalContinuationItems(BrilatoJournalSchemaDataObject obj, int entityId)
        {
            ContinuationBusinessManager JBM = new ContinuationBusinessManager(entityId);
            ContinuationItem JRO = new ContinuationItem();
            JRO.ContinuationCategory = ObdeRa.Journal.BM.enumContinuationCategory.Healthcare;
            JRO.ContinuationType = ObdeRa.Journal.BM.enumContinuationType.HomeVisit;
            // BrilatoSchemaType is null when none of the three time flags is set, and .Value then
            // throws. Objects made through newDataObject always have one flag set.
            JRO.Text = GenerateContinuationNote(obj, obj.BrilatoSchemaType.Value);
            // The item is added only after its category, type and text are set.
            JBM.add(JRO);
        }

        /// <summary>
        /// Builds the note text. For a form filled in with no flags set, the result is a title such
        /// as "Brilato2" followed by "Samlet score: 7.".
        /// </summary>
        internal string GenerateContinuationNote(BrilatoJournalSchemaDataObject obj, enmBrilatoSchemaType type)
        {
            ContinuationNoteBuilder builder = new ContinuationNoteBuilder();
            string title;

            title = Brilato_COURSE_TITLE_NOTE_CHILD_ID;
            // The number is appended with no space, so Brilato_2 gives "Brilato2", while
            // SchemaTitle gives "Brilato 2".
            switch (type)
            {
                case enmBrilatoSchemaType.Brilato_1:
                    title += "1";
                    break;
                case enmBrilatoSchemaType.Brilato_2:
                    title += "2";
                    break;
                case enmBrilatoSchemaType.Brilato_3:
                    title += "3";
                    break;
                // An unknown type leaves the bare "Brilato" title without a number.
                default:
                    break;
            }

            // AddTitle receives the numbered title, the visit date, the whole data object and the
            // bare prefix.
            builder.AddTitle(title, obj.Visitationsdato, obj, Brilato_COURSE_TITLE_NOTE_CHILD_ID);

            // Tracks whether the score line may be written; either summary reason below turns it
            // off.
            bool calculateResult = true;

            // A null flag counts as not set, so only an explicit true adds the line.
            if(obj.BrilatoSummarizeNoFillIn != null && obj.BrilatoSummarizeNoFillIn == true)
            {
                calculateResult = false;
                builder.AppendLine("Mor/far ønsker ikke at udfylde spørgeskema.");
            }

            if (obj.BrilatoSummarizeReasons != null && obj.BrilatoSummarizeReasons == true)
            {
                calculateResult = false;
                // If BrilatoSummarizeReasonsText is null, C# string concatenation treats it as
                // empty, and the sentence ends after "på grund af ".
                builder.AppendLine("Det kan ikke lade sig gøre at udfylde skemaet på grund af " + obj.BrilatoSummarizeReasonsText);
            }

            // A referral adds its line but leaves calculateResult alone, so the score is still
            // written.
            if(obj.BrilatoSummarizeReference != null && obj.BrilatoSummarizeReference == true)
            {
                builder.AppendLine("Henvist.");
            }

            // Example: with NoFillIn and Reference both true, the note holds the title, "Mor/far
            // ønsker ikke at udfylde spørgeskema." and "Henvist.", and no score line.
            if (calculateResult)
            {
                // Unanswered questions are stored as -1 and are left out of the sum.
                if(obj.BrilatoSummarizeScore >= 0)
                builder.AppendLine("Samlet score: " + obj.BrilatoSummarizeScore + ".");
            }

            return builder.ToString();
        }
    }

    /// <summary>
    /// The constructor sets only the first-time flag, so a new object has BrilatoSchemaType
    /// Brilato_1 and a SchemaTitle beginning "Brilato 1", until setFromResult loads other values.
    /// </summary>
    public class Brilato1JournalSchemaDataObject : BrilatoJournalSchemaDataObject
    {
        public Brilato1JournalSchemaDataObject()
        {
            Brilato1stTime = true;
        }
    }

    public class Brilato2JournalSchemaDataObject : BrilatoJournalSchemaDataObject
    {
        public Brilato2JournalSchemaDataObject()
        {
            Brilato2ndTime = true;
        }
    }

    public class Brilato3JournalSchemaDataObject : BrilatoJournalSchemaDataObject
    {
        public Brilato3JournalSchemaDataObject()
        {
            Brilato3rdTime = true;
        }
    }

    /// <summary>
    /// Holds one Brilato form as typed properties and converts it to and from the journal's result
    /// objects.
    /// </summary>
    public class BrilatoJournalSchemaDataObject : PrireRel.Journal.JournalSchemaDataObject
    {
        /// <summary>
        /// Returned by GetResultType, and also set as the ResultType of the parent object that
        /// getJournalInterventionResults builds.
        /// </summary>
        private const string RESULT_TYPE = "TMSAS";

        public bool HasNotBeenSaved { get; set; }

        protected override string GetResultType()
        {
            return RESULT_TYPE;
        }

        public bool? Brilato3rdTime { get; set; }

        /// <summary>
        /// Example: if the second-time flag is set and Cpr returns a value, the result is "Brilato
        /// 2 (" followed by that value and ")".
        /// </summary>
        public string SchemaTitle
        {
            get
            {
                System.Text.StringBuilder result = new System.Text.StringBuilder("Brilato");

                // If more than one time flag is set, the highest one wins, in the same order as
                // BrilatoSchemaType.
                if (Brilato3rdTime != null && (bool)Brilato3rdTime)
                {
                    result.Append(" 3");
                }
                else if (Brilato2ndTime != null && (bool)Brilato2ndTime)
                {
                    result.Append(" 2");
                }
                else if (Brilato1stTime != null && (bool)Brilato1stTime)
                {
                    result.Append(" 1");
                }

                // Reading Cpr can run the lookup in the Cpr getter, so this getter throws whenever
                // that lookup throws.
                if(Cpr != null) 
                {
                    result.Append(" (");
                    result.Append(Cpr);
                    result.Append(")");
                }

                return result.ToString();
            }
        }

        /// <summary>
        /// Throws when the form has no Header, rather than returning a default date.
        /// </summary>
        public DateTime Documented
        {
            get
            {
                if (Header == null) { throw new Exception("The Brilato schema selected does not have a header associated."); }
                return Header.DocumentedDate;
            }
        }

        /// <summary>
        /// Throws when Header is null, just like Documented, and otherwise returns DocumentedBy
        /// converted to text.
        /// </summary>
        public string DocumentedBy
        {
            get
            {
                if (Header == null) { throw new Exception("The Brilato schema selected does not have a header associated."); }
                return Header.DocumentedBy.ToString();
            }
        }

        /// <summary>
        /// The lookup runs at most once per object. A missing child is cached as null and is not
        /// looked up again, but an exception is thrown before the flag is set, so the next read
        /// tries again.
        /// </summary>
        private bool cprFetched = false;
        private string cpr = null;
        public string Cpr
        {
            get
            {
                if (!cprFetched)
                {
                    // Starts from the course's journal entry; the entry's PatientId is the key for
                    // the child lookup.
                    JournalEntryObject journalEntry = Course.getJournalEntryObject();
                    if (journalEntry == null) { throw new Exception("The Brilato-schema selected is not associated with a course."); }
                    // A non-null result that is not a ChildObject makes this cast throw
                    // InvalidCastException.
                    ChildObject child = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(journalEntry
                        .PatientId.ToString());
                    cprFetched = true;
                    if (child != null)
                    {
                        cpr = child.CprMassaged;
                    }
                    else
                    {
                        cpr = null;
                    }
                }
                return cpr;
            }
        }

        /// <summary>
        /// If it is never set or loaded, the date stays DateTime.MinValue, and
        /// getJournalInterventionResults still writes it.
        /// </summary>
        private DateTime _visitationsdato;
        public DateTime Visitationsdato
        {
            get
            {
                return _visitationsdato;
            }
            set
            {
                _visitationsdato = value;
            }
        }

        /// <summary>
        /// Element codes name the sub-results. Each yes/no flag below uses the same string as its
        /// element code and as its class id.
        /// </summary>
        private const string ELEM_VISITATIONSDATO = "TMSASA001";
        private const string ELEM_Brilato_1ST_TIME = "TMSASB002A";
        private const string ELEM_Brilato_2ND_TIME = "TMSASB002B";
        private const string ELEM_Brilato_3RD_TIME = "TMSASB002C";
        private const string ELEM_Brilato_FIRST_BORN = "TMSASB003A";
        private const string ELEM_Brilato_SECOND_BORN = "TMSASB003B";
        private const string ELEM_Brilato_MUM_AGE = "TMSASA004";
        private const string ELEM_Brilato_CHILD_AGE = "TMSASA005";
        private const string ELEM_Brilato_1 = "TMSASA006";
        private const string ELEM_Brilato_2 = "TMSASA008";
        private const string ELEM_Brilato_3 = "TMSASA010";
        private const string ELEM_Brilato_4 = "TMSASA012";
        private const string ELEM_Brilato_5 = "TMSASA014";
        private const string ELEM_Brilato_6 = "TMSASA016";
        private const string ELEM_Brilato_7 = "TMSASA018";
        private const string ELEM_Brilato_8 = "TMSASA020";
        private const string ELEM_Brilato_9 = "TMSASA022";
        private const string ELEM_Brilato_10 = "TMSASA024";
        private const string ELEM_Brilato_11 = "TMSASA026";
        private const string ELEM_Brilato_12 = "TMSASA028";
        private const string ELEM_Brilato_13 = "TMSASA030";
        private const string ELEM_Brilato_1_Score = "TMSASA007";
        private const string ELEM_Brilato_2_Score = "TMSASA009";
        private const string ELEM_Brilato_3_Score = "TMSASA0011";
        private const string ELEM_Brilato_4_Score = "TMSASA0013";
        private const string ELEM_Brilato_5_Score = "TMSASA0015";
        private const string ELEM_Brilato_6_Score = "TMSASA0017";
        private const string ELEM_Brilato_7_Score = "TMSASA0019";
        private const string ELEM_Brilato_8_Score = "TMSASA0021";
        private const string ELEM_Brilato_9_Score = "TMSASA0023";
        private const string ELEM_Brilato_10_Score = "TMSASA0025";
        private const string ELEM_Brilato_11_Score = "TMSASA0027";
        private const string ELEM_Brilato_12_Score = "TMSASA0029";
        private const string ELEM_Brilato_13_Score = "TMSASA0031";
        private const string ELEM_Brilato_SUMMARIZE = "TMSASA032";
        private const string ELEM_Brilato_SUMMARIZE_REASONS_TEXT = "TMSASA033";
        private const string ELEM_Brilato_SUMMARIZE_SCORE = "TMSASA034";
        private const string CONST_Brilato_1ST_TIME = "TMSASB002A";
        private const string CONST_Brilato_2ND_TIME = "TMSASB002B";
        private const string CONST_Brilato_3RD_TIME = "TMSASB002C";
        private const string CONST_Brilato_FIRST_BORN = "TMSASB003A";
        private const string CONST_Brilato_SECOND_BORN = "TMSASB003B";
        /// <summary>
        /// All three summary choices share ELEM_Brilato_SUMMARIZE and differ only in class id, so
        /// one form can hold up to three sub-results with the same element code.
        /// </summary>
        private const string CONST_Brilato_SUMMARIZE_NO_FILL_IN = "TMSASB028A";
        private const string CONST_Brilato_SUMMARIZE_REASONS = "TMSASB028B";
        private const string CONST_Brilato_SUMMARIZE_REFERENCE = "TMSASB028C";

        public bool? Brilato1stTime { get; set; }
        public bool? Brilato2ndTime { get; set; }
        public bool? BrilatoFirstBorn { get; set; }
        public bool? BrilatoSecondBorn { get; set; }
        public int? BrilatoMumAge { get; set; }
        public int? BrilatoChildAge { get; set; }
        public bool? BrilatoSummarizeNoFillIn { get; set; }
        public bool? BrilatoSummarizeReasons { get; set; }
        public bool? BrilatoSummarizeReference { get; set; }
        public string BrilatoSummarizeReasonsText { get; set; }
        /// <summary>
        /// Example: stored answers 3, -1 and 2, with the rest null, add up to 3 + 0 + 2 = 5.
        /// </summary>
        public int BrilatoSummarizeScore
        {
            get
            {
                // Sums the stored values, skipping any -1 left by SetScoreForQuestion for an
                // unanswered question.
                return Questions.Sum(x => x != null && x >= 0 ? (int)x : 0);
            }
        }

        /// <summary>
        /// Position n-1 holds question n's element code; setFromResult uses this array only to test
        /// membership with Contains.
        /// </summary>
        string[] Brilato_Question_Elements = new string[] { 
            ELEM_Brilato_1, ELEM_Brilato_2, ELEM_Brilato_3, 
            ELEM_Brilato_4, ELEM_Brilato_5, ELEM_Brilato_6, 
            ELEM_Brilato_7, ELEM_Brilato_8, ELEM_Brilato_9, 
            ELEM_Brilato_10, ELEM_Brilato_11, ELEM_Brilato_12, 
            ELEM_Brilato_13};

        /// <summary>
        /// Holds 13 slots, one per question, with question n at index n-1; a question number
        /// outside 1 to 13 throws IndexOutOfRangeException in both accessors.
        /// </summary>
        int?[] Questions = new int?[13];

        /// <summary>
        /// An empty slot and a stored -1 both come back as -1, so neither can be told apart from
        /// the other in the written results.
        /// </summary>
        public int GetScoreForQuestion(int question)
        {
            if (Questions[question - 1] != null)
            {
                return (int)Questions[question - 1];
            }
            else
            {
                return -1;
            }
        }

        public void SetScoreForQuestion(int question, int? score)
        {
            if (score != null)
            {
                Questions[question - 1] = score;
            }
            else
            {
                // A null score is stored as -1 and not as null; BrilatoSummarizeScore skips it.
                Questions[question - 1] = -1;
            }

        }

        /// <summary>
        /// Returns an empty array when hasChanges is false. Otherwise it returns a single parent
        /// object whose sub-results are built in a fixed order: flags, ages, all 13 questions,
        /// summary choices, reason text, then the visit date.
        /// </summary>
        public override JournalInterventionResultObject[] getJournalInterventionResults()
        {
            if (hasChanges)
            {
                // Parent result object
                JournalInterventionResultObject result = new JournalInterventionResultObject();
                result.ResultType = RESULT_TYPE;
                result.SubResults = new List<JournalInterventionResultObject>();

                // Brilato 1st
                if (Brilato1stTime != null)
                {
                    if ((bool)Brilato1stTime)
                    {
                        result.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_Brilato_1ST_TIME, CONST_Brilato_1ST_TIME).Result);
                    }
                }

                // Brilato 2nd
                if (Brilato2ndTime != null)
                {
                    if ((bool)Brilato2ndTime)
                    {
                        result.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_Brilato_2ND_TIME, CONST_Brilato_2ND_TIME).Result);
                    }
                }

                // Brilato 3rd
                if (Brilato3rdTime != null)
                {
                    if ((bool)Brilato3rdTime)
                    {
                        result.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_Brilato_3RD_TIME, CONST_Brilato_3RD_TIME).Result);
                    }
                }

                if (BrilatoFirstBorn != null)
                {
                    if ((bool)BrilatoFirstBorn)
                    {
                        result.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_Brilato_FIRST_BORN, CONST_Brilato_FIRST_BORN).Result);
                    }
                }

                if (BrilatoSecondBorn != null)
                {
                    if ((bool)BrilatoSecondBorn)
                    {
                        result.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_Brilato_SECOND_BORN, CONST_Brilato_SECOND_BORN).Result);
                    }
                }

                // The ages are written only when they have a value.
                if (BrilatoMumAge != null)
                {
                    result.SubResults.Add(new ArcheTypes.IntegerSimple(ELEM_Brilato_MUM_AGE, (int)BrilatoMumAge).Result);
                }

                if (BrilatoChildAge != null)
                {
                    result.SubResults.Add(new ArcheTypes.IntegerSimple(ELEM_Brilato_CHILD_AGE, (int)BrilatoChildAge).Result);
                }

                // All 13 question sub-results are always written, with -1 for an empty slot.
                result.SubResults.Add(new ArcheTypes.IntegerSimple(ELEM_Brilato_1, GetScoreForQuestion(1)).Result);
                result.SubResults.Add(new ArcheTypes.IntegerSimple(ELEM_Brilato_2, GetScoreForQuestion(2)).Result);
                result.SubResults.Add(new ArcheTypes.IntegerSimple(ELEM_Brilato_3, GetScoreForQuestion(3)).Result);
                result.SubResults.Add(new ArcheTypes.IntegerSimple(ELEM_Brilato_4, GetScoreForQuestion(4)).Result);
                result.SubResults.Add(new ArcheTypes.IntegerSimple(ELEM_Brilato_5, GetScoreForQuestion(5)).Result);
                result.SubResults.Add(new ArcheTypes.IntegerSimple(ELEM_Brilato_6, GetScoreForQuestion(6)).Result);
                result.SubResults.Add(new ArcheTypes.IntegerSimple(ELEM_Brilato_7, GetScoreForQuestion(7)).Result);
                result.SubResults.Add(new ArcheTypes.IntegerSimple(ELEM_Brilato_8, GetScoreForQuestion(8)).Result);
                result.SubResults.Add(new ArcheTypes.IntegerSimple(ELEM_Brilato_9, GetScoreForQuestion(9)).Result);
                result.SubResults.Add(new ArcheTypes.IntegerSimple(ELEM_Brilato_10, GetScoreForQuestion(10)).Result);
                result.SubResults.Add(new ArcheTypes.IntegerSimple(ELEM_Brilato_11, GetScoreForQuestion(11)).Result);
                result.SubResults.Add(new ArcheTypes.IntegerSimple(ELEM_Brilato_12, GetScoreForQuestion(12)).Result);
                result.SubResults.Add(new ArcheTypes.IntegerSimple(ELEM_Brilato_13, GetScoreForQuestion(13)).Result);

                // Each summary choice that is true adds its own sub-result under the shared
                // element code.
                if (BrilatoSummarizeNoFillIn != null && (bool)BrilatoSummarizeNoFillIn)
                {
                    result.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_Brilato_SUMMARIZE, CONST_Brilato_SUMMARIZE_NO_FILL_IN).Result);
                }
                if (BrilatoSummarizeReasons != null && (bool)BrilatoSummarizeReasons)
                {
                    result.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_Brilato_SUMMARIZE, CONST_Brilato_SUMMARIZE_REASONS).Result);
                }
                if (BrilatoSummarizeReference != null && (bool)BrilatoSummarizeReference)
                {
                    result.SubResults.Add(new ArcheTypes.KlassSimple(ELEM_Brilato_SUMMARIZE, CONST_Brilato_SUMMARIZE_REFERENCE).Result);
                }

                // The reason text is written whenever it is non-null, even when
                // BrilatoSummarizeReasons is not true.
                if (BrilatoSummarizeReasonsText != null)
                {
                    result.SubResults.Add(new ArcheTypes.StrSimple(ELEM_Brilato_SUMMARIZE_REASONS_TEXT, BrilatoSummarizeReasonsText).Result);
                }

                // The visit date is written every time.
                result.SubResults.Add(new ArcheTypes.DateSimple(
                            ELEM_VISITATIONSDATO,
                            Visitationsdato).Result);

                return new JournalInterventionResultObject[] { result };
            }
            else
            {
                return new JournalInterventionResultObject[] { };
            }
        }

        /// <summary>
        /// Create object from results
        /// </summary>
        /// <param name="JIRO"></param>
        public override void setFromResult(JournalInterventionResultObject[] JIRO)
        {
            // Reads only the first result object. An empty array throws IndexOutOfRangeException,
            // and List.Sort reorders the caller's SubResults list in place.
            List<JournalInterventionResultObject> resultSet = JIRO[0].SubResults;
            resultSet.Sort(new InterventionResultSorter());

            // Sub-results with an unrecognised element code are skipped. A property with no
            // matching sub-result keeps its current value, such as a time flag set by a subclass
            // constructor.
            foreach (JournalInterventionResultObject result in resultSet)
            {
                if (result.ResultType == ELEM_Brilato_1ST_TIME)
                {
                    // The flag becomes true only when the class id matches the expected constant;
                    // any other class id stores false.
                    Brilato1stTime = new ArcheTypes.KlassSimple(result).KlassIdValue == CONST_Brilato_1ST_TIME;
                }
                else if (result.ResultType == ELEM_Brilato_2ND_TIME)
                {
                    Brilato2ndTime = new ArcheTypes.KlassSimple(result).KlassIdValue == CONST_Brilato_2ND_TIME;
                }
                else if (result.ResultType == ELEM_Brilato_3RD_TIME)
                {
                    Brilato3rdTime = new ArcheTypes.KlassSimple(result).KlassIdValue == CONST_Brilato_3RD_TIME;
                }
                else if (result.ResultType == ELEM_Brilato_FIRST_BORN)
                {
                    BrilatoFirstBorn = new ArcheTypes.KlassSimple(result).KlassIdValue == CONST_Brilato_FIRST_BORN;
                }
                else if (result.ResultType == ELEM_Brilato_SECOND_BORN)
                {
                    BrilatoSecondBorn = new ArcheTypes.KlassSimple(result).KlassIdValue == CONST_Brilato_SECOND_BORN;
                }
                else if (result.ResultType == ELEM_Brilato_MUM_AGE)
                {
                    BrilatoMumAge = new ArcheTypes.IntegerSimple(result).IntegerValue;
                }
                else if (result.ResultType == ELEM_Brilato_CHILD_AGE)
                {
                    BrilatoChildAge = new ArcheTypes.IntegerSimple(result).IntegerValue;
                }
                else if (Brilato_Question_Elements.Contains(result.ResultType))
                {
                    string key = new ArcheTypes.KlassSimple(result).KlassIdValue;
                    // Reads the question's score as an integer; SetScoreForQuestion stores it as
                    // is.
                    int score = new ArcheTypes.IntegerSimple(result).IntegerValue;

                    // Turns the element code into a question number, so ELEM_Brilato_4 fills slot
                    // index 3.
                    switch (result.ResultType)
                    {
                        case ELEM_Brilato_1:
                            {
                                SetScoreForQuestion(1, score);
                                break;
                            }
                        case ELEM_Brilato_2:
                            {
                                SetScoreForQuestion(2, score);
                                break;
                            }
                        case ELEM_Brilato_3:
                            {
                                SetScoreForQuestion(3, score);
                                break;
                            }
                        case ELEM_Brilato_4:
                            {
                                SetScoreForQuestion(4, score);
                                break;
                            }
                        case ELEM_Brilato_5:
                            {
                                SetScoreForQuestion(5, score);
                                break;
                            }
                        case ELEM_Brilato_6:
                            {
                                SetScoreForQuestion(6, score);
                                break;
                            }
                        case ELEM_Brilato_7:
                            {
                                SetScoreForQuestion(7, score);
                                break;
                            }
                        case ELEM_Brilato_8:
                            {
                                SetScoreForQuestion(8, score);
                                break;
                            }
                        case ELEM_Brilato_9:
                            {
                                SetScoreForQuestion(9, score);
                                break;
                            }
                        case ELEM_Brilato_10:
                            {
                                SetScoreForQuestion(10, score);
                                break;
                            }
                        case ELEM_Brilato_11:
                            {
                                SetScoreForQuestion(11, score);
                                break;
                            }
                        case ELEM_Brilato_12:
                            {
                                SetScoreForQuestion(12, score);
                                break;
                            }
                        case ELEM_Brilato_13:
                            {
                                SetScoreForQuestion(13, score);
                                break;
                            }
                        default: break;
                    }
                }
                else if (result.ResultType == ELEM_Brilato_SUMMARIZE)
                {
                    // The class id tells which of the three summary choices this sub-result
                    // carries.
                    string key = new ArcheTypes.KlassSimple(result).KlassIdValue;

                    // Each summary sub-result sets its own flag and keeps any flag already set
                    // by an earlier sub-result.
                    BrilatoSummarizeNoFillIn = (key == CONST_Brilato_SUMMARIZE_NO_FILL_IN) || BrilatoSummarizeNoFillIn == true;
                    // Example: a NoFillIn sub-result followed by a Reference sub-result leaves
                    // NoFillIn and Reference true and Reasons false. After any summary sub-result,
                    // none of the three is null.
                    BrilatoSummarizeReasons = (key == CONST_Brilato_SUMMARIZE_REASONS) || BrilatoSummarizeReasons == true;
                    BrilatoSummarizeReference = (key == CONST_Brilato_SUMMARIZE_REFERENCE) || BrilatoSummarizeReference == true;
                }
                else if (result.ResultType == ELEM_Brilato_SUMMARIZE_REASONS_TEXT)
                {
                    BrilatoSummarizeReasonsText = new ArcheTypes.StrSimple(result).StringValue;
                }
                else if (result.ResultType == ELEM_VISITATIONSDATO)
                {
                    Visitationsdato = new ArcheTypes.DateSimple(result).DateValue;
                }
            }

            // Marks the loaded state as unchanged, so getJournalInterventionResults returns an
            // empty array until hasChanges is set again.
            hasChanges = false;
        }

        /// <summary>
        /// Checks the flags from highest to lowest, so a form with both the first and third flags
        /// set counts as Brilato_3.
        /// </summary>
        public enmBrilatoSchemaType? BrilatoSchemaType
        {
            get
            {
                if (Brilato3rdTime != null && (bool)Brilato3rdTime)
                {
                    return enmBrilatoSchemaType.Brilato_3;
                }

                if (Brilato2ndTime != null && (bool)Brilato2ndTime)
                {
                    return enmBrilatoSchemaType.Brilato_2;
                }

                if (Brilato1stTime != null && (bool)Brilato1stTime)
                {
                    return enmBrilatoSchemaType.Brilato_1;
                }

                return null;
            }
        }
    }
}
