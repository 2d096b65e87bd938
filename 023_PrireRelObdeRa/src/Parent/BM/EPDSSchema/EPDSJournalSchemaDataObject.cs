/*
 * Holds one filled-in EPDS questionnaire as separate option flags, turns it into a tree of coded
 * journal results for storage, and rebuilds the flags from such a tree. Each question's answer is
 * held as four independent NullableBoolean flags rather than one value.
 * getJournalInterventionResults writes one coded sub-result for each true flag under a root of
 * type RESULT_TYPE. setFromResult routes each stored sub-result by comparing its ResultType with
 * the element codes and its class id with the option codes. Per-question score properties map the
 * first true flag of a group to 0 to 3, and EPDSSummarizeScore adds the ten scores. The title,
 * documented and Cpr properties read the base-class Header and Course, and Cpr looks the child up
 * once and caches the answer.
 */
using System;
using System.Collections.Generic;
using System.Text;
using PrireRel.Journal.ArcheTypes;
using PrireRel.Journal;
using NullableTypes;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.DL;

namespace PrireRel.ObdeRa.Parent.BM.EPDSSchema
{
    /// <summary>
    /// Every public option flag is a plain get/set pair over its field. None of the setters in this
    /// class change hasChanges, and getJournalInterventionResults writes nothing unless hasChanges
    /// is true.
    /// </summary>
    public class EPDSJournalSchemaDataObject : JournalSchemaDataObject
    {
        /// <summary>
        /// Defines the root object of this JSDO
        /// </summary>
        private const string RESULT_TYPE = "TMSAM";

        /// <summary>
        /// Element code of the visit date sub-result; unlike every other element, it is written on
        /// each save whatever Visitationsdato holds.
        /// </summary>
        private const string ELEM_VISITATIONSDATO = "TMSAMA001";

        /// <summary>
        /// Element codes are matched against a sub-result's ResultType on reload, so each must be
        /// unique within this schema; two elements sharing a code would feed each other's flags.
        /// </summary>
        private const string ELEM_EPDS_EDITION = "TMSAMA002";
        /// <summary>
        /// One general-info element carries both the first-born and the second-born option, just as
        /// the edition element carries all three edition options.
        /// </summary>
        private const string ELEM_EPDS_GENERAL_INFO = "TMSAMA003";
        /// <summary>
        /// The two age elements carry integer values through IntegerSimple, not option codes.
        /// </summary>
        private const string ELEM_EPDS_MUM_AGE = "TMSAMA004";
        private const string ELEM_EPDS_CHILD_AGE = "TMSAMA005";

        /// <summary>
        /// One element code per question, 1 to 10. Every option of a question is written under its
        /// question's code and is told apart only by the option constant.
        /// </summary>
        private const string ELEM_EPDS_1 = "TMSAMA006";
        private const string ELEM_EPDS_2 = "TMSAMA008";
        private const string ELEM_EPDS_3 = "TMSAMA010";
        private const string ELEM_EPDS_4 = "TMSAMA012";
        private const string ELEM_EPDS_5 = "TMSAMA014";
        private const string ELEM_EPDS_6 = "TMSAMA016";
        private const string ELEM_EPDS_7 = "TMSAMA018";
        private const string ELEM_EPDS_8 = "TMSAMA020";
        private const string ELEM_EPDS_9 = "TMSAMA022";
        private const string ELEM_EPDS_10 = "TMSAMA024";

        /// <summary>
        /// Carries the three summary options as class ids, like the question elements.
        /// </summary>
        private const string ELEM_EPDS_SUMMARIZE = "TMSAMA026";
        /// <summary>
        /// Free text for the reasons, stored through StrSimple as its own sub-result, so it is kept
        /// even when EPDSSummarizeReasons is false.
        /// </summary>
        private const string ELEM_EPDS_SUMMARIZE_REASONS_TEXT = "TMSAMA027";


        /// <summary>
        /// Option codes become the KlassIdValue of a KlassSimple sub-result. On reload, a stored
        /// class id that equals none of a group's constants leaves every flag of that group false.
        /// </summary>
        private const string CONST_EPDS_1ST_TIME = "TMSAMB001A";
        private const string CONST_EPDS_2ND_TIME = "TMSAMB001B";
        private const string CONST_EPDS_3RD_TIME = "TMSAMB001C";
        private const string CONST_EPDS_FIRST_BORN = "TMSAMB002A";
        private const string CONST_EPDS_SECOND_BORN = "TMSAMB002B";

        /// <summary>
        /// For questions 1, 2 and 4 the first-declared option scores 0; for question 3 and
        /// questions 5 to 10 the first-declared option scores 3, as the score properties below
        /// show.
        /// </summary>
        private const string CONST_EPDS_1_LAUGH_AS_BEFORE = "TMSAMB003A";
        private const string CONST_EPDS_1_LAUGH_NOT_AS_BEFORE = "TMSAMB003B";
        private const string CONST_EPDS_1_LAUGH_NOT_AS_USUAL = "TMSAMB003C";
        private const string CONST_EPDS_1_LAUGH_NOT_AT_ALL = "TMSAMB003D";
        private const string CONST_EPDS_2_JOY_AS_BEFORE = "TMSAMB004A";
        private const string CONST_EPDS_2_JOY_NOT_AS_BEFORE = "TMSAMB004B";
        private const string CONST_EPDS_2_JOY_NOT_AS_USUAL = "TMSAMB004C";
        private const string CONST_EPDS_2_JOY_NOT_AT_ALL = "TMSAMB004D";

        private const string CONST_EPDS_3_BLAME_MOST_TIME = "TMSAMB005A";
        private const string CONST_EPDS_3_BLAME_SOME_TIME = "TMSAMB005B";
        private const string CONST_EPDS_3_BLAME_NOT_OFTEN = "TMSAMB005C";
        private const string CONST_EPDS_3_BLAME_NOT_AT_ALL = "TMSAMB005D";

        private const string CONST_EPDS_4_WORRIED_NOT_AT_ALL = "TMSAMB006A";
        private const string CONST_EPDS_4_WORRIED_ALMOST_NEVER = "TMSAMB006B";
        private const string CONST_EPDS_4_WORRIED_SOME_TIME = "TMSAMB006C";
        private const string CONST_EPDS_4_WORRIED_OFTEN = "TMSAMB006D";

        private const string CONST_EPDS_5_PANIC_OFTEN = "TMSAMB007A";
        private const string CONST_EPDS_5_PANIC_SOME_TIME = "TMSAMB007B";
        private const string CONST_EPDS_5_PANIC_HARDLY_NEVER = "TMSAMB007C";
        private const string CONST_EPDS_5_PANIC_NOT_AT_ALL = "TMSAMB007D";

        private const string CONST_EPDS_6_TOO_MUCH_MOST_OF_TIME = "TMSAMB008A";
        private const string CONST_EPDS_6_TOO_MUCH_SOME_TIME = "TMSAMB008B";
        private const string CONST_EPDS_6_TOO_MUCH_MOST_AS_USUALLY = "TMSAMB008C";
        private const string CONST_EPDS_6_TOO_MUCH_AS_USUALLY = "TMSAMB008D";
       
        private const string CONST_EPDS_7_SLEEP_PROBLEM_YES_VERY = "TMSAMB009A";
        private const string CONST_EPDS_7_SLEEP_PROBLEM_YES_SOMETIME = "TMSAMB009B";
        private const string CONST_EPDS_7_SLEEP_PROBLEM_HARDLY_ANY = "TMSAMB009C";
        private const string CONST_EPDS_7_SLEEP_PROBLEM_NOT_AT_ALL = "TMSAMB009D";

        private const string CONST_EPDS_8_SAD_MOST_OF_TIME = "TMSAMB010A";
        private const string CONST_EPDS_8_SAD_OFTEN = "TMSAMB010B";
        private const string CONST_EPDS_8_SAD_SOMETIME = "TMSAMB010C";
        private const string CONST_EPDS_8_SAD_NOT_AT_ALL = "TMSAMB010D";

        private const string CONST_EPDS_9_UNHAPPY_MOST_TIME = "TMSAMB011A";
        private const string CONST_EPDS_9_UNHAPPY_OFTEN = "TMSAMB011B";
        private const string CONST_EPDS_9_UNHAPPY_SOMETIME = "TMSAMB011C";
        private const string CONST_EPDS_9_UNHAPPY_NOT_AT_ALL = "TMSAMB011D";

        private const string CONST_EPDS_10_DAMAGE_OFTEN = "TMSAMB012A";
        private const string CONST_EPDS_10_DAMAGE_SOMETIME = "TMSAMB012B";
        private const string CONST_EPDS_10_DAMAGE_ALMOST_NEVER = "TMSAMB012C";
        private const string CONST_EPDS_10_DAMAGE_NEVER = "TMSAMB012D";

        /// <summary>
        /// Summary option codes; unlike the question options, they feed no score.
        /// </summary>
        private const string CONST_EPDS_SUMMARIZE_NO_FILL_IN = "TMSAMB013A";
        private const string CONST_EPDS_SUMMARIZE_REASONS = "TMSAMB013B";
        private const string CONST_EPDS_SUMMARIZE_REFERENCE = "TMSAMB013C";

        /// <summary>
        /// Option flags start as NullableBoolean.Null, not false. Scoring and saving only ever ask
        /// whether a flag is true, so Null and false act alike there, but after setFromResult every
        /// group that was read holds false instead of Null.
        /// </summary>
        private NullableBoolean _EPDS1stTime = NullableBoolean.Null;
        private NullableBoolean _EPDS2ndTime = NullableBoolean.Null;
        /// <summary>
        /// The third-edition flag is a bool? rather than a NullableBoolean, so its checks use
        /// HasValue and Value instead of IsTrue; null and false are handled alike.
        /// </summary>
        private bool? _EPDS3rdTime = null;
        private NullableBoolean _EPDSFirstBorn = NullableBoolean.Null;
        private NullableBoolean _EPDSSecondBorn = NullableBoolean.Null;
        /// <summary>
        /// Ages are written only when not Null; on reload each is replaced by whatever IntegerValue
        /// the stored sub-result yields.
        /// </summary>
        private NullableInt32 _EPDSMumAge = NullableInt32.Null;
        private NullableInt32 _EPDSChildAge = NullableInt32.Null;

        private NullableBoolean _EPDS1LaughAsBefore = NullableBoolean.Null;
        private NullableBoolean _EPDS1LaughNotAsBefore = NullableBoolean.Null;
        private NullableBoolean _EPDS1LaughNotAsUsual = NullableBoolean.Null;
        private NullableBoolean _EPDS1LaughNotAtAll = NullableBoolean.Null;

        private NullableBoolean _EPDS2JoyAsBefore = NullableBoolean.Null;
        private NullableBoolean _EPDS2JoyNotAsBefore = NullableBoolean.Null;
        private NullableBoolean _EPDS2JoyNotAsUsual = NullableBoolean.Null;
        private NullableBoolean _EPDS2JoyNotAtAll = NullableBoolean.Null;

        private NullableBoolean _EPDS3BlameMostTime = NullableBoolean.Null;
        private NullableBoolean _EPDS3BlameSomeTime = NullableBoolean.Null;
        private NullableBoolean _EPDS3BlameNotOften = NullableBoolean.Null;
        private NullableBoolean _EPDS3BlameNotAtAll = NullableBoolean.Null;

        private NullableBoolean _EPDS4WorriedNotAtAll = NullableBoolean.Null;
        private NullableBoolean _EPDS4WorriedNever = NullableBoolean.Null;
        private NullableBoolean _EPDS4WorriedSomeTime = NullableBoolean.Null;
        private NullableBoolean _EPDS4WorriedOften = NullableBoolean.Null;

        private NullableBoolean _EPDS5PanicOften = NullableBoolean.Null;
        private NullableBoolean _EPDS5PanicSomeTime = NullableBoolean.Null;
        private NullableBoolean _EPDS5PanicHardlyNever = NullableBoolean.Null;
        private NullableBoolean _EPDS5PanicNotAtAll = NullableBoolean.Null;

        private NullableBoolean _EPDS6TooMuchMostOfTime = NullableBoolean.Null;
        private NullableBoolean _EPDS6TooMuchSomeTime = NullableBoolean.Null;
        private NullableBoolean _EPDS6TooMuchMostAsUsual = NullableBoolean.Null;
        private NullableBoolean _EPDS6TooMuchAsUsual = NullableBoolean.Null;

        private NullableBoolean _EPDS7SleepProblemYesVery = NullableBoolean.Null;
        private NullableBoolean _EPDS7SleepproblemYesSometime = NullableBoolean.Null;
        private NullableBoolean _EPDS7SleepProblemHardlyAny = NullableBoolean.Null;
        private NullableBoolean _EPDS7SleepProblemNotAtAll = NullableBoolean.Null;

        private NullableBoolean _EPDS8SadMostOfTime = NullableBoolean.Null;
        private NullableBoolean _EPDS8SadOften = NullableBoolean.Null;
        private NullableBoolean _EPDS8SadSometime = NullableBoolean.Null;
        private NullableBoolean _EPDS8SadNotAtAll = NullableBoolean.Null;

        private NullableBoolean _EPDS9UnhappyMostTime = NullableBoolean.Null;
        private NullableBoolean _EPDS9UnhappyOften = NullableBoolean.Null;
        private NullableBoolean _EPDS9UnhappySometime = NullableBoolean.Null;
        private NullableBoolean _EPDS9UnhappyNotAtAll = NullableBoolean.Null;

        private NullableBoolean _EPDS10DamageOften = NullableBoolean.Null;
        private NullableBoolean _EPDS10DamageSometime = NullableBoolean.Null;
        private NullableBoolean _EPDS10DamageAlmostnever = NullableBoolean.Null;
        private NullableBoolean _EPDS10DamageNever = NullableBoolean.Null;

        private NullableBoolean _EPDSSummarizeNoFillIn = NullableBoolean.Null;
        private NullableBoolean _EPDSSummarizeReasons = NullableBoolean.Null;
        private NullableBoolean _EPDSSummarizeReference = NullableBoolean.Null;
        /// <summary>
        /// Null means no reason text. An empty string is still written as a sub-result.
        /// </summary>
        private string _EPDSSummarizeReasonsText;

        /// <summary>
        /// Never initialised here, so a new object holds default(DateTime), and that value is still
        /// written as the visit date on save.
        /// </summary>
        private DateTime _visitationsdato;

        /// <summary>
        /// All state comes from the field initialisers; nothing is loaded until setFromResult is
        /// called.
        /// </summary>
        public EPDSJournalSchemaDataObject()
        {

        }

        public bool HasNotBeenSaved
        {
            get;
            set;
        }

        /// <summary>
        /// Returns the same code that getJournalInterventionResults puts on the root result object.
        /// </summary>
        protected override string GetResultType()
        {
            return RESULT_TYPE;
        }

        /// <summary>
        /// The only edition flag typed bool?. SchemaTitle and EPDSSchemaType check it first, so it
        /// outranks the other two edition flags when several are true.
        /// </summary>
        public bool? EPDS3rdTime
        {
            get
            {
                return _EPDS3rdTime;
            }
            set
            {
                _EPDS3rdTime = value;
            }
        }

        /// <summary>
        /// Builds "EPDS", then " 3", " 2" or " 1" from the first true edition flag in that order,
        /// then " (cpr)" when Cpr is not null. Example: EPDS2ndTime true and a Cpr of "X" give
        /// "EPDS 2 (X)"; no edition flag and a null Cpr give just "EPDS". Reading Cpr can query the
        /// data manager and throws when the course has no journal entry, so this getter can throw
        /// too.
        /// </summary>
        public string SchemaTitle
        {
            get
            {
                StringBuilder s = new StringBuilder("EPDS");
                // The else-chain appends one digit only, even when several edition flags are true.
                if (EPDS3rdTime.HasValue && EPDS3rdTime.Value == true)
                    s.Append(" 3");
                else
                    if (EPDS2ndTime.IsTrue)
                        s.Append(" 2");
                    else if (EPDS1stTime.IsTrue)
                        s.Append(" 1");

                // This comparison reads Cpr and so may trigger its one-time child lookup.
                if (Cpr != null)
                {
                    s.Append(" (");
                    s.Append(Cpr);
                    s.Append(")");
                }
                return s.ToString();
            }
        }

        /// <summary>
        /// Reads the base-class Header and throws a plain Exception, rather than returning a
        /// default, when no header is attached; callers that may hold a header-less schema need to
        /// handle that.
        /// </summary>
        public DateTime Documented
        {
            get
            {
                if (Header == null)
                {
                    throw new Exception("The EPDS schema selected does not have a header associated.");
                }

                return Header.DocumentedDate;
            }
        }

        /// <summary>
        /// Same header check as Documented; the value is Header.DocumentedBy converted with
        /// ToString.
        /// </summary>
        public string DocumentedBy
        {
            get
            {
                if (Header == null)
                {
                    throw new Exception("The EPDS schema selected does not have a header associated.");
                }

                return Header.DocumentedBy.ToString();
            }
        }

        /// <summary>
        /// cprFetched and cpr cache the lookup below. Once a lookup has completed, later reads
        /// return the cached value even when it is null.
        /// </summary>
        private bool cprFetched = false;
        private string cpr = null;
        /// <summary>
        /// On the first read it takes the journal entry from Course, loads the child by the entry's
        /// PatientId as a string through the child data manager, casts it to ChildObject and keeps
        /// its CprMassaged. If the entry is null it throws before cprFetched is set, so every later
        /// read retries and throws again.
        /// </summary>
        public string Cpr
        {
            get
            {
                if (cprFetched == false)
                {
                    PrireRel.Journal.JournalEntryObject jeo = this.Course.getJournalEntryObject();
                    // A course without a journal entry is reported as an exception, not as a null
                    // Cpr.
                    if (jeo == null)
                    {
                        throw new Exception("The EPDS-schema selected is not associated with a course.");
                    }
                    ChildObject co = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(jeo.PatientId.ToString());
                    // cprFetched is set only after GetObjectByID and the cast return, so an
                    // exception from either also leaves the cache empty and the next read tries
                    // again.
                    cprFetched = true;
                    // A child that is not found caches null, and SchemaTitle then leaves out the
                    // bracketed part.
                    if (co != null)
                        cpr = co.CprMassaged;
                    else
                        cpr = null;
                }

                return cpr;
            }
        }

        /// <summary>
        /// Plain date with no validation; the field comment covers its value when never set.
        /// </summary>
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
        /// The three edition flags are independent: nothing here keeps only one of them true, and a
        /// save writes an edition sub-result for each one that is.
        /// </summary>
        public NullableBoolean EPDS1stTime
        {
            get
            {
                return _EPDS1stTime;
            }
            set
            {
                _EPDS1stTime = value;
            }
        }
        /// <summary>
        /// Second-edition flag; SchemaTitle and EPDSSchemaType rank it below EPDS3rdTime and above
        /// EPDS1stTime.
        /// </summary>
        public NullableBoolean EPDS2ndTime
        {
            get
            {
                return _EPDS2ndTime;
            }
            set
            {
                _EPDS2ndTime = value;
            }
        }

        /// <summary>
        /// First-born and second-born share ELEM_EPDS_GENERAL_INFO, and reading one stored entry
        /// sets both, one true and the other false.
        /// </summary>
        public NullableBoolean EPDSFirstBorn
        {
            get
            {
                return _EPDSFirstBorn;
            }
            set
            {
                _EPDSFirstBorn = value;
            }
        }
        public NullableBoolean EPDSSecondBorn
        {
            get
            {
                return _EPDSSecondBorn;
            }
            set
            {
                _EPDSSecondBorn = value;
            }
        }

        /// <summary>
        /// A NullableInt32, so "not given" is Null rather than 0; an age of 0 is still written.
        /// </summary>
        public NullableInt32 EPDSMumAge
        {
            get
            {
                return _EPDSMumAge;
            }
            set
            {
                _EPDSMumAge = value;
            }
        }
        /// <summary>
        /// Same Null-means-absent rule as EPDSMumAge, stored under ELEM_EPDS_CHILD_AGE.
        /// </summary>
        public NullableInt32 EPDSChildAge
        {
            get
            {
                return _EPDSChildAge;
            }
            set
            {
                _EPDSChildAge = value;
            }
        }

        /// <summary>
        /// Question 1's four options, scored 0 to 3 in declaration order by EPDS1LaughScore.
        /// </summary>
        public NullableBoolean EPDS1LaughAsBefore
        {
            get
            {
                return _EPDS1LaughAsBefore;
            }
            set
            {
                _EPDS1LaughAsBefore = value;
            }
        }
        public NullableBoolean EPDS1LaughNotAsBefore
        {
            get
            {
                return _EPDS1LaughNotAsBefore;
            }
            set
            {
                _EPDS1LaughNotAsBefore = value;
            }
        }
        public NullableBoolean EPDS1LaughNotAsUsual
        {
            get
            {
                return _EPDS1LaughNotAsUsual;
            }
            set
            {
                _EPDS1LaughNotAsUsual = value;
            }
        }
        public NullableBoolean EPDS1LaughNotAtAll
        {
            get
            {
                return _EPDS1LaughNotAtAll;
            }
            set
            {
                _EPDS1LaughNotAtAll = value;
            }
        }
        /// <summary>
        /// Checks the options from 0 up to 3 and returns at the first true one, so if several are
        /// true the lowest score wins. With none true it returns 0, the same as the first option.
        /// Example: only EPDS1LaughNotAsUsual true gives 2.
        /// </summary>
        public int EPDS1LaughScore
        {
            get
            {
                if (EPDS1LaughAsBefore.IsTrue)
                    return 0;
                if (EPDS1LaughNotAsBefore.IsTrue)
                    return 1;
                if (EPDS1LaughNotAsUsual.IsTrue)
                    return 2;
                if (EPDS1LaughNotAtAll.IsTrue)
                    return 3;
                return 0;
            }
        }
        /// <summary>
        /// Question 2's options, scored upward like question 1.
        /// </summary>
        public NullableBoolean EPDS2JoyAsBefore
        {
            get
            {
                return _EPDS2JoyAsBefore;
            }
            set
            {
                _EPDS2JoyAsBefore = value;
            }
        }
        public NullableBoolean EPDS2JoyNotAsBefore
        {
            get
            {
                return _EPDS2JoyNotAsBefore;
            }
            set
            {
                _EPDS2JoyNotAsBefore = value;
            }
        }
        public NullableBoolean EPDS2JoyNotAsUsual
        {
            get
            {
                return _EPDS2JoyNotAsUsual;
            }
            set
            {
                _EPDS2JoyNotAsUsual = value;
            }
        }
        public NullableBoolean EPDS2JoyNotAtAll
        {
            get
            {
                return _EPDS2JoyNotAtAll;
            }
            set
            {
                _EPDS2JoyNotAtAll = value;
            }
        }
        /// <summary>
        /// Same ascending order as question 1: AsBefore 0, NotAsBefore 1, NotAsUsual 2, NotAtAll 3.
        /// The earliest true flag wins, and none gives 0.
        /// </summary>
        public int EPDS2JoyScore
        {
            get
            {
                if (EPDS2JoyAsBefore.IsTrue)
                    return 0;
                if (EPDS2JoyNotAsBefore.IsTrue)
                    return 1;
                if (EPDS2JoyNotAsUsual.IsTrue)
                    return 2;
                if (EPDS2JoyNotAtAll.IsTrue)
                    return 3;
                return 0;
            }
        }
        /// <summary>
        /// Question 3's options, declared from score 3 down to 0.
        /// </summary>
        public NullableBoolean EPDS3BlameMostTime
        {
            get
            {
                return _EPDS3BlameMostTime;
            }
            set
            {
                _EPDS3BlameMostTime = value;
            }
        }
        public NullableBoolean EPDS3BlameSomeTime
        {
            get
            {
                return _EPDS3BlameSomeTime;
            }
            set
            {
                _EPDS3BlameSomeTime = value;
            }
        }
        public NullableBoolean EPDS3BlameNotOften
        {
            get
            {
                return _EPDS3BlameNotOften;
            }
            set
            {
                _EPDS3BlameNotOften = value;
            }
        }
        public NullableBoolean EPDS3BlameNotAtAll
        {
            get
            {
                return _EPDS3BlameNotAtAll;
            }
            set
            {
                _EPDS3BlameNotAtAll = value;
            }
        }
        /// <summary>
        /// Reversed scale: the first-declared option, MostTime, scores 3 and NotAtAll scores 0.
        /// Checks run from 3 down, so MostTime and NotOften both true give 3; the last check and
        /// the fallback both return 0.
        /// </summary>
        public int EPDS3BlameScore
        {
            get
            {
                if (EPDS3BlameMostTime.IsTrue)
                    return 3;
                if (EPDS3BlameSomeTime.IsTrue)
                    return 2;
                if (EPDS3BlameNotOften.IsTrue)
                    return 1;
                if (EPDS3BlameNotAtAll.IsTrue)
                    return 0;
                return 0;
            }
        }
        /// <summary>
        /// Question 4 is scored upward: NotAtAll, the first declared, scores 0.
        /// </summary>
        public NullableBoolean EPDS4WorriedNotAtAll
        {
            get
            {
                return _EPDS4WorriedNotAtAll;
            }
            set
            {
                _EPDS4WorriedNotAtAll = value;
            }
        }
        /// <summary>
        /// Backed by the field _EPDS4WorriedNever, and saved and reloaded with
        /// CONST_EPDS_4_WORRIED_ALMOST_NEVER.
        /// </summary>
        public NullableBoolean EPDS4WorriedAlmostNever
        {
            get
            {
                return _EPDS4WorriedNever;
            }
            set
            {
                _EPDS4WorriedNever = value;
            }
        }
        public NullableBoolean EPDS4WorriedSomeTime
        {
            get
            {
                return _EPDS4WorriedSomeTime;
            }
            set
            {
                _EPDS4WorriedSomeTime = value;
            }
        }
        public NullableBoolean EPDS4WorriedOften
        {
            get
            {
                return _EPDS4WorriedOften;
            }
            set
            {
                _EPDS4WorriedOften = value;
            }
        }
        /// <summary>
        /// Ascending like questions 1 and 2: NotAtAll 0 up to Often 3, and the first true flag in
        /// that order wins. Example: AlmostNever and Often both true give 1.
        /// </summary>
        public int EPDS4WorriedScore
        {
            get
            {
                if (EPDS4WorriedNotAtAll.IsTrue)
                    return 0;
                if (EPDS4WorriedAlmostNever.IsTrue)
                    return 1;
                if (EPDS4WorriedSomeTime.IsTrue)
                    return 2;
                if (EPDS4WorriedOften.IsTrue)
                    return 3;
                return 0;
            }
        }
        /// <summary>
        /// Question 5's options, declared from score 3 down to 0.
        /// </summary>
        public NullableBoolean EPDS5PanicOften
        {
            get
            {
                return _EPDS5PanicOften;
            }
            set
            {
                _EPDS5PanicOften = value;
            }
        }
        public NullableBoolean EPDS5PanicSomeTime
        {
            get
            {
                return _EPDS5PanicSomeTime;
            }
            set
            {
                _EPDS5PanicSomeTime = value;
            }
        }
        public NullableBoolean EPDS5PanicHardlyNever
        {
            get
            {
                return _EPDS5PanicHardlyNever;
            }
            set
            {
                _EPDS5PanicHardlyNever = value;
            }
        }
        public NullableBoolean EPDS5PanicNotAtAll
        {
            get
            {
                return _EPDS5PanicNotAtAll;
            }
            set
            {
                _EPDS5PanicNotAtAll = value;
            }
        }
        /// <summary>
        /// Descending scale like question 3: Often 3, SomeTime 2, HardlyNever 1, NotAtAll 0; none
        /// true also gives 0.
        /// </summary>
        public int EPDS5PanicScore
        {
            get
            {
                if (EPDS5PanicOften.IsTrue)
                    return 3;
                if (EPDS5PanicSomeTime.IsTrue)
                    return 2;
                if (EPDS5PanicHardlyNever.IsTrue)
                    return 1;
                if (EPDS5PanicNotAtAll.IsTrue)
                    return 0;
                return 0;
            }
        }
        /// <summary>
        /// Question 6: declaration order runs from score 3 (MostOfTime) down to 0 (AsUsual).
        /// </summary>
        public NullableBoolean EPDS6TooMuchMostOfTime
        {
            get
            {
                return _EPDS6TooMuchMostOfTime;
            }
            set
            {
                _EPDS6TooMuchMostOfTime = value;
            }
        }
        public NullableBoolean EPDS6TooMuchSomeTime
        {
            get
            {
                return _EPDS6TooMuchSomeTime;
            }
            set
            {
                _EPDS6TooMuchSomeTime = value;
            }
        }
        public NullableBoolean EPDS6TooMuchMostAsUsual
        {
            get
            {
                return _EPDS6TooMuchMostAsUsual;
            }
            set
            {
                _EPDS6TooMuchMostAsUsual = value;
            }
        }
        public NullableBoolean EPDS6TooMuchAsUsual
        {
            get
            {
                return _EPDS6TooMuchAsUsual;
            }
            set
            {
                _EPDS6TooMuchAsUsual = value;
            }
        }
        /// <summary>
        /// Descending: MostOfTime 3, SomeTime 2, MostAsUsual 1, AsUsual 0. Example: MostAsUsual
        /// alone gives 1.
        /// </summary>
        public int EPDS6TooMuchScore
        {
            get
            {
                if (EPDS6TooMuchMostOfTime.IsTrue)
                    return 3;
                if (EPDS6TooMuchSomeTime.IsTrue)
                    return 2;
                if (EPDS6TooMuchMostAsUsual.IsTrue)
                    return 1;
                if (EPDS6TooMuchAsUsual.IsTrue)
                    return 0;
                return 0;
            }
        }
        /// <summary>
        /// Question 7: declaration order again runs from 3 down to 0. The property and field
        /// EPDS7SleepproblemYesSometime use a lower-case p, so search for that exact spelling.
        /// </summary>
        public NullableBoolean EPDS7SleepProblemYesVery
        {
            get
            {
                return _EPDS7SleepProblemYesVery;
            }
            set
            {
                _EPDS7SleepProblemYesVery = value;
            }
        }
        public NullableBoolean EPDS7SleepproblemYesSometime
        {
            get
            {
                return _EPDS7SleepproblemYesSometime;
            }
            set
            {
                _EPDS7SleepproblemYesSometime = value;
            }
        }
        public NullableBoolean EPDS7SleepProblemHardlyAny
        {
            get
            {
                return _EPDS7SleepProblemHardlyAny;
            }
            set
            {
                _EPDS7SleepProblemHardlyAny = value;
            }
        }
        public NullableBoolean EPDS7SleepProblemNotAtAll
        {
            get
            {
                return _EPDS7SleepProblemNotAtAll;
            }
            set
            {
                _EPDS7SleepProblemNotAtAll = value;
            }
        }
        /// <summary>
        /// Descending: YesVery 3, YesSometime 2, HardlyAny 1, NotAtAll 0, and the earliest true
        /// flag wins.
        /// </summary>
        public int EPDS7SleepProblemScore
        {
            get
            {
                if (EPDS7SleepProblemYesVery.IsTrue)
                    return 3;
                if (EPDS7SleepproblemYesSometime.IsTrue)
                    return 2;
                if (EPDS7SleepProblemHardlyAny.IsTrue)
                    return 1;
                if (EPDS7SleepProblemNotAtAll.IsTrue)
                    return 0;
                return 0;
            }
        }
        /// <summary>
        /// Question 8's options, declared from score 3 down to 0.
        /// </summary>
        public NullableBoolean EPDS8SadMostOfTime
        {
            get
            {
                return _EPDS8SadMostOfTime;
            }
            set
            {
                _EPDS8SadMostOfTime = value;
            }
        }
        public NullableBoolean EPDS8SadOften
        {
            get
            {
                return _EPDS8SadOften;
            }
            set
            {
                _EPDS8SadOften = value;
            }
        }
        public NullableBoolean EPDS8SadSometime
        {
            get
            {
                return _EPDS8SadSometime;
            }
            set
            {
                _EPDS8SadSometime = value;
            }
        }
        public NullableBoolean EPDS8SadNotAtAll
        {
            get
            {
                return _EPDS8SadNotAtAll;
            }
            set
            {
                _EPDS8SadNotAtAll = value;
            }
        }
        /// <summary>
        /// Descending: MostOfTime 3, Often 2, Sometime 1, NotAtAll 0. Example: Often and Sometime
        /// both true give 2.
        /// </summary>
        public int EPDS8SadScore
        {
            get
            {
                if (EPDS8SadMostOfTime.IsTrue)
                    return 3;
                if (EPDS8SadOften.IsTrue)
                    return 2;
                if (EPDS8SadSometime.IsTrue)
                    return 1;
                if (EPDS8SadNotAtAll.IsTrue)
                    return 0;
                return 0;
            }
        }
        /// <summary>
        /// Question 9's options, declared from score 3 down to 0.
        /// </summary>
        public NullableBoolean EPDS9UnhappyMostTime
        {
            get
            {
                return _EPDS9UnhappyMostTime;
            }
            set
            {
                _EPDS9UnhappyMostTime = value;
            }
        }
        public NullableBoolean EPDS9UnhappyOften
        {
            get
            {
                return _EPDS9UnhappyOften;
            }
            set
            {
                _EPDS9UnhappyOften = value;
            }
        }
        public NullableBoolean EPDS9UnhappySometime
        {
            get
            {
                return _EPDS9UnhappySometime;
            }
            set
            {
                _EPDS9UnhappySometime = value;
            }
        }
        public NullableBoolean EPDS9UnhappyNotAtAll
        {
            get
            {
                return _EPDS9UnhappyNotAtAll;
            }
            set
            {
                _EPDS9UnhappyNotAtAll = value;
            }
        }
        /// <summary>
        /// Descending: MostTime 3, Often 2, Sometime 1, NotAtAll 0. Questions 3 and 5 to 10 all use
        /// this direction.
        /// </summary>
        public int EPDS9UnhappyScore
        {
            get
            {
                if (EPDS9UnhappyMostTime.IsTrue)
                    return 3;
                if (EPDS9UnhappyOften.IsTrue)
                    return 2;
                if (EPDS9UnhappySometime.IsTrue)
                    return 1;
                if (EPDS9UnhappyNotAtAll.IsTrue)
                    return 0;
                return 0;
            }
        }
        /// <summary>
        /// Question 10's options, declared from score 3 down to 0.
        /// </summary>
        public NullableBoolean EPDS10DamageOften
        {
            get
            {
                return _EPDS10DamageOften;
            }
            set
            {
                _EPDS10DamageOften = value;
            }
        }
        public NullableBoolean EPDS10DamageSometime
        {
            get
            {
                return _EPDS10DamageSometime;
            }
            set
            {
                _EPDS10DamageSometime = value;
            }
        }
        public NullableBoolean EPDS10DamageAlmostnever
        {
            get
            {
                return _EPDS10DamageAlmostnever;
            }
            set
            {
                _EPDS10DamageAlmostnever = value;
            }
        }
        public NullableBoolean EPDS10DamageNever
        {
            get
            {
                return _EPDS10DamageNever;
            }
            set
            {
                _EPDS10DamageNever = value;
            }
        }
        /// <summary>
        /// Descending: Often 3, Sometime 2, Almostnever 1, Never 0. The final return covers both
        /// Never and no answer.
        /// </summary>
        public int EPDS10DamageScore
        {
            get
            {
                if (EPDS10DamageOften.IsTrue)
                    return 3;
                if (EPDS10DamageSometime.IsTrue)
                    return 2;
                if (EPDS10DamageAlmostnever.IsTrue)
                    return 1;
                if (EPDS10DamageNever.IsTrue)
                    return 0;
                return 0;
            }
        }
        /// <summary>
        /// The three summary flags are independent and enter no score. Several may be true, and all
        /// of them are saved.
        /// </summary>
        public NullableBoolean EPDSSummarizeNoFillIn
        {
            get
            {
                return _EPDSSummarizeNoFillIn;
            }
            set
            {
                _EPDSSummarizeNoFillIn = value;
            }
        }
        public NullableBoolean EPDSSummarizeReasons
        {
            get
            {
                return _EPDSSummarizeReasons;
            }
            set
            {
                _EPDSSummarizeReasons = value;
            }
        }
        public NullableBoolean EPDSSummarizeReference
        {
            get
            {
                return _EPDSSummarizeReference;
            }
            set
            {
                _EPDSSummarizeReference = value;
            }
        }
        /// <summary>
        /// Not tied to EPDSSummarizeReasons: the text is saved whenever it is non-null, whatever
        /// that flag holds.
        /// </summary>
        public string EPDSSummarizeReasonsText
        {
            get
            {
                return _EPDSSummarizeReasonsText;
            }
            set
            {
                _EPDSSummarizeReasonsText = value;
            }
        }
        /// <summary>
        /// Adds the ten per-question scores. Each lies in 0 to 3, so the sum lies in 0 to 30.
        /// Example: question 1 NotAsBefore (1) plus question 3 MostTime (3), with no other answers,
        /// gives 4. Unanswered questions count 0, so a partly filled form yields a lower sum, not
        /// an error.
        /// </summary>
        public int EPDSSummarizeScore
        {
            get
            {
                return EPDS1LaughScore +
                        EPDS2JoyScore +
                        EPDS3BlameScore +
                        EPDS4WorriedScore +
                        EPDS5PanicScore +
                        EPDS6TooMuchScore +
                        EPDS7SleepProblemScore +
                        EPDS8SadScore +
                        EPDS9UnhappyScore +
                        EPDS10DamageScore;
            }
        }

        /// <summary>
        /// Builds one root result with a sub-result for each saved value, or returns an empty array
        /// when hasChanges is false. Sub-results are added in a fixed order: edition, general info,
        /// ages, questions 1 to 10, summary options, reason text, then the visit date. This method
        /// does not clear hasChanges; setFromResult does.
        /// </summary>
        public override JournalInterventionResultObject[] getJournalInterventionResults()
        {
            if (hasChanges)
            {
                //Construct the root object
                JournalInterventionResultObject jiro = new JournalInterventionResultObject();
                // The root type comes from the same constant GetResultType returns. setFromResult
                // does not check it and reads only the sub-results.
                jiro.ResultType = RESULT_TYPE;
                // A fresh list on each call, so repeated calls build independent trees from the
                // current flags.
                jiro.SubResults = new List<JournalInterventionResultObject>();

                // Each option flag that is true adds one coded result under its question's element
                // code. Several true flags in the same group would each be written as a separate
                // sub-result with the same element code. On reload, the last one read wins, but
                // for the summary flags, which all stay true.
                if (this.EPDS1stTime.IsTrue)
                {
                    // KlassSimple pairs an element code with an option code. Its Result is the
                    // sub-result that setFromResult later wraps in a KlassSimple again to read
                    // KlassIdValue.
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_EDITION, CONST_EPDS_1ST_TIME);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS2ndTime.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_EDITION, CONST_EPDS_2ND_TIME);
                    jiro.SubResults.Add(screen.Result);
                }
                // HasValue guards the bool? compare, so a null third-edition flag writes nothing,
                // the same as false.
                if (this.EPDS3rdTime.HasValue && this.EPDS3rdTime == true)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_EDITION, CONST_EPDS_3RD_TIME);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDSFirstBorn.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_GENERAL_INFO, CONST_EPDS_FIRST_BORN);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDSSecondBorn.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_GENERAL_INFO, CONST_EPDS_SECOND_BORN);
                    jiro.SubResults.Add(screen.Result);
                }
                if (!this.EPDSMumAge.IsNull)
                {
                    // Value is read only after the IsNull check. A Null age writes nothing, so on
                    // a later reload the age keeps whatever value it held before.
                    IntegerSimple screen = new IntegerSimple(ELEM_EPDS_MUM_AGE, this.EPDSMumAge.Value);
                    jiro.SubResults.Add(screen.Result);
                }
                if (!this.EPDSChildAge.IsNull)
                {
                    IntegerSimple screen = new IntegerSimple(ELEM_EPDS_CHILD_AGE, this.EPDSChildAge.Value);
                    jiro.SubResults.Add(screen.Result);
                }
                // Question options are tested one by one in declaration order. A group with no
                // true flag writes nothing for its question, and on reload that question's flags
                // are left as they were.
                if (this.EPDS1LaughAsBefore.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_1, CONST_EPDS_1_LAUGH_AS_BEFORE);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS1LaughNotAsBefore.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_1, CONST_EPDS_1_LAUGH_NOT_AS_BEFORE);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS1LaughNotAsUsual.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_1, CONST_EPDS_1_LAUGH_NOT_AS_USUAL);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS1LaughNotAtAll.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_1, CONST_EPDS_1_LAUGH_NOT_AT_ALL);
                    jiro.SubResults.Add(screen.Result);
                }
                // Questions 2 to 10 repeat this pattern with their own element and option codes.
                // Adding an option takes a constant, a flag, a branch here, a comparison in
                // setFromResult and a case in the score property.
                if (this.EPDS2JoyAsBefore.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_2, CONST_EPDS_2_JOY_AS_BEFORE);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS2JoyNotAsBefore.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_2, CONST_EPDS_2_JOY_NOT_AS_BEFORE);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS2JoyNotAsUsual.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_2, CONST_EPDS_2_JOY_NOT_AS_USUAL);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS2JoyNotAtAll.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_2, CONST_EPDS_2_JOY_NOT_AT_ALL);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS3BlameMostTime.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_3, CONST_EPDS_3_BLAME_MOST_TIME);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS3BlameSomeTime.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_3, CONST_EPDS_3_BLAME_SOME_TIME);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS3BlameNotOften.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_3, CONST_EPDS_3_BLAME_NOT_OFTEN);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS3BlameNotAtAll.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_3, CONST_EPDS_3_BLAME_NOT_AT_ALL);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS4WorriedNotAtAll.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_4, CONST_EPDS_4_WORRIED_NOT_AT_ALL);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS4WorriedAlmostNever.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_4, CONST_EPDS_4_WORRIED_ALMOST_NEVER);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS4WorriedSomeTime.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_4, CONST_EPDS_4_WORRIED_SOME_TIME);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS4WorriedOften.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_4, CONST_EPDS_4_WORRIED_OFTEN);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS5PanicOften.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_5, CONST_EPDS_5_PANIC_OFTEN);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS5PanicSomeTime.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_5, CONST_EPDS_5_PANIC_SOME_TIME);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS5PanicHardlyNever.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_5, CONST_EPDS_5_PANIC_HARDLY_NEVER);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS5PanicNotAtAll.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_5, CONST_EPDS_5_PANIC_NOT_AT_ALL);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS6TooMuchMostOfTime.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_6, CONST_EPDS_6_TOO_MUCH_MOST_OF_TIME);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS6TooMuchSomeTime.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_6, CONST_EPDS_6_TOO_MUCH_SOME_TIME);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS6TooMuchMostAsUsual.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_6, CONST_EPDS_6_TOO_MUCH_MOST_AS_USUALLY);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS6TooMuchAsUsual.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_6, CONST_EPDS_6_TOO_MUCH_AS_USUALLY);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS7SleepProblemYesVery.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_7, CONST_EPDS_7_SLEEP_PROBLEM_YES_VERY);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS7SleepproblemYesSometime.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_7, CONST_EPDS_7_SLEEP_PROBLEM_YES_SOMETIME);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS7SleepProblemHardlyAny.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_7, CONST_EPDS_7_SLEEP_PROBLEM_HARDLY_ANY);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS7SleepProblemNotAtAll.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_7, CONST_EPDS_7_SLEEP_PROBLEM_NOT_AT_ALL);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS8SadMostOfTime.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_8, CONST_EPDS_8_SAD_MOST_OF_TIME);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS8SadOften.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_8, CONST_EPDS_8_SAD_OFTEN);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS8SadSometime.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_8, CONST_EPDS_8_SAD_SOMETIME);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS8SadNotAtAll.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_8, CONST_EPDS_8_SAD_NOT_AT_ALL);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS9UnhappyMostTime.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_9, CONST_EPDS_9_UNHAPPY_MOST_TIME);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS9UnhappyOften.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_9, CONST_EPDS_9_UNHAPPY_OFTEN);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS9UnhappySometime.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_9, CONST_EPDS_9_UNHAPPY_SOMETIME);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS9UnhappyNotAtAll.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_9, CONST_EPDS_9_UNHAPPY_NOT_AT_ALL);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS10DamageOften.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_10, CONST_EPDS_10_DAMAGE_OFTEN);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS10DamageSometime.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_10, CONST_EPDS_10_DAMAGE_SOMETIME);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS10DamageAlmostnever.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_10, CONST_EPDS_10_DAMAGE_ALMOST_NEVER);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDS10DamageNever.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_10, CONST_EPDS_10_DAMAGE_NEVER);
                    jiro.SubResults.Add(screen.Result);
                }
                // Neither the per-question scores nor EPDSSummarizeScore are saved; after a reload
                // they are recomputed from the option flags read back.
                if (this.EPDSSummarizeNoFillIn.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_SUMMARIZE, CONST_EPDS_SUMMARIZE_NO_FILL_IN);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDSSummarizeReasons.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_SUMMARIZE, CONST_EPDS_SUMMARIZE_REASONS);
                    jiro.SubResults.Add(screen.Result);
                }
                if (this.EPDSSummarizeReference.IsTrue)
                {
                    KlassSimple screen = new KlassSimple(ELEM_EPDS_SUMMARIZE, CONST_EPDS_SUMMARIZE_REFERENCE);
                    jiro.SubResults.Add(screen.Result);
                }
                // Checked against null only, so an empty string is still saved.
                if (this.EPDSSummarizeReasonsText != null)
                {
                    StrSimple screen = new StrSimple(ELEM_EPDS_SUMMARIZE_REASONS_TEXT, this.EPDSSummarizeReasonsText);
                    jiro.SubResults.Add(screen.Result);
                }

                // Written unconditionally, after all other sub-results, carrying default(DateTime)
                // if Visitationsdato was never set.
                DateSimple visitationDate = new DateSimple(ELEM_VISITATIONSDATO, Visitationsdato);
                jiro.SubResults.Add(visitationDate.Result);

                // When there are changes the result is a one-element array, and setFromResult
                // reads index 0 of such an array.
                return new JournalInterventionResultObject[] { jiro };
            }
            else
            {
                // No changes yield an empty array, not null.
                return new JournalInterventionResultObject[] { };
            }
        }

        /// <summary>
        /// Reads only JIRO[0], so the array must hold at least one element with a non-null
        /// SubResults list. That list is sorted in place with InterventionResultSorter, which
        /// changes the order seen by anything else holding it. Each entry is then routed by
        /// ResultType to its group, and entries of any other type are skipped. Groups absent from
        /// the stored data keep their current values. hasChanges is cleared at the end.
        /// </summary>
        public override void setFromResult(JournalInterventionResultObject[] JIRO)
        {
            List<JournalInterventionResultObject> l = JIRO[0].SubResults;
            // Sorting comes before the loop because, when a group appears more than once, the
            // entry processed last sets that group's flags; the sorter's order therefore decides
            // which stored option a duplicated question ends up with.
            l.Sort(new InterventionResultSorter());
            foreach (JournalInterventionResultObject jiro in l)
            {
                // These are separate ifs, not else-ifs, but since the element codes differ each
                // entry still matches at most one block.
                if (jiro.ResultType == ELEM_EPDS_EDITION)
                {
                    KlassSimple screen = new KlassSimple(jiro);
                    string val = screen.KlassIdValue;
                    // Assigning a bool comparison sets every flag of the group: one true if the
                    // code matches, the rest false, and all three false if the stored id matches
                    // none. Example: CONST_EPDS_2ND_TIME gives 1st false, 2nd true, 3rd false.
                    this.EPDS1stTime = (val == CONST_EPDS_1ST_TIME);
                    this.EPDS2ndTime = (val == CONST_EPDS_2ND_TIME);
                    // EPDS3rdTime receives a plain bool, so after a reload it is true or false,
                    // never null.
                    this.EPDS3rdTime = (val == CONST_EPDS_3RD_TIME);
                }
                // General-info entries rewrite both born flags from a single class id.
                if (jiro.ResultType == ELEM_EPDS_GENERAL_INFO)
                {
                    KlassSimple screen = new KlassSimple(jiro);
                    string val = screen.KlassIdValue;
                    this.EPDSFirstBorn = (val == CONST_EPDS_FIRST_BORN);
                    this.EPDSSecondBorn = (val == CONST_EPDS_SECOND_BORN);
                }
                if (jiro.ResultType == ELEM_EPDS_MUM_AGE)
                {
                    IntegerSimple screen = new IntegerSimple(jiro);
                    // IntegerValue replaces the age outright; no range check is applied to either
                    // age.
                    this.EPDSMumAge = screen.IntegerValue;
                }
                if (jiro.ResultType == ELEM_EPDS_CHILD_AGE)
                {
                    IntegerSimple screen = new IntegerSimple(jiro);
                    this.EPDSChildAge = screen.IntegerValue;
                }
                // Each question block rebuilds all four of its flags from one stored class id, so
                // the score recomputes from that id alone.
                if (jiro.ResultType == ELEM_EPDS_1)
                {
                    KlassSimple screen = new KlassSimple(jiro);
                    string val = screen.KlassIdValue;
                    // A question-1 code sets exactly one of the four flags and clears the other
                    // three. Example: CONST_EPDS_1_LAUGH_NOT_AT_ALL makes EPDS1LaughScore 3.
                    this.EPDS1LaughAsBefore = (val == CONST_EPDS_1_LAUGH_AS_BEFORE);
                    this.EPDS1LaughNotAsBefore = (val == CONST_EPDS_1_LAUGH_NOT_AS_BEFORE);
                    this.EPDS1LaughNotAsUsual = (val == CONST_EPDS_1_LAUGH_NOT_AS_USUAL);
                    this.EPDS1LaughNotAtAll = (val == CONST_EPDS_1_LAUGH_NOT_AT_ALL);
                }
                if (jiro.ResultType == ELEM_EPDS_2)
                {
                    KlassSimple screen = new KlassSimple(jiro);
                    string val = screen.KlassIdValue;
                    this.EPDS2JoyAsBefore = (val == CONST_EPDS_2_JOY_AS_BEFORE);
                    this.EPDS2JoyNotAsBefore = (val == CONST_EPDS_2_JOY_NOT_AS_BEFORE);
                    this.EPDS2JoyNotAsUsual = (val == CONST_EPDS_2_JOY_NOT_AS_USUAL);
                    this.EPDS2JoyNotAtAll = (val == CONST_EPDS_2_JOY_NOT_AT_ALL);
                }
                if (jiro.ResultType == ELEM_EPDS_3)
                {
                    KlassSimple screen = new KlassSimple(jiro);
                    string val = screen.KlassIdValue;
                    // Question 3 uses the descending scale, so CONST_EPDS_3_BLAME_MOST_TIME read
                    // here makes EPDS3BlameScore 3.
                    this.EPDS3BlameMostTime = (val == CONST_EPDS_3_BLAME_MOST_TIME);
                    this.EPDS3BlameSomeTime = (val == CONST_EPDS_3_BLAME_SOME_TIME);
                    this.EPDS3BlameNotOften = (val == CONST_EPDS_3_BLAME_NOT_OFTEN);
                    this.EPDS3BlameNotAtAll = (val == CONST_EPDS_3_BLAME_NOT_AT_ALL);
                }
                if (jiro.ResultType == ELEM_EPDS_4)
                {
                    KlassSimple screen = new KlassSimple(jiro);
                    string val = screen.KlassIdValue;
                    // Question 4 uses the upward scale, so CONST_EPDS_4_WORRIED_OFTEN read here
                    // makes EPDS4WorriedScore 3.
                    this.EPDS4WorriedNotAtAll = (val == CONST_EPDS_4_WORRIED_NOT_AT_ALL);
                    this.EPDS4WorriedAlmostNever = (val == CONST_EPDS_4_WORRIED_ALMOST_NEVER);
                    this.EPDS4WorriedSomeTime = (val == CONST_EPDS_4_WORRIED_SOME_TIME);
                    this.EPDS4WorriedOften = (val == CONST_EPDS_4_WORRIED_OFTEN);
                }
                if (jiro.ResultType == ELEM_EPDS_5)
                {
                    KlassSimple screen = new KlassSimple(jiro);
                    string val = screen.KlassIdValue;
                    // Example: CONST_EPDS_5_PANIC_HARDLY_NEVER sets only EPDS5PanicHardlyNever,
                    // and EPDS5PanicScore becomes 1.
                    this.EPDS5PanicOften = (val == CONST_EPDS_5_PANIC_OFTEN);
                    this.EPDS5PanicSomeTime = (val == CONST_EPDS_5_PANIC_SOME_TIME);
                    this.EPDS5PanicHardlyNever = (val == CONST_EPDS_5_PANIC_HARDLY_NEVER);
                    this.EPDS5PanicNotAtAll = (val == CONST_EPDS_5_PANIC_NOT_AT_ALL);
                }
                if (jiro.ResultType == ELEM_EPDS_6)
                {
                    KlassSimple screen = new KlassSimple(jiro);
                    string val = screen.KlassIdValue;
                    // Example: CONST_EPDS_6_TOO_MUCH_MOST_AS_USUALLY sets only
                    // EPDS6TooMuchMostAsUsual, scoring 1.
                    this.EPDS6TooMuchMostOfTime = (val == CONST_EPDS_6_TOO_MUCH_MOST_OF_TIME);
                    this.EPDS6TooMuchSomeTime = (val == CONST_EPDS_6_TOO_MUCH_SOME_TIME);
                    this.EPDS6TooMuchMostAsUsual = (val == CONST_EPDS_6_TOO_MUCH_MOST_AS_USUALLY);
                    this.EPDS6TooMuchAsUsual = (val == CONST_EPDS_6_TOO_MUCH_AS_USUALLY);
                }
                if (jiro.ResultType == ELEM_EPDS_7)
                {
                    KlassSimple screen = new KlassSimple(jiro);
                    string val = screen.KlassIdValue;
                    // Example: CONST_EPDS_7_SLEEP_PROBLEM_YES_SOMETIME sets
                    // EPDS7SleepproblemYesSometime, scoring 2.
                    this.EPDS7SleepProblemYesVery = (val == CONST_EPDS_7_SLEEP_PROBLEM_YES_VERY);
                    this.EPDS7SleepproblemYesSometime = (val == CONST_EPDS_7_SLEEP_PROBLEM_YES_SOMETIME);
                    this.EPDS7SleepProblemHardlyAny = (val == CONST_EPDS_7_SLEEP_PROBLEM_HARDLY_ANY);
                    this.EPDS7SleepProblemNotAtAll = (val == CONST_EPDS_7_SLEEP_PROBLEM_NOT_AT_ALL);
                }
                if (jiro.ResultType == ELEM_EPDS_8)
                {
                    KlassSimple screen = new KlassSimple(jiro);
                    string val = screen.KlassIdValue;
                    // Example: CONST_EPDS_8_SAD_OFTEN read here gives EPDS8SadScore 2.
                    this.EPDS8SadMostOfTime = (val == CONST_EPDS_8_SAD_MOST_OF_TIME);
                    this.EPDS8SadOften = (val == CONST_EPDS_8_SAD_OFTEN);
                    this.EPDS8SadSometime = (val == CONST_EPDS_8_SAD_SOMETIME);
                    this.EPDS8SadNotAtAll = (val == CONST_EPDS_8_SAD_NOT_AT_ALL);
                }
                if (jiro.ResultType == ELEM_EPDS_9)
                {
                    KlassSimple screen = new KlassSimple(jiro);
                    string val = screen.KlassIdValue;
                    this.EPDS9UnhappyMostTime = (val == CONST_EPDS_9_UNHAPPY_MOST_TIME);
                    this.EPDS9UnhappyOften = (val == CONST_EPDS_9_UNHAPPY_OFTEN);
                    this.EPDS9UnhappySometime = (val == CONST_EPDS_9_UNHAPPY_SOMETIME);
                    this.EPDS9UnhappyNotAtAll = (val == CONST_EPDS_9_UNHAPPY_NOT_AT_ALL);
                }
                if (jiro.ResultType == ELEM_EPDS_10)
                {
                    KlassSimple screen = new KlassSimple(jiro);
                    string val = screen.KlassIdValue;
                    // After a reload, each question group that was read holds at most one true
                    // flag, so its score matches the last stored option processed for it.
                    this.EPDS10DamageOften = (val == CONST_EPDS_10_DAMAGE_OFTEN);
                    this.EPDS10DamageSometime = (val == CONST_EPDS_10_DAMAGE_SOMETIME);
                    this.EPDS10DamageAlmostnever = (val == CONST_EPDS_10_DAMAGE_ALMOST_NEVER);
                    this.EPDS10DamageNever = (val == CONST_EPDS_10_DAMAGE_NEVER);
                }
                if (jiro.ResultType == ELEM_EPDS_SUMMARIZE)
                {
                    KlassSimple screen = new KlassSimple(jiro);
                    string val = screen.KlassIdValue;
                    // Each summary entry sets its own flag and keeps flags already set by an
                    // earlier entry, so several stored flags all stay true after a reload.
                    this.EPDSSummarizeNoFillIn = (val == CONST_EPDS_SUMMARIZE_NO_FILL_IN) || this.EPDSSummarizeNoFillIn.IsTrue;
                    this.EPDSSummarizeReasons = (val == CONST_EPDS_SUMMARIZE_REASONS) || this.EPDSSummarizeReasons.IsTrue;
                    this.EPDSSummarizeReference = (val == CONST_EPDS_SUMMARIZE_REFERENCE) || this.EPDSSummarizeReference.IsTrue;
                }
                if (jiro.ResultType == ELEM_EPDS_SUMMARIZE_REASONS_TEXT)
                {
                    StrSimple screen = new StrSimple(jiro);
                    // StringValue replaces the text; if no text entry is stored, any text already
                    // held stays.
                    this.EPDSSummarizeReasonsText = screen.StringValue;
                }
                if (jiro.ResultType == ELEM_VISITATIONSDATO)
                {
                    DateSimple screen = new DateSimple(jiro);
                    // Without a stored date entry, Visitationsdato keeps its current value.
                    this.Visitationsdato = screen.DateValue;
                }
            }
            // Cleared after loading so the values just read count as unchanged;
            // getJournalInterventionResults then returns an empty array until hasChanges is set
            // again.
            hasChanges = false;
        }

        /// <summary>
        /// Same precedence as SchemaTitle: third edition first, then second, then first, and null
        /// when no edition flag is true. Example: EPDS1stTime and EPDS2ndTime both true give
        /// EPDS_2.
        /// </summary>
        public enmEPDSSchemaType? EPDSSchemaType
        {
            get
            {
                if (EPDS3rdTime.HasValue && EPDS3rdTime.Value == true)
                    return enmEPDSSchemaType.EPDS_3;
                if (!EPDS2ndTime.IsNull && EPDS2ndTime.Value == true)
                    return enmEPDSSchemaType.EPDS_2;
                if (!EPDS1stTime.IsNull && EPDS1stTime.Value == true)
                    return enmEPDSSchemaType.EPDS_1;
                return null;
            }
        }
    }

}
