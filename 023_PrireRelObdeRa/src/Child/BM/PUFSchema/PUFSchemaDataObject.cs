/*
 * Holds one PUF questionnaire: a visit date, twenty-eight yes/no questions kept as nullable
 * Answers, and a free-text comment. Each property is tagged with an SKSCode attribute naming its
 * element code under the TMSCB result type, and both Answers members carry their answer codes the
 * same way. Alongside the stored values it exposes read-only data derived from the inherited
 * Header and Course: the documentation date and author, and the child's Cpr, which is looked up
 * once and then cached.
 */
using System;
using System.Text;
using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.DL;

namespace PrireRel.ObdeRa.Child.BM.PUFSchema
{
    public class PUFSchemaDataObject : JournalSchemaDataObject
    {

        #region Private fields

        /// <summary>
        /// Root result type; every element and answer code below extends it.
        /// </summary>
        private const string RESULT_TYPE = "TMSCB";
        /// <summary>
        /// Common prefix of the element codes, which run from 001 for the visit date to 030 for the
        /// comment.
        /// </summary>
        private const string PREFIX_RESULTS = "TMSCBA";
        private const string ELEM_PUF_VISITATION_DATE = "TMSCBA001";
        private const string ELEM_PUF_QUESTION_SLEEP_STEADY = "TMSCBA002";
        private const string ELEM_PUF_QUESTION_SLEEP_IN = "TMSCBA003";
        private const string ELEM_PUF_QUESTION_SLEEP_CONNECTED = "TMSCBA004";
        private const string ELEM_PUF_QUESTION_FOOD_APPETITE = "TMSCBA005";
        private const string ELEM_PUF_QUESTION_FOOD_SMALL = "TMSCBA006";
        private const string ELEM_PUF_QUESTION_FOOD_REJECT = "TMSCBA007";
        private const string ELEM_PUF_QUESTION_FOOD_THROWS_UP = "TMSCBA008";
        private const string ELEM_PUF_QUESTION_EMOTION_HAPPY = "TMSCBA009";
        private const string ELEM_PUF_QUESTION_EMOTION_ANNOYED = "TMSCBA010";
        private const string ELEM_PUF_QUESTION_EMOTION_CRIES = "TMSCBA011";
        private const string ELEM_PUF_QUESTION_EMOTION_TONED_DOWN = "TMSCBA012";
        private const string ELEM_PUF_QUESTION_CURIOUS_EXPLORE = "TMSCBA013";
        private const string ELEM_PUF_QUESTION_ATTENTION_FOCUS = "TMSCBA014";
        private const string ELEM_PUF_QUESTION_ATTENTION_LOCK = "TMSCBA015";
        private const string ELEM_PUF_QUESTION_ATTENTION_DISTURBED = "TMSCBA016";
        private const string ELEM_PUF_QUESTION_MOTOR_DEVELOPMENT = "TMSCBA017";
        private const string ELEM_PUF_QUESTION_MOTOR_LOW_ACTIVITY = "TMSCBA018";
        private const string ELEM_PUF_QUESTION_MOTOR_EXTENDED_ACTIVITY = "TMSCBA019";
        private const string ELEM_PUF_QUESTION_MOTOR_IMPULSIVE = "TMSCBA020";
        private const string ELEM_PUF_QUESTION_COMMUNICATION_EYE = "TMSCBA021";
        private const string ELEM_PUF_QUESTION_COMMUNICATION_SMILE = "TMSCBA022";
        private const string ELEM_PUF_QUESTION_COMMUNICATION_INTEREST = "TMSCBA023";
        private const string ELEM_PUF_QUESTION_COMMUNICATION_MUTUAL = "TMSCBA024";
        private const string ELEM_PUF_QUESTION_COMMUNICATION_TOGETHER = "TMSCBA025";
        private const string ELEM_PUF_QUESTION_COMMUNICATION_BODY = "TMSCBA026";
        private const string ELEM_PUF_QUESTION_COMMUNICATION_SELECTIVE = "TMSCBA027";
        private const string ELEM_PUF_QUESTION_LANGUAGE_UNDERSTANDING = "TMSCBA028";
        private const string ELEM_PUF_QUESTION_LANGUAGE_EXPRESSION = "TMSCBA029";
        private const string ELEM_PUF_COMMENT = "TMSCBA030";

        /// <summary>
        /// Answer codes share this prefix. The two public constants are referenced by the
        /// attributes on the Answers members.
        /// </summary>
        private const string PREFIX_ENUM = "TMSCBB";
        public const string CONST_PUF_ANSWER_YES = "TMSCBB001A";
        public const string CONST_PUF_ANSWER_NO = "TMSCBB001B";

        #endregion

        public PUFSchemaDataObject()
        {
        }

        public bool HasNotBeenSaved { get; set; }

        protected override string GetResultType()
        {
            return RESULT_TYPE;
        }

        /// <summary>
        /// Not tagged with SKSCode and not computed in this class. PUFSchemaBusinessManager copies
        /// it into the continuation note under the deviating-answers heading.
        /// </summary>
        public string ListOfNotNormalAnswers;

        /// <summary>
        /// Plain field defaulting to false, so unless something sets it the continuation note takes
        /// its short form.
        /// </summary>
        public bool IsAnyQuestionAnsweredANotNormalAnswer;


        /// <summary>
        /// Stays DateTime.MinValue until set.
        /// </summary>
        [SKSCode(ELEM_PUF_VISITATION_DATE)]
        public DateTime Visitationsdato { get; set; }

        /// <summary>
        /// Null means the question was not answered, which is distinct from Answers.No; the same
        /// holds for every question property below.
        /// </summary>
        [SKSCode(ELEM_PUF_QUESTION_SLEEP_STEADY)]
        public Answers? SleepSteady { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_SLEEP_IN)]
        public Answers? SleepIn { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_SLEEP_CONNECTED)]
        public Answers? SleepConnected { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_FOOD_APPETITE)]
        public Answers? FoodAppetite { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_FOOD_SMALL)]
        public Answers? FoodSmall { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_FOOD_REJECT)]
        public Answers? FoodReject { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_FOOD_THROWS_UP)]
        public Answers? FoodThrowsUp { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_EMOTION_HAPPY)]
        public Answers? EmotionHappy { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_EMOTION_ANNOYED)]
        public Answers? EmotionAnnoyed { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_EMOTION_CRIES)]
        public Answers? EmotionCries { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_EMOTION_TONED_DOWN)]
        public Answers? EmotionTonedDown { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_CURIOUS_EXPLORE)]
        public Answers? CuriousExplore { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_ATTENTION_FOCUS)]
        public Answers? AttentionFocus { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_ATTENTION_LOCK)]
        public Answers? AttentionLock { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_ATTENTION_DISTURBED)]
        public Answers? AttentionDisturbed { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_MOTOR_DEVELOPMENT)]
        public Answers? MotorDevelopment { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_MOTOR_LOW_ACTIVITY)]
        public Answers? MotorLowActivity { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_MOTOR_EXTENDED_ACTIVITY)]
        public Answers? MotorExtendedActivity { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_MOTOR_IMPULSIVE)]
        public Answers? MotorImpulsive { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_COMMUNICATION_EYE)]
        public Answers? CommunicationEye { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_COMMUNICATION_SMILE)]
        public Answers? CommunicationSmile { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_COMMUNICATION_INTEREST)]
        public Answers? CommunicationInterest { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_COMMUNICATION_MUTUAL)]
        public Answers? CommunicationMutual { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_COMMUNICATION_TOGETHER)]
        public Answers? CommunicationTogether { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_COMMUNICATION_BODY)]
        public Answers? CommunicationBody { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_COMMUNICATION_SELECTIVE)]
        public Answers? CommunicationSelective { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_LANGUAGE_UNDERSTANDING)]
        public Answers? LanguageUnderstanding { get; set; }

        [SKSCode(ELEM_PUF_QUESTION_LANGUAGE_EXPRESSION)]
        public Answers? LanguageExpression { get; set; }

        /// <summary>
        /// Free text that ends the continuation note, after the Handling/overvejelser heading, when
        /// any answer deviates.
        /// </summary>
        [SKSCode(ELEM_PUF_COMMENT)]
        public string Comment { get; set; }

        /// <summary>
        /// Always "PUF"; the StringBuilder adds nothing beyond that literal.
        /// </summary>
        public string SchemaTitle
        {
            get
            {
                StringBuilder sb = new StringBuilder("PUF");
                return sb.ToString();
            }
        }

        /// <summary>
        /// Throws a plain Exception when no Header is attached instead of returning a default, so
        /// callers must check Header or catch.
        /// </summary>
        public DateTime Documented
        {
            get
            {
                if (Header == null)
                {
                    throw new Exception("The PUF schema selected does not have a header associated.");
                }
                return Header.DocumentedDate;
            }
        }

        /// <summary>
        /// Same Header check as Documented; the author value is returned through its ToString.
        /// </summary>
        public string DocumentedBy
        {
            get
            {
                if (Header == null)
                {
                    throw new Exception("The PUF schema selected does not have a header associated.");
                }
                return Header.DocumentedBy.ToString();
            }
        }


        /// <summary>
        /// Cache for Cpr. The flag records that a lookup was completed, so a child that is not
        /// found is cached as null rather than looked up again.
        /// </summary>
        private bool cprFetched = false;
        private string cpr=null;

        public string Cpr
        {
            get
            {
                // The lookup goes from the course's journal entry to its PatientId and then to the
                // child record. The flag is set only after the child fetch returns, so a missing
                // course, which throws, leaves it unset and the next access tries again.
                if (!cprFetched)
                {
                    JournalEntryObject journalEntryObject = Course.getJournalEntryObject();
                    if (journalEntryObject == null)
                    {
                        throw new Exception(
                            "The PUF schema selected is not associated with a course.");
                    }
                    // The patient id is passed as a string key, and the returned object is cast to
                    // ChildObject, which throws if another type comes back.
                    ChildObject child = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(journalEntryObject.PatientId.ToString());
                    cprFetched = true;
                    if (child != null)
                    {
                        cpr = child.CprMassaged;
                    } else {
                        cpr = null;
                    }
                }
                return cpr;
            }
        }

        /// <summary>
        /// Declaration order makes No the enum's default value 0 and Yes 1. Each member's SKSCode
        /// attribute names its answer code.
        /// </summary>
        public enum Answers
        {
            [SKSCode(CONST_PUF_ANSWER_NO)]
            No,
            [SKSCode(CONST_PUF_ANSWER_YES)]
            Yes
        }
    }
}
