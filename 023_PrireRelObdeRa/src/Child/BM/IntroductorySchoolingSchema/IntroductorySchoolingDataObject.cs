/*
 * Holds one form's answers as tri-state checkbox flags, a few integers and three dates, grouped
 * into tactile sensing, language observation and two motor examinations, and converts them to and
 * from the journal's generic result tree. getJournalInterventionResults runs only when the base
 * hasChanges flag is set. It walks the properties in a fixed order and returns one top-level
 * result of type RESULT_TYPE, whose SubResults each pair an element code with a class code,
 * integer, binary or date value. setFromResult reads the first result of an array, sorts its
 * SubResults, dispatches each one by element code back onto a property, and then clears
 * hasChanges. The header properties read either the base Header or a creation header supplied
 * through a write-only setter, and throw when the header they need is missing.
 */
using System;
using System.Collections.Generic;
using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;


using PrireRel.Data;

using System.Windows.Forms;

using NullableTypes;

namespace PrireRel.ObdeRa.Child.BM.IntroductorySchoolingSchema
{
    /// <summary>
    /// A schema data object whose persisted form is built entirely from the code constants below.
    /// Saving and loading must agree on every element and class code, so a code renamed on one side
    /// only stops that answer from surviving a round trip.
    /// </summary>
    public class IntroductorySchoolingDataObject :
        JournalSchemaDataObject, IJournalSchemaInfo
    {
        /// <summary>
        /// Code stamped on the single top-level result built by getJournalInterventionResults and
        /// returned by GetResultType. Every element and class code below begins with the same text,
        /// the element codes continuing with A and the class codes with B.
        /// </summary>
        private const string RESULT_TYPE = "TMSAN";

        /// <summary>
        /// Element codes. Each one becomes the ResultType of a subresult and is the key
        /// setFromResult branches on. Several sections put many checkboxes under one element and
        /// tell them apart by the class code carried in the value, so one element code can occur
        /// several times in a single result.
        /// </summary>
        private const string ELEM_VISITATIONDATE = "TMSANA001";

        /// <summary>
        /// The tactile grade element carries the zero-grade, first-grade, individual and group
        /// codes. The plain tactile element carries the observation codes, and the tactile group
        /// count, declared last with the highest number, carries an integer.
        /// </summary>
        private const string ELEM_TACTILE_SENSING_GRADE = "TMSANA002";
        private const string ELEM_TACTILE_SENSING = "TMSANA003";
        private const string ELEM_TACTILE_SENSING_REFERRAL = "TMSANA004";
        private const string ELEM_LANGUGAGE_OBSERVATION = "TMSANA005";
        private const string ELEM_LANGUGAGE_OBSERVATION_REFERRAL = "TMSANA006";
        /// <summary>
        /// Each motor examination has its own date, grade, group count, examination, referral and
        /// other-grade elements. A code's element decides which examination it belongs to, because
        /// the class codes are shared between the two.
        /// </summary>
        private const string ELEM_MOTOR_FUNCTION_1_VISITATION_DATE = "TMSANA007";
        private const string ELEM_MOTOR_FUNCTION_1_GRADE = "TMSANA008";
        private const string ELEM_MOTOR_FUNCTION_1_GROUP_COUNT = "TMSANA009";
        private const string ELEM_MOTOR_FUNCTION_1_EXAMINATION = "TMSANA010";
        private const string ELEM_MOTOR_FUNCTION_1_REFERRAL = "TMSANA011";
        private const string ELEM_MOTOR_FUNCTION_2_VISITATION_DATE = "TMSANA012";
        private const string ELEM_MOTOR_FUNCTION_2_GRADE = "TMSANA013";
        private const string ELEM_MOTOR_FUNCTION_2_GROUP_COUNT = "TMSANA014";
        private const string ELEM_MOTOR_FUNCTION_2_EXAMINATION = "TMSANA015";
        private const string ELEM_MOTOR_FUNCTION_2_REFERRAL = "TMSANA016";
        private const string ELEM_MOTOR_FUNCTION_1_OTHERGRADE = "TMSANA017";
        private const string ELEM_MOTOR_FUNCTION_2_OTHERGRADE = "TMSANA018";
        private const string ELEM_TACTILE_SENSING_GROUP_COUNT = "TMSANA019";

        /// <summary>
        /// Class codes, stored as the value of a class subresult. They only mean something together
        /// with the element code they are paired with, which is why the same text can serve in more
        /// than one section.
        /// </summary>
        private const string CONST_TACTILE_SENSING_ZERO_GRADE = "TMSANB001A";
        private const string CONST_TACTILE_SENSING_FIRST_GRADE = "TMSANB001B";
        private const string CONST_TACTILE_SENSING_INDIVIDUAL = "TMSANB001C";
        private const string CONST_TACTILE_SENSING_GROUP = "TMSANB001D";
        private const string CONST_TACTILE_SENSING_NO_COMMENTS = "TMSANB002A";
        private const string CONST_TACTILE_SENSING_NOT_COMPLETED = "TMSANB002B";
        private const string CONST_TACTILE_SENSING_1_POINT_CONTACT = "TMSANB002C";
        private const string CONST_TACTILE_SENSING_2_POINT_CONTACT = "TMSANB002D";
        private const string CONST_TACTILE_SENSING_SHAPE_CONTACT = "TMSANB002E";
        /// <summary>
        /// Language class codes skip the letter D in their sequence. Only these five are written
        /// and recognised.
        /// </summary>
        private const string CONST_LANGUAGE_NO_COMMENTS = "TMSANB003A";
        private const string CONST_LANGUAGE_NOT_OBSERVED = "TMSANB003B";
        private const string CONST_LANGUAGE_PRONUNCIATION = "TMSANB003C";
        private const string CONST_LANGUAGE_VOCABULARY = "TMSANB003E";
        private const string CONST_LANGUAGE_ASKS_QUESTIONS = "TMSANB003F";
        /// <summary>
        /// These four motor grade codes hold exactly the same strings as the four tactile grade
        /// codes above, so either set of constants writes and matches the same values. Only the
        /// element code tells tactile, motor 1 and motor 2 grades apart.
        /// </summary>
        private const string CONST_MOTOR_FUNCTION_ZERO_GRADE = "TMSANB001A";
        private const string CONST_MOTOR_FUNCTION_FIRST_GRADE = "TMSANB001B";
        private const string CONST_MOTOR_FUNCTION_INDIVIDUAL = "TMSANB001C";
        private const string CONST_MOTOR_FUNCTION_GROUP = "TMSANB001D";
        /// <summary>
        /// Examination codes shared by both motor examinations. The element code,
        /// ELEM_MOTOR_FUNCTION_1_EXAMINATION or ELEM_MOTOR_FUNCTION_2_EXAMINATION, decides which
        /// examination a code belongs to.
        /// </summary>
        private const string CONST_MOTOR_FUNCTION_NO_COMMENTS = "TMSANB004A";
        private const string CONST_MOTOR_FUNCTION_NOT_COMPLETED = "TMSANB004B";
        private const string CONST_MOTOR_FUNCTION_WALKING = "TMSANB004C";
        private const string CONST_MOTOR_FUNCTION_JUMPING = "TMSANB004D";
        private const string CONST_MOTOR_FUNCTION_BALANCE = "TMSANB004E";
        private const string CONST_MOTOR_FUNCTION_RUNNING = "TMSANB004F";
        private const string CONST_MOTOR_FUNCTION_RIGHT_LEG_STANDING = "TMSANB004G";
        private const string CONST_MOTOR_FUNCTION_LEFT_LEG_STANDING = "TMSANB004H";
        private const string CONST_MOTOR_FUNCTION_RIGHT_HAND_THROWING = "TMSANB004I";
        private const string CONST_MOTOR_FUNCTION_LEFT_HAND_THROWING = "TMSANB004J";
        private const string CONST_MOTOR_FUNCTION_CATCH_BALL = "TMSANB004K";
        private const string CONST_MOTOR_FUNCTION_HAND_CHOSEN = "TMSANB004L";
        private const string CONST_MOTOR_FUNCTION_HAND_GRIP = "TMSANB004M";

        /// <summary>
        /// Header of the record that created the schema, kept apart from base.Header, which the
        /// Documented properties read. It is only assigned through the SchemaCreatedHeader setter
        /// and stays null until that is called.
        /// </summary>
        private JournalSchemaDataHeaderObject schemaCreatedHeader;

        /// <summary>
        /// Tri-state checkbox values start as Null. Saving treats Null and false alike and writes
        /// an entry only for true, while loading only ever assigns true. A false value therefore
        /// comes back as whatever the receiving object held, which is Null on a fresh instance.
        /// </summary>
        private NullableBoolean _TactileSensingZeroGrade = NullableBoolean.Null;
        private NullableBoolean _TactileSensingFirstGrade = NullableBoolean.Null;
        private NullableBoolean _TactileSensingNoComments = NullableBoolean.Null;
        private NullableBoolean _TactileSensingNotCompleted = NullableBoolean.Null;
        private NullableBoolean _TactileSensing1PointContact = NullableBoolean.Null;
        private NullableBoolean _TactileSensing2PointContact = NullableBoolean.Null;
        private NullableBoolean _TactileSensingShapeContact = NullableBoolean.Null;
        private NullableBoolean _TactileSensingReferral = NullableBoolean.Null;
        private NullableBoolean _LanguageNoComments = NullableBoolean.Null;
        private NullableBoolean _LanguageNotObserved = NullableBoolean.Null;
        private NullableBoolean _LanguagePronunciation = NullableBoolean.Null;
        private NullableBoolean _LanguageVocabulary = NullableBoolean.Null;
        private NullableBoolean _LanguageAsksQuestions = NullableBoolean.Null;
        private NullableBoolean _LanguageReferral = NullableBoolean.Null;
        private NullableBoolean _MotorFunction1ZeroGrade = NullableBoolean.Null;
        private NullableBoolean _MotorFunction1FirstGrade = NullableBoolean.Null;
        private NullableBoolean _MotorFunction1Individual = NullableBoolean.Null;
        private NullableBoolean _MotorFunction1Group = NullableBoolean.Null;
        /// <summary>
        /// Integer answers use NullableInt32. They are written whenever IsNull is false, with no
        /// range check, so zero and negative numbers are saved as given.
        /// </summary>
        private NullableInt32 _MotorFunction1OtherGrade = NullableInt32.Null;
        private NullableBoolean _MotorFunction1NoComments = NullableBoolean.Null;
        private NullableBoolean _MotorFunction1NotCompleted = NullableBoolean.Null;
        private NullableBoolean _MotorFunction1Walking = NullableBoolean.Null;
        private NullableBoolean _MotorFunction1Jumping = NullableBoolean.Null;
        private NullableBoolean _MotorFunction1Balance = NullableBoolean.Null;
        private NullableBoolean _MotorFunction1Running = NullableBoolean.Null;
        private NullableBoolean _MotorFunction1RightLegStanding = NullableBoolean.Null;
        private NullableBoolean _MotorFunction1LeftLegStanding = NullableBoolean.Null;
        private NullableBoolean _MotorFunction1RightHandThrowing = NullableBoolean.Null;
        private NullableBoolean _MotorFunction1LeftHandThrowing = NullableBoolean.Null;
        private NullableBoolean _MotorFunction1CatchBall = NullableBoolean.Null;
        private NullableBoolean _MotorFunction1HandChosen = NullableBoolean.Null;
        private NullableBoolean _MotorFunction1HandGrip = NullableBoolean.Null;
        private NullableBoolean _MotorFunction1Referral = NullableBoolean.Null;
        private NullableBoolean _MotorFunction2ZeroGrade = NullableBoolean.Null;
        private NullableBoolean _MotorFunction2FirstGrade = NullableBoolean.Null;
        private NullableBoolean _MotorFunction2Individual = NullableBoolean.Null;
        private NullableBoolean _MotorFunction2Group = NullableBoolean.Null;
        private NullableInt32 _MotorFunction2OtherGrade = NullableInt32.Null;
        private NullableBoolean _MotorFunction2NoComments = NullableBoolean.Null;
        private NullableBoolean _MotorFunction2Walking = NullableBoolean.Null;
        private NullableBoolean _MotorFunction2Jumping = NullableBoolean.Null;
        private NullableBoolean _MotorFunction2Balance = NullableBoolean.Null;
        private NullableBoolean _MotorFunction2Running = NullableBoolean.Null;
        private NullableBoolean _MotorFunction2RightLegStanding = NullableBoolean.Null;
        private NullableBoolean _MotorFunction2LeftLegStanding = NullableBoolean.Null;
        private NullableBoolean _MotorFunction2RightHandThrowing = NullableBoolean.Null;
        private NullableBoolean _MotorFunction2LeftHandThrowing = NullableBoolean.Null;
        private NullableBoolean _MotorFunction2CatchBall = NullableBoolean.Null;
        private NullableBoolean _MotorFunction2HandChosen = NullableBoolean.Null;
        private NullableBoolean _MotorFunction2HandGrip = NullableBoolean.Null;
        private NullableBoolean _MotorFunction2Referral = NullableBoolean.Null;

        /// <summary>
        /// Returns RESULT_TYPE, the same code getJournalInterventionResults puts on its top-level
        /// result, so the two always name the same schema type.
        /// </summary>
        protected override string GetResultType()
        {
            return RESULT_TYPE;
        }

        /// <summary>
        /// A fixed title string that does not depend on any stored answer or header.
        /// </summary>
        public string SchemaTitel { get { return "Skolejournal - Indskolingsskema"; } }

        /// <summary>
        /// Reads the date from the base Header. When no header is attached it throws a plain
        /// Exception rather than returning a default date, so a header has to be attached before
        /// reading this or DocumentedBy.
        /// </summary>
        public DateTime Documented
        {
            get { if (base.Header == null) throw new Exception("The introductory schooling schema selected does not have a header associated."); return base.Header.DocumentedDate; }
        }

        /// <summary>
        /// Same guard as Documented. It returns the header's DocumentedBy value and throws the same
        /// Exception when base.Header is null.
        /// </summary>
        public Int32 DocumentedBy
        {
            get { if (base.Header == null) throw new Exception("The introductory schooling schema selected does not have a header associated."); return base.Header.DocumentedBy; }
        }

        /// <summary>
        /// Write-only, and the only way schemaCreatedHeader gets a value. SchemaCreatedDate and
        /// SchemaCreatedBy throw until this has been given a non-null header, and assigning null
        /// returns them to the throwing state.
        /// </summary>
        public JournalSchemaDataHeaderObject SchemaCreatedHeader
        {
            set { this.schemaCreatedHeader = value; }
        }

        /// <summary>
        /// Reads the date from the creation header rather than base.Header, and throws when
        /// SchemaCreatedHeader has not been set.
        /// </summary>
        public DateTime SchemaCreatedDate
        {
            get { if (this.schemaCreatedHeader == null) throw new Exception("The pre-school questionnaire schema selected does not have a creation header associated."); return this.schemaCreatedHeader.DocumentedDate; }
        }

        /// <summary>
        /// Reads the creator from the creation header, with the same null guard and message as
        /// SchemaCreatedDate.
        /// </summary>
        public Int32 SchemaCreatedBy
        {
            get { if (this.schemaCreatedHeader == null) throw new Exception("The pre-school questionnaire schema selected does not have a creation header associated."); return this.schemaCreatedHeader.DocumentedBy; }
        }


        #region data-properties

        /// <summary>
        /// Has no initializer, so it holds default(DateTime), midnight on 1 January of year 1,
        /// until assigned. That default is still written out, because the visitation date subresult
        /// is added without any check.
        /// </summary>
        DateTime _Visitationdate;
        public DateTime Visitationdate
        {
            get { return _Visitationdate; }
            set { _Visitationdate = value; }
        }

        /// <summary>
        /// Data properties are plain pass-through accessors. Assigning one does not set
        /// base.hasChanges, so unless something else sets that flag, getJournalInterventionResults
        /// returns an empty array whatever values are held here.
        /// </summary>
        public NullableBoolean TactileSensingZeroGrade
        {
            get { return _TactileSensingZeroGrade; }
            set { _TactileSensingZeroGrade = value; }
        }

        public NullableBoolean TactileSensingFirstGrade
        {
            get { return _TactileSensingFirstGrade; }
            set { _TactileSensingFirstGrade = value; }
        }

        public NullableBoolean TactileSensingNoComments
        {
            get { return _TactileSensingNoComments; }
            set { _TactileSensingNoComments = value; }
        }

        public NullableBoolean TactileSensingNotCompleted
        {
            get { return _TactileSensingNotCompleted; }
            set { _TactileSensingNotCompleted = value; }
        }

        /// <summary>
        /// The tactile observation flags, from NoComments to ShapeContact, are independent. Any
        /// combination can be true, and each true flag becomes its own subresult under the one
        /// tactile element.
        /// </summary>
        public NullableBoolean TactileSensing1PointContact
        {
            get { return _TactileSensing1PointContact; }
            set { _TactileSensing1PointContact = value; }
        }

        public NullableBoolean TactileSensing2PointContact
        {
            get { return _TactileSensing2PointContact; }
            set { _TactileSensing2PointContact = value; }
        }

        public NullableBoolean TactileSensingShapeContact
        {
            get { return _TactileSensingShapeContact; }
            set { _TactileSensingShapeContact = value; }
        }

        /// <summary>
        /// The referral is saved as a binary subresult only when true, so the stored binary value
        /// is always true. Loading assigns whatever binary value it finds back here.
        /// </summary>
        public NullableBoolean TactileSensingReferral
        {
            get { return _TactileSensingReferral; }
            set { _TactileSensingReferral = value; }
        }

        /// <summary>
        /// The five language flags work like the tactile observation flags, sharing
        /// ELEM_LANGUGAGE_OBSERVATION and differing only by class code.
        /// </summary>
        public NullableBoolean LanguageNoComments
        {
            get { return _LanguageNoComments; }
            set { _LanguageNoComments = value; }
        }

        public NullableBoolean LanguageNotObserved
        {
            get { return _LanguageNotObserved; }
            set { _LanguageNotObserved = value; }
        }

        public NullableBoolean LanguagePronunciation
        {
            get { return _LanguagePronunciation; }
            set { _LanguagePronunciation = value; }
        }

        public NullableBoolean LanguageVocabulary
        {
            get { return _LanguageVocabulary; }
            set { _LanguageVocabulary = value; }
        }

        public NullableBoolean LanguageAsksQuestions
        {
            get { return _LanguageAsksQuestions; }
            set { _LanguageAsksQuestions = value; }
        }

        public NullableBoolean LanguageReferral
        {
            get { return _LanguageReferral; }
            set { _LanguageReferral = value; }
        }

        /// <summary>
        /// Date of the first motor examination. Like Visitationdate it starts as default(DateTime)
        /// and is always serialized.
        /// </summary>
        DateTime _MotorFunction1ExaminationDate;
        public DateTime MotorFunction1ExaminationDate
        {
            get { return _MotorFunction1ExaminationDate; }
            set { _MotorFunction1ExaminationDate = value; }
        }

        /// <summary>
        /// Zero grade, first grade, individual and group share ELEM_MOTOR_FUNCTION_1_GRADE when
        /// saved, and setFromResult's grade branch turns each class code back into one of these
        /// four flags.
        /// </summary>
        public NullableBoolean MotorFunction1ZeroGrade
        {
            get { return _MotorFunction1ZeroGrade; }
            set { _MotorFunction1ZeroGrade = value; }
        }

        public NullableBoolean MotorFunction1FirstGrade
        {
            get { return _MotorFunction1FirstGrade; }
            set { _MotorFunction1FirstGrade = value; }
        }

        /// <summary>
        /// A separate integer answer beside the grade flags, written under its own element
        /// ELEM_MOTOR_FUNCTION_1_OTHERGRADE whenever it is not Null, and read back by a dedicated
        /// branch.
        /// </summary>
        public NullableInt32 MotorFunction1OtherGrade
        {
            get { return _MotorFunction1OtherGrade; }
            set { _MotorFunction1OtherGrade = value; }
        }

        public NullableBoolean MotorFunction1Individual
        {
            get { return _MotorFunction1Individual; }
            set { _MotorFunction1Individual = value; }
        }

        public NullableBoolean MotorFunction1Group
        {
            get { return _MotorFunction1Group; }
            set { _MotorFunction1Group = value; }
        }

        /// <summary>
        /// An auto-property with no explicit initializer, unlike the backing fields above. It is
        /// written under ELEM_MOTOR_FUNCTION_1_GROUP_COUNT whenever IsNull is false.
        /// </summary>
        public NullableInt32 MotorFunction1GroupCount { get; set; }

        public NullableBoolean MotorFunction1NoComments
        {
            get { return _MotorFunction1NoComments; }
            set { _MotorFunction1NoComments = value; }
        }

        /// <summary>
        /// Written and read under ELEM_MOTOR_FUNCTION_1_EXAMINATION with
        /// CONST_MOTOR_FUNCTION_NOT_COMPLETED, alongside the movement flags that follow.
        /// </summary>
        public NullableBoolean MotorFunction1NotCompleted
        {
            get { return _MotorFunction1NotCompleted; }
            set { _MotorFunction1NotCompleted = value; }
        }

        /// <summary>
        /// The movement and hand flags from Walking to HandGrip each map to one examination class
        /// code. Several can be true at once, and each true one yields its own subresult.
        /// </summary>
        public NullableBoolean MotorFunction1Walking
        {
            get { return _MotorFunction1Walking; }
            set { _MotorFunction1Walking = value; }
        }

        public NullableBoolean MotorFunction1Jumping
        {
            get { return _MotorFunction1Jumping; }
            set { _MotorFunction1Jumping = value; }
        }

        public NullableBoolean MotorFunction1Balance
        {
            get { return _MotorFunction1Balance; }
            set { _MotorFunction1Balance = value; }
        }

        public NullableBoolean MotorFunction1Running
        {
            get { return _MotorFunction1Running; }
            set { _MotorFunction1Running = value; }
        }

        public NullableBoolean MotorFunction1RightLegStanding
        {
            get { return _MotorFunction1RightLegStanding; }
            set { _MotorFunction1RightLegStanding = value; }
        }

        public NullableBoolean MotorFunction1LeftLegStanding
        {
            get { return _MotorFunction1LeftLegStanding; }
            set { _MotorFunction1LeftLegStanding = value; }
        }

        public NullableBoolean MotorFunction1RightHandThrowing
        {
            get { return _MotorFunction1RightHandThrowing; }
            set { _MotorFunction1RightHandThrowing = value; }
        }

        public NullableBoolean MotorFunction1LeftHandThrowing
        {
            get { return _MotorFunction1LeftHandThrowing; }
            set { _MotorFunction1LeftHandThrowing = value; }
        }

        public NullableBoolean MotorFunction1CatchBall
        {
            get { return _MotorFunction1CatchBall; }
            set { _MotorFunction1CatchBall = value; }
        }

        public NullableBoolean MotorFunction1HandChosen
        {
            get { return _MotorFunction1HandChosen; }
            set { _MotorFunction1HandChosen = value; }
        }

        public NullableBoolean MotorFunction1HandGrip
        {
            get { return _MotorFunction1HandGrip; }
            set { _MotorFunction1HandGrip = value; }
        }

        /// <summary>
        /// Referral for the first examination. It is saved only when true, and loading assigns back
        /// whatever binary value it finds.
        /// </summary>
        public NullableBoolean MotorFunction1Referral
        {
            get { return _MotorFunction1Referral; }
            set { _MotorFunction1Referral = value; }
        }

        /// <summary>
        /// Second motor examination date. It mirrors the first and is also always serialized, so an
        /// unset value is written as default(DateTime).
        /// </summary>
        DateTime _MotorFunction2ExaminationDate;
        public DateTime MotorFunction2ExaminationDate
        {
            get { return _MotorFunction2ExaminationDate; }
            set { _MotorFunction2ExaminationDate = value; }
        }

        /// <summary>
        /// The motor 2 grade flags are saved with the tactile grade constants and loaded with the
        /// motor grade constants. Because those strings are equal, each flag still round-trips.
        /// </summary>
        public NullableBoolean MotorFunction2ZeroGrade
        {
            get { return _MotorFunction2ZeroGrade; }
            set { _MotorFunction2ZeroGrade = value; }
        }

        public NullableBoolean MotorFunction2FirstGrade
        {
            get { return _MotorFunction2FirstGrade; }
            set { _MotorFunction2FirstGrade = value; }
        }

        /// <summary>
        /// Written under ELEM_MOTOR_FUNCTION_2_OTHERGRADE whenever it is not Null, zero included.
        /// </summary>
        public NullableInt32 MotorFunction2OtherGrade
        {
            get { return _MotorFunction2OtherGrade; }
            set { _MotorFunction2OtherGrade = value; }
        }

        public NullableBoolean MotorFunction2Individual
        {
            get { return _MotorFunction2Individual; }
            set { _MotorFunction2Individual = value; }
        }

        public NullableBoolean MotorFunction2Group
        {
            get { return _MotorFunction2Group; }
            set { _MotorFunction2Group = value; }
        }

        /// <summary>
        /// Auto-property like MotorFunction1GroupCount, written under
        /// ELEM_MOTOR_FUNCTION_2_GROUP_COUNT whenever IsNull is false.
        /// </summary>
        public NullableInt32 MotorFunction2GroupCount { get; set; }

        /// <summary>
        /// The motor 2 examination flags start here. They use the same class codes as motor 1,
        /// under the motor 2 examination element.
        /// </summary>
        public NullableBoolean MotorFunction2NoComments
        {
            get { return _MotorFunction2NoComments; }
            set { _MotorFunction2NoComments = value; }
        }

        public NullableBoolean MotorFunction2Walking
        {
            get { return _MotorFunction2Walking; }
            set { _MotorFunction2Walking = value; }
        }

        public NullableBoolean MotorFunction2Jumping
        {
            get { return _MotorFunction2Jumping; }
            set { _MotorFunction2Jumping = value; }
        }

        public NullableBoolean MotorFunction2Balance
        {
            get { return _MotorFunction2Balance; }
            set { _MotorFunction2Balance = value; }
        }

        public NullableBoolean MotorFunction2Running
        {
            get { return _MotorFunction2Running; }
            set { _MotorFunction2Running = value; }
        }

        public NullableBoolean MotorFunction2RightLegStanding
        {
            get { return _MotorFunction2RightLegStanding; }
            set { _MotorFunction2RightLegStanding = value; }
        }

        public NullableBoolean MotorFunction2LeftLegStanding
        {
            get { return _MotorFunction2LeftLegStanding; }
            set { _MotorFunction2LeftLegStanding = value; }
        }

        public NullableBoolean MotorFunction2RightHandThrowing
        {
            get { return _MotorFunction2RightHandThrowing; }
            set { _MotorFunction2RightHandThrowing = value; }
        }

        public NullableBoolean MotorFunction2LeftHandThrowing
        {
            get { return _MotorFunction2LeftHandThrowing; }
            set { _MotorFunction2LeftHandThrowing = value; }
        }

        public NullableBoolean MotorFunction2CatchBall
        {
            get { return _MotorFunction2CatchBall; }
            set { _MotorFunction2CatchBall = value; }
        }

        public NullableBoolean MotorFunction2HandChosen
        {
            get { return _MotorFunction2HandChosen; }
            set { _MotorFunction2HandChosen = value; }
        }

        public NullableBoolean MotorFunction2HandGrip
        {
            get { return _MotorFunction2HandGrip; }
            set { _MotorFunction2HandGrip = value; }
        }

        /// <summary>
        /// Referral for the second examination. It follows the same write-only-when-true rule as
        /// the other referrals.
        /// </summary>
        public NullableBoolean MotorFunction2Referral
        {
            get { return _MotorFunction2Referral; }
            set { _MotorFunction2Referral = value; }
        }
        #endregion


        #region properties

        /// <summary>
        /// A standard nullable bool rather than NullableBoolean. Saving checks HasValue and then
        /// Value, which gives the same rule as IsTrue: only true is written, and loading sets it to
        /// true.
        /// </summary>
        public bool? TactileSensingIndividual { get; set; }

        public bool? TactileSensingGroup { get; set; }

        /// <summary>
        /// Written with IntegerSimple under ELEM_TACTILE_SENSING_GROUP_COUNT whenever it has a
        /// value, zero included. A missing value writes nothing.
        /// </summary>
        public int? TactileSensingGroupCount { get; set; }

        /// <summary>
        /// Always returns true. No stored answer or header affects it.
        /// </summary>
        public bool MotorFunction2OpenForEditing
        {
            get
            {
                return true;
            }
        }

        #endregion


        /// <summary>
        /// Builds the saved form. When base.hasChanges is false it returns an empty array.
        /// Otherwise it returns exactly one result of type RESULT_TYPE, whose SubResults run in a
        /// fixed order: tactile, language, motor 1, motor 2, then the visitation date. Example:
        /// with only TactileSensingZeroGrade true, TactileSensingGroupCount 3 and both motor group
        /// counts Null, the list holds the grade entry (TMSANA002, TMSANB001A), the count entry
        /// (TMSANA019, 3), then the motor 1, motor 2 and visitation date entries, five in all.
        /// </summary>
        public override JournalInterventionResultObject[] getJournalInterventionResults()
        {
            if (base.hasChanges)
            {
                // A fresh result and list are built on every call, so repeated calls do not
                // accumulate subresults from earlier calls.
                JournalInterventionResultObject jiro = new JournalInterventionResultObject();
                jiro.ResultType = RESULT_TYPE;
                jiro.SubResults = new List<JournalInterventionResultObject>();

                // Zero grade, first grade, individual and group all share
                // ELEM_TACTILE_SENSING_GRADE and differ only by class code. Several of them set at
                // once give several subresults with the same element, and each is restored
                // separately on load.
                if (this.TactileSensingZeroGrade.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_TACTILE_SENSING_GRADE, CONST_TACTILE_SENSING_ZERO_GRADE).Result);
                }

                if (this.TactileSensingFirstGrade.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_TACTILE_SENSING_GRADE, CONST_TACTILE_SENSING_FIRST_GRADE).Result);
                }

                // Individual and Group are bool?, so HasValue is checked before Value. Both false
                // and no value write nothing.
                if (this.TactileSensingIndividual.HasValue)
                {
                    if (this.TactileSensingIndividual.Value)
                    {
                        jiro.SubResults.Add(new KlassSimple(ELEM_TACTILE_SENSING_GRADE, CONST_TACTILE_SENSING_INDIVIDUAL).Result);
                    }
                }

                if (this.TactileSensingGroup.HasValue)
                {
                    if (this.TactileSensingGroup.Value)
                    {
                        jiro.SubResults.Add(new KlassSimple(ELEM_TACTILE_SENSING_GRADE, CONST_TACTILE_SENSING_GROUP).Result);
                    }
                }

                // The group count goes under its own element code, so loading reads it back as an
                // integer through a dedicated branch, not through the grade branch.
                if (this.TactileSensingGroupCount.HasValue)
                {
                    jiro.SubResults.Add(new IntegerSimple(ELEM_TACTILE_SENSING_GROUP_COUNT, this.TactileSensingGroupCount.Value).Result);
                }

                // Tactile observation checkboxes. Each true flag adds one ELEM_TACTILE_SENSING
                // entry with its own class code, and the order here has no effect on loading,
                // which matches by code.
                if (this.TactileSensingNoComments.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_TACTILE_SENSING, CONST_TACTILE_SENSING_NO_COMMENTS).Result);
                }

                if (this.TactileSensingNotCompleted.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_TACTILE_SENSING, CONST_TACTILE_SENSING_NOT_COMPLETED).Result);
                }

                if (this.TactileSensing1PointContact.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_TACTILE_SENSING, CONST_TACTILE_SENSING_1_POINT_CONTACT).Result);
                }

                if (this.TactileSensing2PointContact.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_TACTILE_SENSING, CONST_TACTILE_SENSING_2_POINT_CONTACT).Result);
                }

                if (this.TactileSensingShapeContact.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_TACTILE_SENSING, CONST_TACTILE_SENSING_SHAPE_CONTACT).Result);
                }

                // IsTrue guards the referral, so the Value passed on is always true, and a false
                // or Null referral writes nothing at all.
                if (this.TactileSensingReferral.IsTrue)
                {
                    jiro.SubResults.Add(new BinarySimple(ELEM_TACTILE_SENSING_REFERRAL, this.TactileSensingReferral.Value).Result);
                }

                // Language observations follow the same pattern under ELEM_LANGUGAGE_OBSERVATION:
                // one entry per true flag, distinguished by class code.
                if (this.LanguageNoComments.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_LANGUGAGE_OBSERVATION, CONST_LANGUAGE_NO_COMMENTS).Result);
                }

                if (this.LanguageNotObserved.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_LANGUGAGE_OBSERVATION, CONST_LANGUAGE_NOT_OBSERVED).Result);
                }
                if (this.LanguagePronunciation.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_LANGUGAGE_OBSERVATION, CONST_LANGUAGE_PRONUNCIATION).Result);
                }
                if (this.LanguageVocabulary.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_LANGUGAGE_OBSERVATION, CONST_LANGUAGE_VOCABULARY).Result);
                }
                if (this.LanguageAsksQuestions.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_LANGUGAGE_OBSERVATION, CONST_LANGUAGE_ASKS_QUESTIONS).Result);
                }

                // The language referral is written only when true, like the tactile referral.
                if (this.LanguageReferral.IsTrue)
                {
                    jiro.SubResults.Add(new BinarySimple(ELEM_LANGUGAGE_OBSERVATION_REFERRAL, this.LanguageReferral.Value).Result);
                }

                // Added without any check, so every non-empty result contains the first motor
                // examination date, even one never set that still holds default(DateTime).
                jiro.SubResults.Add(new DateSimple(ELEM_MOTOR_FUNCTION_1_VISITATION_DATE, this.MotorFunction1ExaminationDate).Result);

                // Uses CONST_TACTILE_SENSING_ZERO_GRADE, whose text equals
                // CONST_MOTOR_FUNCTION_ZERO_GRADE, so the class code written is the one
                // setFromResult compares against. The grade element code is what ties the entry to
                // motor examination 1.
                if (this.MotorFunction1ZeroGrade.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_1_GRADE, CONST_TACTILE_SENSING_ZERO_GRADE).Result);
                }

                if (this.MotorFunction1FirstGrade.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_1_GRADE, CONST_MOTOR_FUNCTION_FIRST_GRADE).Result);
                }

                if (this.MotorFunction1Individual.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_1_GRADE, CONST_MOTOR_FUNCTION_INDIVIDUAL).Result);
                }

                if (this.MotorFunction1Group.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_1_GRADE, CONST_MOTOR_FUNCTION_GROUP).Result);
                }

                // OtherGrade and GroupCount are written whenever not Null, so zero is written too.
                // Each goes under its own element rather than the grade element.
                if (!this.MotorFunction1OtherGrade.IsNull)
                {
                    jiro.SubResults.Add(new IntegerSimple(ELEM_MOTOR_FUNCTION_1_OTHERGRADE, this.MotorFunction1OtherGrade.Value).Result);
                }

                if (!this.MotorFunction1GroupCount.IsNull)
                {
                    jiro.SubResults.Add(new IntegerSimple(ELEM_MOTOR_FUNCTION_1_GROUP_COUNT, this.MotorFunction1GroupCount.Value).Result);
                }

                // Motor 1 examination checkboxes. Each true flag adds an
                // ELEM_MOTOR_FUNCTION_1_EXAMINATION entry carrying one class code, NotCompleted
                // included.
                if (this.MotorFunction1NoComments.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_1_EXAMINATION, CONST_MOTOR_FUNCTION_NO_COMMENTS).Result);
                }

                if (this.MotorFunction1NotCompleted.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_1_EXAMINATION, CONST_MOTOR_FUNCTION_NOT_COMPLETED).Result);
                }

                if (this.MotorFunction1Walking.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_1_EXAMINATION, CONST_MOTOR_FUNCTION_WALKING).Result);
                }

                if (this.MotorFunction1Jumping.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_1_EXAMINATION, CONST_MOTOR_FUNCTION_JUMPING).Result);
                }

                if (this.MotorFunction1Balance.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_1_EXAMINATION, CONST_MOTOR_FUNCTION_BALANCE).Result);
                }

                if (this.MotorFunction1Running.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_1_EXAMINATION, CONST_MOTOR_FUNCTION_RUNNING).Result);
                }

                if (this.MotorFunction1RightLegStanding.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_1_EXAMINATION, CONST_MOTOR_FUNCTION_RIGHT_LEG_STANDING).Result);
                }

                if (this.MotorFunction1LeftLegStanding.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_1_EXAMINATION, CONST_MOTOR_FUNCTION_LEFT_LEG_STANDING).Result);
                }

                if (this.MotorFunction1RightHandThrowing.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_1_EXAMINATION, CONST_MOTOR_FUNCTION_RIGHT_HAND_THROWING).Result);
                }

                if (this.MotorFunction1LeftHandThrowing.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_1_EXAMINATION, CONST_MOTOR_FUNCTION_LEFT_HAND_THROWING).Result);
                }

                if (this.MotorFunction1CatchBall.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_1_EXAMINATION, CONST_MOTOR_FUNCTION_CATCH_BALL).Result);
                }

                if (this.MotorFunction1HandChosen.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_1_EXAMINATION, CONST_MOTOR_FUNCTION_HAND_CHOSEN).Result);
                }

                if (this.MotorFunction1HandGrip.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_1_EXAMINATION, CONST_MOTOR_FUNCTION_HAND_GRIP).Result);
                }

                // The motor 1 referral is written only when true, like the other referrals.
                if (this.MotorFunction1Referral.IsTrue)
                {
                    jiro.SubResults.Add(new BinarySimple(ELEM_MOTOR_FUNCTION_1_REFERRAL, this.MotorFunction1Referral.Value).Result);
                }

                // Second motor examination date, always added, the same as the first.
                jiro.SubResults.Add(new DateSimple(ELEM_MOTOR_FUNCTION_2_VISITATION_DATE, this.MotorFunction2ExaminationDate).Result);

                // The motor 2 grade entries are built from the tactile grade constants. Their
                // strings equal the motor grade constants used on load, so zero, first, individual
                // and group all round-trip under ELEM_MOTOR_FUNCTION_2_GRADE.
                if (this.MotorFunction2ZeroGrade.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_2_GRADE, CONST_TACTILE_SENSING_ZERO_GRADE).Result);
                }

                if (this.MotorFunction2FirstGrade.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_2_GRADE, CONST_TACTILE_SENSING_FIRST_GRADE).Result);
                }

                if (this.MotorFunction2Individual.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_2_GRADE, CONST_TACTILE_SENSING_INDIVIDUAL).Result);
                }

                if (this.MotorFunction2Group.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_2_GRADE, CONST_TACTILE_SENSING_GROUP).Result);
                }

                // The same not-Null rule as motor 1, with the motor 2 other-grade and group-count
                // elements.
                if (!this.MotorFunction2OtherGrade.IsNull)
                {
                    jiro.SubResults.Add(new IntegerSimple(ELEM_MOTOR_FUNCTION_2_OTHERGRADE, this.MotorFunction2OtherGrade.Value).Result);
                }

                if (!this.MotorFunction2GroupCount.IsNull)
                {
                    jiro.SubResults.Add(new IntegerSimple(ELEM_MOTOR_FUNCTION_2_GROUP_COUNT, this.MotorFunction2GroupCount.Value).Result);
                }

                // Motor 2 examination checkboxes use the same class codes as motor 1 under
                // ELEM_MOTOR_FUNCTION_2_EXAMINATION, one entry per true flag.
                if (this.MotorFunction2NoComments.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_2_EXAMINATION, CONST_MOTOR_FUNCTION_NO_COMMENTS).Result);
                }

                if (this.MotorFunction2Walking.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_2_EXAMINATION, CONST_MOTOR_FUNCTION_WALKING).Result);
                }

                if (this.MotorFunction2Jumping.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_2_EXAMINATION, CONST_MOTOR_FUNCTION_JUMPING).Result);
                }

                if (this.MotorFunction2Balance.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_2_EXAMINATION, CONST_MOTOR_FUNCTION_BALANCE).Result);
                }

                if (this.MotorFunction2Running.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_2_EXAMINATION, CONST_MOTOR_FUNCTION_RUNNING).Result);
                }

                if (this.MotorFunction2RightLegStanding.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_2_EXAMINATION, CONST_MOTOR_FUNCTION_RIGHT_LEG_STANDING).Result);
                }

                if (this.MotorFunction2LeftLegStanding.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_2_EXAMINATION, CONST_MOTOR_FUNCTION_LEFT_LEG_STANDING).Result);
                }

                if (this.MotorFunction2RightHandThrowing.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_2_EXAMINATION, CONST_MOTOR_FUNCTION_RIGHT_HAND_THROWING).Result);
                }

                if (this.MotorFunction2LeftHandThrowing.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_2_EXAMINATION, CONST_MOTOR_FUNCTION_LEFT_HAND_THROWING).Result);
                }

                if (this.MotorFunction2CatchBall.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_2_EXAMINATION, CONST_MOTOR_FUNCTION_CATCH_BALL).Result);
                }

                if (this.MotorFunction2HandChosen.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_2_EXAMINATION, CONST_MOTOR_FUNCTION_HAND_CHOSEN).Result);
                }

                if (this.MotorFunction2HandGrip.IsTrue)
                {
                    jiro.SubResults.Add(new KlassSimple(ELEM_MOTOR_FUNCTION_2_EXAMINATION, CONST_MOTOR_FUNCTION_HAND_GRIP).Result);
                }

                // The motor 2 referral is written only when true.
                if (this.MotorFunction2Referral.IsTrue)
                {
                    jiro.SubResults.Add(new BinarySimple(ELEM_MOTOR_FUNCTION_2_REFERRAL, this.MotorFunction2Referral.Value).Result);
                }

                // The visitation date comes last and, like the two examination dates, is written
                // even when unset.
                jiro.SubResults.Add(new DateSimple(ELEM_VISITATIONDATE, this.Visitationdate).Result);

                // Wraps the single result in an array, which is the shape setFromResult expects
                // when it reads JIRO[0].
                return new JournalInterventionResultObject[] { jiro };
            }
            // With no changes the result is an empty array, not null, so callers can iterate it
            // without a null check.
            return new JournalInterventionResultObject[] { };
        }


        /// <summary>
        /// Rebuilds the properties from a result array shaped like the output of
        /// getJournalInterventionResults. Only JIRO[0] is read: an empty array throws
        /// IndexOutOfRangeException, and a null SubResults list throws when Sort is called on it.
        /// Properties are only ever assigned, never reset, so loading into an object that already
        /// holds true flags keeps them. Loading into a fresh instance gives exactly the loaded
        /// entries.
        /// </summary>
        public override void setFromResult(JournalInterventionResultObject[] JIRO)
        {
            List<JournalInterventionResultObject> subresults = JIRO[0].SubResults;
            // Sort works in place, so the caller's SubResults list is reordered as well. Each
            // subresult is handled on its own, so order matters only when an element code occurs
            // more than once. For a date, integer or referral, the last such entry after sorting
            // is the value that remains.
            subresults.Sort(new InterventionResultSorter());
            
            // Each branch ends with continue. A subresult whose element code matches no branch is
            // skipped without error, and so is a known element carrying a class code no comparison
            // matches.
            foreach (JournalInterventionResultObject subresult in subresults)
            {
                // The visitation date is read through DateSimple and overwrites the current value.
                if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_VISITATIONDATE)
                {
                    this.Visitationdate = new DateSimple(subresult).DateValue;
                    continue;
                }
                else if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_TACTILE_SENSING_GRADE)
                {
                    // The class code is read once and picks which of four flags becomes true.
                    // Example: the entry (TMSANA002, TMSANB001D) sets TactileSensingGroup to true,
                    // while the same class code under TMSANA008 sets MotorFunction1Group instead.
                    string konst = new KlassSimple(subresult).KlassIdValue;

                    if (konst == CONST_TACTILE_SENSING_ZERO_GRADE)
                    {
                        this.TactileSensingZeroGrade = true;
                    }
                    if (konst == CONST_TACTILE_SENSING_FIRST_GRADE)
                    {
                        this.TactileSensingFirstGrade = true;
                    }
                    if (konst == CONST_TACTILE_SENSING_INDIVIDUAL)
                    {
                        this.TactileSensingIndividual = true;
                    }
                    if (konst == CONST_TACTILE_SENSING_GROUP)
                    {
                        this.TactileSensingGroup = true;
                    }
                    continue;
                }
                else if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_TACTILE_SENSING_GROUP_COUNT)
                {
                    // An entry with element TMSANA019 lands here and its integer goes to the int?
                    // property. Saving wrote it only when it had a value, so no entry leaves the
                    // property as it was.
                    this.TactileSensingGroupCount = new IntegerSimple(subresult).IntegerValue;
                    continue;
                }
                else if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_TACTILE_SENSING)
                {
                    // Each subresult carries one class code, so at most one flag in this block is
                    // set per entry. Restoring several observations needs several entries, which
                    // is exactly what saving produces.
                    if (new KlassSimple(subresult).KlassIdValue == CONST_TACTILE_SENSING_NO_COMMENTS)
                    {
                        this.TactileSensingNoComments = true;
                    }
                    if (new KlassSimple(subresult).KlassIdValue == CONST_TACTILE_SENSING_NOT_COMPLETED)
                    {
                        this.TactileSensingNotCompleted = true;
                    }
                    if (new KlassSimple(subresult).KlassIdValue == CONST_TACTILE_SENSING_1_POINT_CONTACT)
                    {
                        this.TactileSensing1PointContact = true;
                    }
                    if (new KlassSimple(subresult).KlassIdValue == CONST_TACTILE_SENSING_2_POINT_CONTACT)
                    {
                        this.TactileSensing2PointContact = true;
                    }
                    if (new KlassSimple(subresult).KlassIdValue == CONST_TACTILE_SENSING_SHAPE_CONTACT)
                    {
                        this.TactileSensingShapeContact = true;
                    }

                    continue;
                }
                else if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_TACTILE_SENSING_REFERRAL)
                {
                    // Assigns the stored binary value. Saving writes only true referrals, so a
                    // saved referral comes back true, and with no entry the property keeps its
                    // current value.
                    this.TactileSensingReferral = new BinarySimple(subresult).BinaryValue;
                    continue;
                }
                else if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_LANGUGAGE_OBSERVATION)
                {
                    // Language entries are dispatched the same way, one flag per class code.
                    if (new KlassSimple(subresult).KlassIdValue == CONST_LANGUAGE_NO_COMMENTS)
                    {
                        this.LanguageNoComments = true;
                    }
                    if (new KlassSimple(subresult).KlassIdValue == CONST_LANGUAGE_NOT_OBSERVED)
                    {
                        this.LanguageNotObserved = true;
                    }
                    if (new KlassSimple(subresult).KlassIdValue == CONST_LANGUAGE_PRONUNCIATION)
                    {
                        this.LanguagePronunciation = true;
                    }
                    if (new KlassSimple(subresult).KlassIdValue == CONST_LANGUAGE_VOCABULARY)
                    {
                        this.LanguageVocabulary = true;
                    }
                    if (new KlassSimple(subresult).KlassIdValue == CONST_LANGUAGE_ASKS_QUESTIONS)
                    {
                        this.LanguageAsksQuestions = true;
                    }

                    continue;
                }
                else if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_LANGUGAGE_OBSERVATION_REFERRAL)
                {
                    // The language referral is restored like the tactile one.
                    this.LanguageReferral = new BinarySimple(subresult).BinaryValue;
                    continue;
                }
                else if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_MOTOR_FUNCTION_1_VISITATION_DATE)
                {
                    // The first examination date is restored through DateSimple.
                    this.MotorFunction1ExaminationDate = new DateSimple(subresult).DateValue;
                    continue;
                }
                else if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_MOTOR_FUNCTION_1_GRADE)
                {
                    // Compares against the motor grade constants. Their strings equal the tactile
                    // constants used when motor grades were saved, so all four codes are
                    // recognised.
                    string konst = new KlassSimple(subresult).KlassIdValue;
                    if (konst == CONST_MOTOR_FUNCTION_ZERO_GRADE)
                    {
                        this.MotorFunction1ZeroGrade = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_FIRST_GRADE)
                    {
                        this.MotorFunction1FirstGrade = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_INDIVIDUAL)
                    {
                        this.MotorFunction1Individual = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_GROUP)
                    {
                        this.MotorFunction1Group = true;
                    }
                    continue;
                }
                else if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_MOTOR_FUNCTION_1_OTHERGRADE)
                {
                    // The other grade is restored as an integer under its own element, independent
                    // of the grade flags.
                    this.MotorFunction1OtherGrade = new IntegerSimple(subresult).IntegerValue;
                    continue;
                }
                else if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_MOTOR_FUNCTION_1_GROUP_COUNT)
                {
                    // The group count is restored from its own element, as for tactile sensing.
                    this.MotorFunction1GroupCount = new IntegerSimple(subresult).IntegerValue;
                    continue;
                }
                else if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_MOTOR_FUNCTION_1_EXAMINATION)
                {
                    // Examination class codes map one-to-one onto the thirteen motor 1 flags,
                    // NotCompleted included.
                    string konst = new KlassSimple(subresult).KlassIdValue;
                    if (konst == CONST_MOTOR_FUNCTION_NO_COMMENTS)
                    {
                        this.MotorFunction1NoComments = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_NOT_COMPLETED)
                    {
                        this.MotorFunction1NotCompleted = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_WALKING)
                    {
                        this.MotorFunction1Walking = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_JUMPING)
                    {
                        this.MotorFunction1Jumping = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_BALANCE)
                    {
                        this.MotorFunction1Balance = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_RUNNING)
                    {
                        this.MotorFunction1Running = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_RIGHT_LEG_STANDING)
                    {
                        this.MotorFunction1RightLegStanding = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_LEFT_LEG_STANDING)
                    {
                        this.MotorFunction1LeftLegStanding = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_RIGHT_HAND_THROWING)
                    {
                        this.MotorFunction1RightHandThrowing = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_LEFT_HAND_THROWING)
                    {
                        this.MotorFunction1LeftHandThrowing = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_CATCH_BALL)
                    {
                        this.MotorFunction1CatchBall = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_HAND_CHOSEN)
                    {
                        this.MotorFunction1HandChosen = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_HAND_GRIP)
                    {
                        this.MotorFunction1HandGrip = true;
                    }

                    continue;
                }
                else if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_MOTOR_FUNCTION_1_REFERRAL)
                {
                    // The motor 1 referral is restored from its binary entry.
                    this.MotorFunction1Referral = new BinarySimple(subresult).BinaryValue;
                    continue;
                }
                else if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_MOTOR_FUNCTION_2_VISITATION_DATE)
                {
                    // The second examination date is restored through DateSimple.
                    this.MotorFunction2ExaminationDate = new DateSimple(subresult).DateValue;
                    continue;
                }
                else if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_MOTOR_FUNCTION_2_GRADE)
                {
                    // The motor 2 grade branch uses the same four class codes as motor 1, keyed by
                    // the motor 2 grade element.
                    string konst = new KlassSimple(subresult).KlassIdValue;
                    if (konst == CONST_MOTOR_FUNCTION_ZERO_GRADE)
                    {
                        this.MotorFunction2ZeroGrade = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_FIRST_GRADE)
                    {
                        this.MotorFunction2FirstGrade = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_INDIVIDUAL)
                    {
                        this.MotorFunction2Individual = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_GROUP)
                    {
                        this.MotorFunction2Group = true;
                    }
                    continue;
                }
                else if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_MOTOR_FUNCTION_2_OTHERGRADE)
                {
                    // The motor 2 other grade is restored as an integer.
                    this.MotorFunction2OtherGrade = new IntegerSimple(subresult).IntegerValue;
                    continue;
                }
                else if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_MOTOR_FUNCTION_2_GROUP_COUNT)
                {
                    // The motor 2 group count is restored as an integer.
                    this.MotorFunction2GroupCount = new IntegerSimple(subresult).IntegerValue;
                    continue;
                }
                else if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_MOTOR_FUNCTION_2_EXAMINATION)
                {
                    // Motor 2 examination branch with twelve codes, the motor 1 list without
                    // NOT_COMPLETED. An entry with that code under this element matches no
                    // comparison and changes nothing.
                    string konst = new KlassSimple(subresult).KlassIdValue;
                    if (konst == CONST_MOTOR_FUNCTION_NO_COMMENTS)
                    {
                        this.MotorFunction2NoComments = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_WALKING)
                    {
                        this.MotorFunction2Walking = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_JUMPING)
                    {
                        this.MotorFunction2Jumping = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_BALANCE)
                    {
                        this.MotorFunction2Balance = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_RUNNING)
                    {
                        this.MotorFunction2Running = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_RIGHT_LEG_STANDING)
                    {
                        this.MotorFunction2RightLegStanding = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_LEFT_LEG_STANDING)
                    {
                        this.MotorFunction2LeftLegStanding = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_RIGHT_HAND_THROWING)
                    {
                        this.MotorFunction2RightHandThrowing = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_LEFT_HAND_THROWING)
                    {
                        this.MotorFunction2LeftHandThrowing = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_CATCH_BALL)
                    {
                        this.MotorFunction2CatchBall = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_HAND_CHOSEN)
                    {
                        this.MotorFunction2HandChosen = true;
                    }
                    if (konst == CONST_MOTOR_FUNCTION_HAND_GRIP)
                    {
                        this.MotorFunction2HandGrip = true;
                    }
                    continue;
                }
                else if (subresult.ResultType == IntroductorySchoolingDataObject.ELEM_MOTOR_FUNCTION_2_REFERRAL)
                {
                    // The motor 2 referral is restored from its binary entry.
                    this.MotorFunction2Referral = new BinarySimple(subresult).BinaryValue;
                    continue;
                }
            }
            // Cleared last, after every property has been assigned. A call to
            // getJournalInterventionResults straight after loading therefore returns an empty
            // array unless something sets hasChanges again.
            base.hasChanges=false;
        }
    }
}
