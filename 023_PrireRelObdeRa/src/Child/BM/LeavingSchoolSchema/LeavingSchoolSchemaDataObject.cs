/*
 * Holds the answers of one journal schema as typed properties, each tagged with an SKSCode
 * attribute that names one of the private code constants, so every value sits next to its code.
 * Apart from the examination date and grade, the answers fall into seven sections: physical
 * well-being, sleep, diet, well-being, sexual behaviour, addictions and mental health. Each
 * section has the same shape: a nullable reason for no answer, a set of boolean findings, a
 * comments string and a referred flag. GetResultType hands the result-type constant to the base
 * class. The two documentation properties read the inherited Header and throw when it is absent.
 */
using System;

using PrireRel.Journal;

namespace PrireRel.ObdeRa.Child.BM.LeavingSchoolSchema
{
    public class LeavingSchoolSchemaDataObject : JournalSchemaDataObject
    {
        /// <summary>
        /// Every element and value code in this class starts with these same characters; a new code
        /// added to the schema should follow that pattern.
        /// </summary>
        private const string RESULT_TYPE = "TMSAY";

        /// <summary>
        /// Constants are grouped by section, not by numeric order; codes within a section are not
        /// always consecutive, e.g. the diet body-image code lies far above the other diet codes.
        /// </summary>
        private const string ELEM_EXAMINATION_DATE = "TMSAYA001";

        private const string ELEM_CLASS_LEVEL = "TMSAYA002";

        private const string ELEM_PHYSICAL_WELL_BEING_EXAMINATION = "TMSAYA012";
        private const string ELEM_PHYSICAL_WELL_BEING_HEADACHE = "TMSAYA013";
        private const string ELEM_PHYSICAL_WELL_BEING_SKIN = "TMSAYA014";
        private const string ELEM_PHYSICAL_WELL_BEING_PERIOD = "TMSAYA015";
        private const string ELEM_PHYSICAL_WELL_BEING_STOMACK = "TMSAYA016";
        private const string ELEM_PHYSICAL_WELL_BEING_PUPERTY = "TMSAYA017";
        private const string ELEM_PHYSICAL_WELL_BEING_OTHER = "TMSAYA018";
        private const string ELEM_PHYSICAL_WELL_BEING_COMMENTS = "TMSAYA019";
        private const string ELEM_PHYSICAL_WELL_BEING_REFERRED = "TMSAYA020";

        private const string ELEM_SLEEP_EXAMINATION = "TMSAYA021";
        private const string ELEM_SLEEP_NOT_RESTED = "TMSAYA022";
        private const string ELEM_SLEEP_TIRED = "TMSAYA023";
        private const string ELEM_SLEEP_OTHER = "TMSAYA024";
        private const string ELEM_SLEEP_COMMENTS = "TMSAYA025";
        private const string ELEM_SLEEP_REFERRED = "TMSAYA026";

        private const string ELEM_DIET_EXAMINATION = "TMSAYA027";
        private const string ELEM_DIET_SKIPS_MEALS = "TMSAYA028";
        private const string ELEM_DIET_WEIGHT_CHANGE = "TMSAYA029";
        private const string ELEM_DIET_INACTIVITY = "TMSAYA030";
        private const string ELEM_DIET_UNHEALTHY = "TMSAYA031";
        private const string ELEM_DIET_EATING_DISSORDER = "TMSAYA032";
        private const string ELEM_DIET_EXCESSIVE_EXERCISE = "TMSAYA033";
        private const string ELEM_DIET_OTHER = "TMSAYA034";
        private const string ELEM_DIET_COMMENTS = "TMSAYA035";
        private const string ELEM_DIET_REFERRED = "TMSAYA036";
        private const string ELEM_DIET_BODY_IMAGE = "TMSAYA093";

        private const string ELEM_WELL_BEING_EXAMINATION = "TMSAYA005";
        private const string ELEM_WELL_BEING_HOME = "TMSAYA006";
        private const string ELEM_WELL_BEING_COMPARED_TO_OTHERS = "TMSAYA007";
        private const string ELEM_WELL_BEING_SCHOOL = "TMSAYA008";
        private const string ELEM_WELL_BEING_OTHER = "TMSAYA009";
        private const string ELEM_WELL_BEING_COMMENTS = "TMSAYA010";
        private const string ELEM_WELL_BEING_REFERRED = "TMSAYA011";
        private const string ELEM_WELL_BEING_EXPOSED_TO_VIOLENCE = "TMSAYA094";
        private const string ELEM_WELL_BEING_PERFORMS_VIOLENCE = "TMSAYA095";

        private const string ELEM_SEXUAL_BEHAVIOUR_EXAMINATION = "TMSAYA040";
        private const string ELEM_SEXUAL_BEHAVIOUR_KNOWLEDGE = "TMSAYA041";
        private const string ELEM_SEXUAL_BEHAVIOUR_PRESSURE = "TMSAYA042";
        private const string ELEM_SEXUAL_BEHAVIOUR_RISK_BEHAVIOUR = "TMSAYA043";
        private const string ELEM_SEXUAL_BEHAVIOUR_OTHER = "TMSAYA044";
        private const string ELEM_SEXUAL_BEHAVIOUR_COMMENTS = "TMSAYA045";
        private const string ELEM_SEXUAL_BEHAVIOUR_REFERRED = "TMSAYA046";
        private const string ELEM_SEXUAL_BEHAVIOUR_PERFORMS_PRESSURE = "TMSAYA096";

        /// <summary>
        /// The order of these constants does not matter to the properties, because each property
        /// picks its constant by name in its attribute.
        /// </summary>
        private const string ELEM_ADDICTIONS_TOBACCO = "TMSAYA097";
        private const string ELEM_ADDICTIONS_ALCOHOL = "TMSAYA098";
        private const string ELEM_ADDICTIONS_OTHER_DRUGS = "TMSAYA099";
        private const string ELEM_ADDICTIONS_EXAMINATION = "TMSAYA100";
        private const string ELEM_ADDICTIONS_COMMENTS = "TMSAYA101";
        private const string ELEM_ADDICTIONS_REFERRED = "TMSAYA102";


        private const string ELEM_MENTAL_HEALTH_EXAMINATION = "TMSAYA056";
        private const string ELEM_MENTAL_HEALTH_BEHAVIOURAL_PROBLEMS = "TMSAYA057";
        private const string ELEM_MENTAL_HEALTH_STRESS = "TMSAYA058";
        private const string ELEM_MENTAL_HEALTH_VULNERABILITY = "TMSAYA059";
        private const string ELEM_MENTAL_HEALTH_LIFE = "TMSAYA060";
        private const string ELEM_MENTAL_HEALTH_MENTAL_DISEASE = "TMSAYA061";
        private const string ELEM_MENTAL_HEALTH_DEPRESSIVE_THOUGHTS = "TMSAYA062";
        private const string ELEM_MENTAL_HEALTH_ANXIETY = "TMSAYA063";
        private const string ELEM_MENTAL_HEALTH_OTHER = "TMSAYA064";
        private const string ELEM_MENTAL_HEALTH_COMMENTS = "TMSAYA065";
        private const string ELEM_MENTAL_HEALTH_REFERRED = "TMSAYA066";
        private const string ELEM_MENTAL_HEALTH_BULLY = "TMSAYA103";
        private const string ELEM_MENTAL_HEALTH_NOBODY_TO_TALK_TO = "TMSAYA104";
        private const string ELEM_MENTAL_HEALTH_HARM_SELF = "TMSAYA105";

        /// <summary>
        /// Returns the fixed result-type constant, the same for every instance of this schema.
        /// </summary>
        protected override string GetResultType()
        {
            return RESULT_TYPE;
        }

        /// <summary>
        /// Returns the same title on every read; it has no setter and no SKSCode attribute, so it
        /// is not one of the coded answers.
        /// </summary>
        public string SchemaTitel => "Udskoling";

        /// <summary>
        /// Reads the documented date from the inherited Header; a header must be attached first,
        /// because a null Header raises a plain Exception instead of returning a default date.
        /// </summary>
        public DateTime Documented
        {
            get
            {
                if (Header == null)
                {
                    throw new Exception("The LeavingSchool Schema selected does not have a header associated.");
                }
                return Header.DocumentedDate;
            }
        }
        /// <summary>
        /// Uses the same null check and exception as Documented, and returns the int DocumentedBy
        /// value from Header.
        /// </summary>
        public int DocumentedBy
        {
            get
            {
                if (Header == null)
                {
                    throw new Exception("The LeavingSchool Schema selected does not have a header associated.");
                }
                return Header.DocumentedBy;
            }
        }

        #region SKS

        #region Generic 

        /// <summary>
        /// Value codes for the two grade levels; each is attached to one Grades member through
        /// SKSCode, so each member maps to one code.
        /// </summary>
        private const string RESULT_EIGHTH_GRADE = "TMSAYB001A";
        private const string RESULT_NINTH_GRADE = "TMSAYB001B";
        /// <summary>
        /// EighthGrade is the member with value 0, so a Grade property that is never assigned reads
        /// as EighthGrade, not as "unknown".
        /// </summary>
        public enum Grades
        {
            [SKSCode(RESULT_EIGHTH_GRADE)]
            EighthGrade,
            [SKSCode(RESULT_NINTH_GRADE)]
            NinthGrade
        }

        /// <summary>
        /// Value codes for the two no-answer reasons, bound one-to-one to the NoAnswerReasons
        /// members below.
        /// </summary>
        private const string RESULT_NO_COMMENTS = "TMSAYB002A";
        private const string RESULT_NOT_DISCUSSED = "TMSAYB002B";
        /// <summary>
        /// Reasons a section was left unanswered; every section's no-answer property is a nullable
        /// of this type, and null means no reason was recorded.
        /// </summary>
        public enum NoAnswerReasons
        {
            [SKSCode(RESULT_NO_COMMENTS)]
            NoComments,

            [SKSCode(RESULT_NOT_DISCUSSED)]
            NotDiscussed
        }

        /// <summary>
        /// Not nullable: an examination date that is never set reads as DateTime.MinValue, not
        /// null.
        /// </summary>
        [SKSCode(ELEM_EXAMINATION_DATE)]
        public DateTime ExaminationDate { get; set; }

        /// <summary>
        /// Grade holds one of the two members above; see the note on Grades for its default.
        /// </summary>
        [SKSCode(ELEM_CLASS_LEVEL)]
        public Grades Grade { get; set; }

        #endregion

        #region Physical well-being

        /// <summary>
        /// Null here means no no-answer reason was given for the section. When never set, the
        /// booleans below read false and the comments string reads null.
        /// </summary>
        [SKSCode(ELEM_PHYSICAL_WELL_BEING_EXAMINATION)]
        public NoAnswerReasons? PhysicalWellBeingNoAnswerReason { get; set; }

        [SKSCode(ELEM_PHYSICAL_WELL_BEING_HEADACHE)]
        public bool PhysicalWellBeingHeadache { get; set; }

        [SKSCode(ELEM_PHYSICAL_WELL_BEING_SKIN)]
        public bool PhysicalWellBeingSkin { get; set; }

        [SKSCode(ELEM_PHYSICAL_WELL_BEING_PERIOD)]
        public bool PhysicalWellBeingPeriod { get; set; }

        [SKSCode(ELEM_PHYSICAL_WELL_BEING_STOMACK)]
        public bool PhysicalWellBeingStomack { get; set; }

        [SKSCode(ELEM_PHYSICAL_WELL_BEING_PUPERTY)]
        public bool PhysicalWellBeingPuperty { get; set; }

        [SKSCode(ELEM_PHYSICAL_WELL_BEING_OTHER)]
        public bool PhysicalWellBeingOther { get; set; }

        /// <summary>
        /// Free text for the section; it stays null when never assigned, so readers must handle
        /// null as well as empty.
        /// </summary>
        [SKSCode(ELEM_PHYSICAL_WELL_BEING_COMMENTS)]
        public string PhysicalWellBeingComments { get; set; }

        /// <summary>
        /// Referred is kept apart from the findings; a section can be referred with no finding
        /// ticked.
        /// </summary>
        [SKSCode(ELEM_PHYSICAL_WELL_BEING_REFERRED)]
        public bool PhysicalWellBeingReferred { get; set; }
        #endregion

        #region Sleep
        /// <summary>
        /// Sleep follows the physical well-being pattern: reason, three findings including other,
        /// comments, referred flag.
        /// </summary>
        [SKSCode(ELEM_SLEEP_EXAMINATION)]
        public NoAnswerReasons? SleepNoAnswerReason { get; set; }

        [SKSCode(ELEM_SLEEP_NOT_RESTED)]
        public bool SleepNotRested { get; set; }

        [SKSCode(ELEM_SLEEP_TIRED)]
        public bool SleepTired { get; set; }

        [SKSCode(ELEM_SLEEP_OTHER)]
        public bool SleepOther { get; set; }

        [SKSCode(ELEM_SLEEP_COMMENTS)]
        public string SleepComments { get; set; }

        [SKSCode(ELEM_SLEEP_REFERRED)]
        public bool SleepReferred { get; set; }
        #endregion

        #region Diet

        /// <summary>
        /// Diet has the most findings after mental health; body image belongs here even though its
        /// code lies outside the run used by the other diet elements.
        /// </summary>
        [SKSCode(ELEM_DIET_EXAMINATION)]
        public NoAnswerReasons? DietNoAnswerReason { get; set; }

        [SKSCode(ELEM_DIET_SKIPS_MEALS)]
        public bool DietSkipsMeals { get; set; }

        [SKSCode(ELEM_DIET_WEIGHT_CHANGE)]
        public bool DietWeightChange { get; set; }

        [SKSCode(ELEM_DIET_INACTIVITY)]
        public bool DietInactivity { get; set; }

        [SKSCode(ELEM_DIET_UNHEALTHY)]
        public bool DietUnhealthy { get; set; }

        [SKSCode(ELEM_DIET_EATING_DISSORDER)]
        public bool DietEatingDisorder { get; set; }

        [SKSCode(ELEM_DIET_EXCESSIVE_EXERCISE)]
        public bool DietExcessiveExercise { get; set; }

        [SKSCode(ELEM_DIET_OTHER)]
        public bool DietOther { get; set; }

        [SKSCode(ELEM_DIET_COMMENTS)]
        public string DietComments { get; set; }

        [SKSCode(ELEM_DIET_REFERRED)]
        public bool DietReferred { get; set; }

        [SKSCode(ELEM_DIET_BODY_IMAGE)]
        public bool DietBodyImage { get; set; }

        #endregion Diet

        #region Well-being

        /// <summary>
        /// The two violence findings at the end of this section carry codes from the same higher
        /// range as the diet body-image code.
        /// </summary>
        [SKSCode(ELEM_WELL_BEING_EXAMINATION)]
        public NoAnswerReasons? WellBeingNoAnswerReason { get; set; }

        [SKSCode(ELEM_WELL_BEING_HOME)]
        public bool WellBeingHome { get; set; }

        [SKSCode(ELEM_WELL_BEING_COMPARED_TO_OTHERS)]
        public bool WellBeingComparedToOthers { get; set; }

        [SKSCode(ELEM_WELL_BEING_SCHOOL)]
        public bool WellBeingSchool { get; set; }

        [SKSCode(ELEM_WELL_BEING_OTHER)]
        public bool WellBeingOther { get; set; }

        [SKSCode(ELEM_WELL_BEING_COMMENTS)]
        public string WellBeingComments { get; set; }

        [SKSCode(ELEM_WELL_BEING_REFERRED)]
        public bool WellBeingReferred { get; set; }

        [SKSCode(ELEM_WELL_BEING_EXPOSED_TO_VIOLENCE)]
        public bool WellBeingExposedToViolence { get; set; }

        [SKSCode(ELEM_WELL_BEING_PERFORMS_VIOLENCE)]
        public bool WellBeingPerformsViolence { get; set; }

        #endregion Well-being

        #region Sexual behaviour

        /// <summary>
        /// The pressure-performed finding at the end of this section also uses a code from the
        /// higher range.
        /// </summary>
        [SKSCode(ELEM_SEXUAL_BEHAVIOUR_EXAMINATION)]
        public NoAnswerReasons? SexualBehaviourNoAnswerReason { get; set; }

        [SKSCode(ELEM_SEXUAL_BEHAVIOUR_KNOWLEDGE)]
        public bool SexualBehaviourNoKnowledge { get; set; }

        [SKSCode(ELEM_SEXUAL_BEHAVIOUR_PRESSURE)]
        public bool SexualBehaviourPressure { get; set; }

        [SKSCode(ELEM_SEXUAL_BEHAVIOUR_RISK_BEHAVIOUR)]
        public bool SexualBehaviourRiskBehaviour { get; set; }

        [SKSCode(ELEM_SEXUAL_BEHAVIOUR_OTHER)]
        public bool SexualBehaviourOther { get; set; }

        [SKSCode(ELEM_SEXUAL_BEHAVIOUR_COMMENTS)]
        public string SexualBehaviourComments { get; set; }

        [SKSCode(ELEM_SEXUAL_BEHAVIOUR_REFERRED)]
        public bool SexualBehaviourReferred { get; set; }

        [SKSCode(ELEM_SEXUAL_BEHAVIOUR_PERFORMS_PRESSURE)]
        public bool SexualBehaviourPerformsPressure { get; set; }
        #endregion Sexual behaviour

        #region Addictions

        /// <summary>
        /// Unlike the other sections, addictions has no "other" finding: only tobacco, alcohol and
        /// other drugs, plus comments and referral.
        /// </summary>
        [SKSCode(ELEM_ADDICTIONS_EXAMINATION)]
        public NoAnswerReasons? AddictionsNoAnswerReason { get; set; }

        [SKSCode(ELEM_ADDICTIONS_TOBACCO)]
        public bool AddictionsTobacco { get; set; }

        [SKSCode(ELEM_ADDICTIONS_ALCOHOL)]
        public bool AddictionsAlcohol { get; set; }

        [SKSCode(ELEM_ADDICTIONS_OTHER_DRUGS)]
        public bool AddictionsOtherDrugs { get; set; }

        [SKSCode(ELEM_ADDICTIONS_COMMENTS)]
        public string AddictionsComments { get; set; }

        [SKSCode(ELEM_ADDICTIONS_REFERRED)]
        public bool AddictionsReferred { get; set; }

        #endregion Addictions

        #region Mental Health

        /// <summary>
        /// The largest section, with eleven boolean findings besides the referred flag.
        /// </summary>
        [SKSCode(ELEM_MENTAL_HEALTH_EXAMINATION)]
        public NoAnswerReasons? MentalHealthNoAnswerReason { get; set; }

        [SKSCode(ELEM_MENTAL_HEALTH_BEHAVIOURAL_PROBLEMS)]
        public bool MentalHealthBehaviouralProblems { get; set; }

        [SKSCode(ELEM_MENTAL_HEALTH_STRESS)]
        public bool MentalHealthStress { get; set; }

        [SKSCode(ELEM_MENTAL_HEALTH_VULNERABILITY)]
        public bool MentalHealthVulnerability { get; set; }

        [SKSCode(ELEM_MENTAL_HEALTH_LIFE)]
        public bool MentalHealthLife { get; set; }

        [SKSCode(ELEM_MENTAL_HEALTH_MENTAL_DISEASE)]
        public bool MentalHealthMentalDisease { get; set; }

        [SKSCode(ELEM_MENTAL_HEALTH_DEPRESSIVE_THOUGHTS)]
        public bool MentalHealthDepressiveThoughts { get; set; }

        [SKSCode(ELEM_MENTAL_HEALTH_ANXIETY)]
        public bool MentalHealthAnxiety { get; set; }

        [SKSCode(ELEM_MENTAL_HEALTH_OTHER)]
        public bool MentalHealthOther { get; set; }

        [SKSCode(ELEM_MENTAL_HEALTH_COMMENTS)]
        public string MentalHealthComments { get; set; }

        [SKSCode(ELEM_MENTAL_HEALTH_REFERRED)]
        public bool MentalHealthReferred { get; set; }

        /// <summary>
        /// Bully, nobody to talk to and harm self use the highest codes in the class, yet they are
        /// part of the mental-health section like the findings above.
        /// </summary>
        [SKSCode(ELEM_MENTAL_HEALTH_BULLY)]
        public bool MentalHealthBully { get; set; }

        [SKSCode(ELEM_MENTAL_HEALTH_NOBODY_TO_TALK_TO)]
        public bool MentalHealthNobodyToTalkTo { get; set; }

        [SKSCode(ELEM_MENTAL_HEALTH_HARM_SELF)]
        public bool MentalHealthHarmSelf { get; set; }

        #endregion 

        #endregion
    }

}
