/*
 * Holds one pre-school questionnaire record from a child's journal and converts it to and from a
 * tree of journal result objects. Answers live in private fields behind plain properties: checkbox
 * answers as NullableBoolean flags, free-text answers as strings, and the visitation as a
 * DateTime. When the base class reports changes, getJournalInterventionResults reads those fields
 * and builds one root node tagged with RESULT_TYPE. Each sub-result of that node pairs an element
 * code with a chosen value code, a text, a date or a binary value. setFromResult does the reverse:
 * it reads the sub-results of the first root node, sets the matching flags and strings, then
 * clears the base change marker. The header properties read either the base Header or a separately
 * supplied creation header, and they throw when the header they need is missing.
 */
using System;
using System.Collections.Generic;

using PrireRel;
using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;
using NullableTypes;
namespace PrireRel.ObdeRa.Child.BM.PreSchoolQuestionSchema
{
    /// <summary>
    /// Each question maps to one ELEM_ code. Each multiple-choice option gets its own
    /// NullableBoolean, so several options of one question can be true at once. Every true option
    /// becomes its own sub-result under the question's element code. Writing and reading both
    /// depend on the same constants, so the two directions must stay in step whenever a question or
    /// option is added.
    /// </summary>
    public class PreSchoolQuestionDataObject : JournalSchemaDataObject, IJournalSchemaInfo
    {
        #region Private Constants

         //Journal result types
        private const string RESULT_TYPE="TMSAO";
        /// <summary>
        /// Element codes: each names one question and is written as the ResultType of a sub-result.
        /// setFromResult dispatches on these same values, so changing a code here stops results
        /// already stored under the old code from being read back into their properties.
        /// </summary>
        private const string ELEM_PRESCHOOL_VISITATION_DATE="TMSAOA001";
        private const string ELEM_PRESENT_AT_VISITATION="TMSAOA002";
        private const string ELEM_CLASS_LEVEL="TMSAOA003";
        private const string ELEM_PARTNER_CONTACT_PRIOR="TMSAOA004";
        private const string ELEM_WHO_PARTNER_CONTACT_PRIOR="TMSAOA005";
        private const string ELEM_PARTNER_CONTACT_AFTER="TMSAOA006";
        private const string ELEM_WHO_PARTNER_CONTACT_AFTER="TMSAOA007";
        private const string ELEM_PARTNER_INFORMATION="TMSAOA008";
        private const string ELEM_PARTNER_INFORMATION_COMMENTS="TMSAOA009";
        private const string ELEM_SURVEYCONTROL="TMSAOA010";
        private const string ELEM_SURVEYCONTROL_COMMENTS="TMSAOA011";
        private const string ELEM_LONER="TMSAOA012";
        private const string ELEM_AT_LEAST_ONE_FRIEND="TMSAOA013";
        private const string ELEM_POPULAR = "TMSAOA014";
        private const string ELEM_BULLIED="TMSAOA015";
        private const string ELEM_TURN_TO_GROWN_UPS="TMSAOA016";
        private const string ELEM_REFERRAL="TMSAOA017";
        private const string ELEM_CHILD_POTENTIAL="TMSAOA018";

        //Journal archetype type
        private const string CONST_MOTHER_PRESENT="TMSAOB001A";
        /// <summary>
        /// Value codes for the presence question. Each true presence flag is written as a
        /// KlassSimple carrying one of these under ELEM_PRESENT_AT_VISITATION, and the reader maps
        /// each code back to its flag.
        /// </summary>
        private const string CONST_FATHER_PRESENT="TMSAOB001B";
        private const string CONST_OTHERS_PRESENT="TMSAOB001C";
        private const string CONST_CHILD_ALONE="TMSAOB001D";

        /// <summary>
        /// Yes and no codes for contact before the visitation, written under
        /// ELEM_PARTNER_CONTACT_PRIOR.
        /// </summary>
        private const string CONST_YES_PARTNER_CONTACT_PRIOR="TMSAOB002A";
        private const string CONST_NO_PARTNER_CONTACT_PRIOR="TMSAOB002B";

        /// <summary>
        /// These hold the same codes as the prior-contact pair. The two questions are told apart
        /// only by their element codes, ELEM_PARTNER_CONTACT_PRIOR and ELEM_PARTNER_CONTACT_AFTER,
        /// so a yes or no code on its own does not say which question it answers.
        /// </summary>
        private const string CONST_YES_PARTNER_CONTACT_AFTER="TMSAOB002A";
        private const string CONST_NO_PARTNER_CONTACT_AFTER="TMSAOB002B";
        
        /// <summary>
        /// Value codes for the partner-information question. Any combination of them may be
        /// written, each as a separate sub-result under ELEM_PARTNER_INFORMATION.
        /// </summary>
        private const string CONST_PARTNER_INFORMATION_NO_COMMENTS="TMSAOB003A";
        private const string CONST_PARTNER_INFORMATION_INTERACTION="TMSAOB003B";
        private const string CONST_PARTNER_INFORMATION_SCHOOL_READINESS="TMSAOB003C";
        private const string CONST_PARTNER_INFORMATION_MOTOR_FUNCTION="TMSAOB003D";
        private const string CONST_PARTNER_INFORMATION_LANGUAGE="TMSAOB003E";
        private const string CONST_PARTNER_INFORMATION_OTHER="TMSAOB003F";

        /// <summary>
        /// Value codes for the survey-control checklist, one per flag. For every ELEM_SURVEYCONTROL
        /// sub-result, setFromResult compares the class id against each of these in turn.
        /// </summary>
        private const string CONST_SURVEYCONTROL_FAMILY="TMSAOB004A";
        private const string CONST_SURVEYCONTROL_HEARING="TMSAOB004B";
        private const string CONST_SURVEYCONTROL_MEDICINE="TMSAOB004C";
        private const string CONST_SURVEYCONTROL_VACCINATION="TMSAOB004D";
        private const string CONST_SURVEYCONTROL_RECREATION_SCHEME="TMSAOB004E";
        private const string CONST_SURVEYCONTROL_INCONTINENCE="TMSAOB004F";
        private const string CONST_SURVEYCONTROL_CONTACT_PROFESSIONAL_GROUP="TMSAOB004G";
        private const string CONST_SURVEYCONTROL_CHILD_DEVELOPMENT_OBSERVATION="TMSAOB004H";
        private const string CONST_SURVEYCONTROL_GROWTH="TMSAOB004I";
        private const string CONST_SURVEYCONTROL_ADMISSIONS="TMSAOB004J";
        private const string CONST_SURVEYCONTROL_CHILD_HANDICAPS="TMSAOB004K";
        private const string CONST_SURVEYCONTROL_SIGHT="TMSAOB004L";
        private const string CONST_SURVEYCONTROL_FAMILY_DISEASES="TMSAOB004M";
        private const string CONST_SURVEYCONTROL_SMOKING_IN_HOME="TMSAOB004N";
        private const string CONST_SURVEYCONTROL_OTHER="TMSAOB004O";
        private const string CONST_SURVEYCONTROL_ALLERGIES="TMSAOB004P";
        private const string CONST_SURVEYCONTROL_FAMILY_ALLERGIES="TMSAOB004Q";
        private const string CONST_SURVEYCONTROL_NOCOMMENTS="TMSAOB004R";

        /// <summary>
        /// Three answer levels shared by the five statement questions: loner, at least one friend,
        /// popular, bullied, and turns to grown-ups. The element code tells which statement an
        /// answer belongs to, and these codes tell the level.
        /// </summary>
        private const string CONST_STATEMENT_FALSE="TMSAOB005A";
        private const string CONST_STATEMENT_PARTLY_TRUE="TMSAOB005B";
        private const string CONST_STATEMENT_TRUE="TMSAOB005C";
        #endregion

        #region private members
        /// <summary>
        /// Creation header, set only through the write-only SchemaCreatedHeader property. Until it
        /// is set, SchemaCreatedDate and SchemaCreatedBy throw.
        /// </summary>
        private JournalSchemaDataHeaderObject schemaCreatedHeader = null;
        /// <summary>
        /// Starts as the default DateTime, which is DateTime.MinValue.
        /// getJournalInterventionResults writes the date without checking it, so a date that was
        /// never set is stored as that minimum value.
        /// </summary>
        private DateTime _PreSchoolVisitationDate = new DateTime();
        /// <summary>
        /// Flags start as NullableBoolean.Null, meaning unanswered. The writer emits a flag only
        /// when IsTrue holds, so Null and false are both left out of the result tree and cannot be
        /// told apart after a round trip.
        /// </summary>
        private NullableBoolean _MotherPresent = NullableBoolean.Null;
        private NullableBoolean _FatherPresent = NullableBoolean.Null;
        private NullableBoolean _OthersPresent = NullableBoolean.Null;
        private NullableBoolean _ChildAlone= NullableBoolean.Null;
        /// <summary>
        /// Text answers start as null. The writer skips a null string but writes an empty string,
        /// because the check is only against null.
        /// </summary>
        private string _ClassLevel = null;
        private NullableBoolean _YesPartnerContactPrior= NullableBoolean.Null;
        private NullableBoolean _NoPartnerContactPrior= NullableBoolean.Null;
        private string _WhoPartnerContactPrior = null;

        private NullableBoolean _YesPartnerContactAfter= NullableBoolean.Null;
        private NullableBoolean _NoPartnerContactAfter = NullableBoolean.Null;
        private string _WhoPartnerContactAfter = null;

        private NullableBoolean _PartnerInformationNoComments = NullableBoolean.Null;
        private NullableBoolean _PartnerInformationInteraction = NullableBoolean.Null;
        private NullableBoolean _PartnerInformationSchoolReadiness = NullableBoolean.Null;
        private NullableBoolean _PartnerInformationMotorFunction = NullableBoolean.Null;
        private NullableBoolean _PartnerInformationLanguage = NullableBoolean.Null;
        private NullableBoolean _PartnerInformationOther = NullableBoolean.Null;
        private string _PartnerInformationComments = null;


        private NullableBoolean _SurveyControlNoComments = NullableBoolean.Null;
        private NullableBoolean _SurveyControlFamily = NullableBoolean.Null;
        private NullableBoolean _SurveyControlHearing = NullableBoolean.Null;
        private NullableBoolean _SurveyControlMedicine = NullableBoolean.Null;
        private NullableBoolean _SurveyControlVaccination = NullableBoolean.Null;
        private NullableBoolean _SurveyControlRecreationScheme = NullableBoolean.Null;
        private NullableBoolean _SurveyControlIncontinence = NullableBoolean.Null;
        private NullableBoolean _SurveyControlContactProfessionalGroup = NullableBoolean.Null;
        private NullableBoolean _SurveyControlChildDevelopmentObservation = NullableBoolean.Null;
        private NullableBoolean _SurveyControlGrowth = NullableBoolean.Null;
        private NullableBoolean _SurveyControlAdmissions = NullableBoolean.Null;
        private NullableBoolean _SurveyControlChildHandicaps = NullableBoolean.Null;
        private NullableBoolean _SurveyControlSight = NullableBoolean.Null;
        private NullableBoolean _SurveyControlFamilyDiseases = NullableBoolean.Null;
        private NullableBoolean _SurveyControlSmokingInHome = NullableBoolean.Null;
        private NullableBoolean _SurveyControlOther = NullableBoolean.Null;
        private NullableBoolean _SurveyControlAllergies = NullableBoolean.Null;
        private NullableBoolean _SurveyControlFamilyAllergies = NullableBoolean.Null;
        private string _SurveyControlComments = null;

        /// <summary>
        /// One flag per answer level for each statement. The class does not keep the three levels
        /// mutually exclusive, so if more than one is true, the writer emits all of them in the
        /// order true, partly, false.
        /// </summary>
        private NullableBoolean _LonerFalse = NullableBoolean.Null;
        private NullableBoolean _LonerPartly = NullableBoolean.Null;
        private NullableBoolean _LonerTrue = NullableBoolean.Null;

        private NullableBoolean _AtLeastOneFriendFalse = NullableBoolean.Null;
        private NullableBoolean _AtLeastOneFriendPartly = NullableBoolean.Null;
        private NullableBoolean _AtLeastOneFriendTrue = NullableBoolean.Null;

        private NullableBoolean _PopularFalse = NullableBoolean.Null;
        private NullableBoolean _PopularPartly = NullableBoolean.Null;
        private NullableBoolean _PopularTrue = NullableBoolean.Null;

        private NullableBoolean _BulliedFalse = NullableBoolean.Null;
        private NullableBoolean _BulliedPartly = NullableBoolean.Null;
        private NullableBoolean _BulliedTrue = NullableBoolean.Null;

        private NullableBoolean _TurnToGrownUpsFalse = NullableBoolean.Null;
        private NullableBoolean _TurnToGrownUpsPartly = NullableBoolean.Null;
        private NullableBoolean _TurnToGrownUpsTrue = NullableBoolean.Null;

        /// <summary>
        /// The writer adds Referral only when it is true. Output from this class therefore never
        /// carries a false referral, although setFromResult takes whatever binary value it finds.
        /// </summary>
        private NullableBoolean _Referral = NullableBoolean.Null;
        private string _ChildPotential = null;
        #endregion

        #region overriden From JournalSchema

        /// <summary>
        /// Supplies the root result type to the base class. getJournalInterventionResults tags its
        /// root node with the same constant.
        /// </summary>
        protected override String GetResultType() { return RESULT_TYPE; }

        #endregion

        /// <summary>
        /// Fixed display title of the schema. It is the same for every instance and does not depend
        /// on the answers.
        /// </summary>
        public string SchemaTitel { get { return "Skolejournal - Spørgeskema"; } }

        /// <summary>
        /// Reads the documented date from the base Header. If no header is attached, it throws a
        /// plain Exception instead of returning a default.
        /// </summary>
        public DateTime Documented
        {
            get
            {
                if (Header == null)
                    throw new Exception("The pre-school questionnaire schema selected does not have a header associated.");
                return Header.DocumentedDate;
            }
        }

        /// <summary>
        /// Has the same header requirement as Documented. Returns the id stored as DocumentedBy on
        /// the current header.
        /// </summary>
        public int DocumentedBy
        {
            get
            {
                if (Header == null)
                    throw new Exception("The pre-school questionnaire schema selected does not have a header associated.");
                return Header.DocumentedBy;
            }
        }

        /// <summary>
        /// Write-only. Callers must assign the creation header before reading SchemaCreatedDate or
        /// SchemaCreatedBy, and assigning null makes those getters throw again.
        /// </summary>
        public JournalSchemaDataHeaderObject SchemaCreatedHeader
        {
            set { schemaCreatedHeader = value; }
        }

        /// <summary>
        /// Read from the separately supplied creation header, not from the base Header. The
        /// creation date and Documented therefore come from two header objects and need not match.
        /// </summary>
        public DateTime SchemaCreatedDate
        {
            get
            {
              
                if (schemaCreatedHeader == null)
                    throw new Exception("The pre-school questionnaire schema selected does not have a creation header associated.");
                return schemaCreatedHeader.DocumentedDate;
            }
        }
        /// <summary>
        /// Has the same creation-header precondition as SchemaCreatedDate and returns that header's
        /// DocumentedBy id.
        /// </summary>
        public int SchemaCreatedBy
        {
            get
            {
                if (schemaCreatedHeader == null)
                    throw new Exception("The pre-school questionnaire schema selected does not have a creation header associated.");
                return schemaCreatedHeader.DocumentedBy;
            }
        }

        #region public members
        /// <summary>
        /// Plain accessor with no validation. Whatever value is stored here is always written as
        /// the first sub-result.
        /// </summary>
        public DateTime PreSchoolVisitationDate
        {
            get { return _PreSchoolVisitationDate; }
            set { _PreSchoolVisitationDate = value; }
        }

        /// <summary>
        /// The four presence flags are independent of each other. For example, MotherPresent and
        /// FatherPresent can both be true, and each then yields its own sub-result.
        /// </summary>
        public NullableBoolean MotherPresent 
        {
            get { return _MotherPresent; }
            set { _MotherPresent = value; }
        }
       
        public NullableBoolean FatherPresent
        {
            get { return _FatherPresent; }
            set { _FatherPresent = value; }
        }
      
        public NullableBoolean OthersPresent
        {
            get { return _OthersPresent; }
            set { _OthersPresent = value; }
        }

        public NullableBoolean ChildAlone
        {
            get { return _ChildAlone; }
            set { _ChildAlone = value; }
        }

        /// <summary>
        /// Written under ELEM_CLASS_LEVEL whenever it is not null. Reading back replaces it with
        /// the stored string.
        /// </summary>
        public string ClassLevel
        {
            get { return _ClassLevel; }
            set { _ClassLevel = value; }
        }

        /// <summary>
        /// The yes and no flags are separate. If both are true, both are written as two sub-results
        /// with the same element code, and reading them back sets both flags again.
        /// </summary>
        public NullableBoolean YesPartnerContactPrior
        {
            get { return _YesPartnerContactPrior; }
            set { _YesPartnerContactPrior = value; }
        }

        public NullableBoolean NoPartnerContactPrior
        {
            get { return _NoPartnerContactPrior; }
            set { _NoPartnerContactPrior = value; }
        }

        /// <summary>
        /// Free text written under its own element code, whatever the yes and no flags say.
        /// </summary>
        public string WhoPartnerContactPrior
        {
            get { return _WhoPartnerContactPrior; }
            set { _WhoPartnerContactPrior = value; }
        }

        public NullableBoolean YesPartnerContactAfter
        {
            get { return _YesPartnerContactAfter; }
            set { _YesPartnerContactAfter = value; }
        }

        public NullableBoolean NoPartnerContactAfter
        {
            get { return _NoPartnerContactAfter; }
            set { _NoPartnerContactAfter = value; }
        }

        public string WhoPartnerContactAfter
        {
            get { return _WhoPartnerContactAfter; }
            set { _WhoPartnerContactAfter = value; }
        }  

        /// <summary>
        /// The no-comments option is just another flag. Setting it does not clear the other
        /// partner-information flags, and the writer emits every one of them that is true.
        /// </summary>
        public NullableBoolean PartnerInformationNoComments
        {
            get { return _PartnerInformationNoComments; }
            set { _PartnerInformationNoComments = value; }
        }

        public NullableBoolean PartnerInformationInteraction
        {
            get { return _PartnerInformationInteraction; }
            set { _PartnerInformationInteraction = value; }
        }

        public NullableBoolean PartnerInformationSchoolReadiness
        {
            get { return _PartnerInformationSchoolReadiness; }
            set { _PartnerInformationSchoolReadiness = value; }
        }

        public NullableBoolean PartnerInformationMotorFunction
        {
            get { return _PartnerInformationMotorFunction; }
            set { _PartnerInformationMotorFunction = value; }
        }

        public NullableBoolean PartnerInformationLanguage
        {
            get { return _PartnerInformationLanguage; }
            set { _PartnerInformationLanguage = value; }
        }

        public NullableBoolean PartnerInformationOther
        {
            get { return _PartnerInformationOther; }
            set { _PartnerInformationOther = value; }
        }

        public string PartnerInformationComments
        {
            get { return _PartnerInformationComments; }
            set { _PartnerInformationComments = value; }
        }

        /// <summary>
        /// Like the partner no-comments option, this flag sits beside the other survey-control
        /// flags without clearing them. Each true flag is written separately under
        /// ELEM_SURVEYCONTROL.
        /// </summary>
        public NullableBoolean SurveyControlNoComments
        {
            get { return _SurveyControlNoComments; }
            set { _SurveyControlNoComments = value; }
        }

        public NullableBoolean SurveyControlFamily
        {
            get { return _SurveyControlFamily; }
            set { _SurveyControlFamily = value; }
        }

        public NullableBoolean SurveyControlHearing
        {
            get { return _SurveyControlHearing; }
            set { _SurveyControlHearing = value; }
        }

        public NullableBoolean SurveyControlMedicine
        {
            get { return _SurveyControlMedicine; }
            set { _SurveyControlMedicine = value; }
        }

        public NullableBoolean SurveyControlVaccination
        {
            get { return _SurveyControlVaccination; }
            set { _SurveyControlVaccination = value; }
        }

        public NullableBoolean SurveyControlRecreationScheme
        {
            get { return _SurveyControlRecreationScheme; }
            set { _SurveyControlRecreationScheme = value; }
        }

        public NullableBoolean SurveyControlIncontinence
        {
            get { return _SurveyControlIncontinence; }
            set { _SurveyControlIncontinence = value; }
        }

        public NullableBoolean SurveyControlContactProfessionalGroup
        {
            get { return _SurveyControlContactProfessionalGroup; }
            set { _SurveyControlContactProfessionalGroup = value; }
        }
        public NullableBoolean SurveyControlChildDevelopmentObservation
        {
            get { return _SurveyControlChildDevelopmentObservation; }
            set { _SurveyControlChildDevelopmentObservation = value; }
        }   
        public NullableBoolean SurveyControlGrowth
        {
            get { return _SurveyControlGrowth; }
            set { _SurveyControlGrowth = value; }
        }   
        public NullableBoolean SurveyControlAdmissions
        {
            get { return _SurveyControlAdmissions; }
            set { _SurveyControlAdmissions = value; }
        }   
        public NullableBoolean SurveyControlChildHandicaps
        {
            get { return _SurveyControlChildHandicaps; }
            set { _SurveyControlChildHandicaps = value; }
        }   
        public NullableBoolean SurveyControlSight
        {
            get { return _SurveyControlSight; }
            set { _SurveyControlSight = value; }
        }   
        public NullableBoolean SurveyControlFamilyDiseases
        {
            get { return _SurveyControlFamilyDiseases; }
            set { _SurveyControlFamilyDiseases = value; }
        }   

        public NullableBoolean SurveyControlSmokingInHome
        {
            get { return _SurveyControlSmokingInHome; }
            set { _SurveyControlSmokingInHome = value; }
        }   

        public NullableBoolean SurveyControlOther
        {
            get { return _SurveyControlOther; }
            set { _SurveyControlOther = value; }
        }   

        public NullableBoolean SurveyControlAllergies
        {
            get { return _SurveyControlAllergies; }
            set { _SurveyControlAllergies = value; }
        }   

        public NullableBoolean SurveyControlFamilyAllergies
        {
            get { return _SurveyControlFamilyAllergies; }
            set { _SurveyControlFamilyAllergies = value; }
        }   
        /// <summary>
        /// Free text for the survey-control question, written under ELEM_SURVEYCONTROL_COMMENTS
        /// when it is not null.
        /// </summary>
        public string SurveyControlComments
        {
            get { return _SurveyControlComments; }
            set { _SurveyControlComments = value; }
        }   

        /// <summary>
        /// Example: with LonerTrue and LonerFalse both true, the writer adds two ELEM_LONER
        /// sub-results, first CONST_STATEMENT_TRUE and then CONST_STATEMENT_FALSE. Reading them
        /// back sets both flags.
        /// </summary>
        public NullableBoolean LonerFalse
        {
            get { return _LonerFalse; }
            set { _LonerFalse = value; }
        }
        public NullableBoolean LonerPartly
        {
            get { return _LonerPartly; }
            set { _LonerPartly = value; }
        }
        public NullableBoolean LonerTrue
        {
            get { return _LonerTrue; }
            set { _LonerTrue = value; }
        }

        public NullableBoolean AtLeastOneFriendFalse
        {
            get { return _AtLeastOneFriendFalse; }
            set { _AtLeastOneFriendFalse = value; }
        }
        public NullableBoolean AtLeastOneFriendPartly
        {
            get { return _AtLeastOneFriendPartly; }
            set { _AtLeastOneFriendPartly = value; }
        }
        public NullableBoolean AtLeastOneFriendTrue
        {
            get { return _AtLeastOneFriendTrue; }
            set { _AtLeastOneFriendTrue = value; }
        }

        public NullableBoolean PopularFalse
        {
            get { return _PopularFalse; }
            set { _PopularFalse = value; }
        }
        public NullableBoolean PopularPartly
        {
            get { return _PopularPartly; }
            set { _PopularPartly = value; }
        }
        public NullableBoolean PopularTrue
        {
            get { return _PopularTrue; }
            set { _PopularTrue = value; }
        }

        public NullableBoolean BulliedFalse
        {
            get { return _BulliedFalse; }
            set { _BulliedFalse = value; }
        }
        public NullableBoolean BulliedPartly
        {
            get { return _BulliedPartly; }
            set { _BulliedPartly = value; }
        }
        public NullableBoolean BulliedTrue
        {
            get { return _BulliedTrue; }
            set { _BulliedTrue = value; }
        }

        public NullableBoolean TurnToGrownUpsFalse
        {
            get { return _TurnToGrownUpsFalse; }
            set { _TurnToGrownUpsFalse = value; }
        }
        public NullableBoolean TurnToGrownUpsPartly
        {
            get { return _TurnToGrownUpsPartly; }
            set { _TurnToGrownUpsPartly = value; }
        }
        public NullableBoolean TurnToGrownUpsTrue
        {
            get { return _TurnToGrownUpsTrue; }
            set { _TurnToGrownUpsTrue = value; }
        }

        /// <summary>
        /// Written through BinarySimple, not KlassSimple, so it carries a binary value rather than
        /// an option code.
        /// </summary>
        public NullableBoolean Referral
        {
            get { return _Referral; }
            set { _Referral = value; }
        }
        /// <summary>
        /// Free-text answer, written last in the result tree when it is not null.
        /// </summary>
        public string ChildPotential
        {
            get { return _ChildPotential; }
            set { _ChildPotential = value; }
        }
        #endregion

        #region overridden: Journal interventionresult

        /// <summary>
        /// Builds the result tree from the current property values. Returns an empty array when
        /// hasChanges is false; otherwise it returns a one-element array holding the root node.
        /// Example: a record with only the date set and MotherPresent true gives a root with two
        /// sub-results, the date and the mother-present option.
        /// </summary>
        public override JournalInterventionResultObject[] getJournalInterventionResults()
        {
            // Guard on the base class change marker. Without changes, callers get an empty array.
            // setFromResult reads element zero, so an empty array cannot be handed back to it.
            if (hasChanges)
            {
                string thisResultType = RESULT_TYPE;

                // The root node is tagged RESULT_TYPE. Every answer hangs beneath it as a
                // sub-result, in the order the code below adds them.
                JournalInterventionResultObject mainNode = new JournalInterventionResultObject();
                mainNode.ResultType = thisResultType;
                // A new list is created on each call, so repeated calls do not accumulate earlier
                // sub-results. The date sub-result is added first and without any condition.
                mainNode.SubResults = new List<JournalInterventionResultObject>();


                //DATE:
                mainNode.SubResults.Add((new DateSimple(ELEM_PRESCHOOL_VISITATION_DATE, this.PreSchoolVisitationDate)).Result);

                //Present at visitation (multiple):
                if (MotherPresent.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_PRESENT_AT_VISITATION,CONST_MOTHER_PRESENT)).Result);
                // Each presence flag that IsTrue adds its own sub-result under the shared element
                // code. With MotherPresent and FatherPresent true, two sub-results are added,
                // carrying CONST_MOTHER_PRESENT and CONST_FATHER_PRESENT.
                if (FatherPresent.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_PRESENT_AT_VISITATION,CONST_FATHER_PRESENT)).Result);
                if (OthersPresent.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_PRESENT_AT_VISITATION,CONST_OTHERS_PRESENT)).Result);
                if (ChildAlone.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_PRESENT_AT_VISITATION,CONST_CHILD_ALONE)).Result);

                // Text answers are checked only against null before being wrapped in StrSimple
                // under their element code.
                if (ClassLevel != null)
                    mainNode.SubResults.Add((new StrSimple(ELEM_CLASS_LEVEL,this.ClassLevel)).Result);

                // Yes and no for prior contact are checked independently. Both, one or neither may
                // be written.
                if (YesPartnerContactPrior.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_PARTNER_CONTACT_PRIOR,CONST_YES_PARTNER_CONTACT_PRIOR)).Result);
                if (NoPartnerContactPrior.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_PARTNER_CONTACT_PRIOR,CONST_NO_PARTNER_CONTACT_PRIOR)).Result);
                if (WhoPartnerContactPrior != null)
                    mainNode.SubResults.Add((new StrSimple(ELEM_WHO_PARTNER_CONTACT_PRIOR,this.WhoPartnerContactPrior)).Result);

                // The after-contact constants hold the same codes as the prior ones. Only
                // ELEM_PARTNER_CONTACT_AFTER marks these sub-results as answers to the after
                // question.
                if (YesPartnerContactAfter.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_PARTNER_CONTACT_AFTER,CONST_YES_PARTNER_CONTACT_AFTER)).Result);
                if (NoPartnerContactAfter.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_PARTNER_CONTACT_AFTER,CONST_NO_PARTNER_CONTACT_AFTER)).Result);
                if (WhoPartnerContactAfter != null)
                    mainNode.SubResults.Add((new StrSimple(ELEM_WHO_PARTNER_CONTACT_AFTER,this.WhoPartnerContactAfter)).Result);


                // Each true partner-information flag adds one sub-result, so the number of
                // sub-results here ranges from zero to six.
                if (PartnerInformationNoComments.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_PARTNER_INFORMATION,CONST_PARTNER_INFORMATION_NO_COMMENTS)).Result);
                if (PartnerInformationInteraction.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_PARTNER_INFORMATION,CONST_PARTNER_INFORMATION_INTERACTION)).Result);
                if (PartnerInformationSchoolReadiness.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_PARTNER_INFORMATION,CONST_PARTNER_INFORMATION_SCHOOL_READINESS)).Result);
                if (PartnerInformationMotorFunction.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_PARTNER_INFORMATION,CONST_PARTNER_INFORMATION_MOTOR_FUNCTION)).Result);
                if (PartnerInformationLanguage.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_PARTNER_INFORMATION,CONST_PARTNER_INFORMATION_LANGUAGE)).Result);
                if (PartnerInformationOther.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_PARTNER_INFORMATION,CONST_PARTNER_INFORMATION_OTHER)).Result);
                if (PartnerInformationComments != null)
                    mainNode.SubResults.Add((new StrSimple(ELEM_PARTNER_INFORMATION_COMMENTS,this.PartnerInformationComments)).Result);


                // Survey control is written with no-comments first. setFromResult checks
                // no-comments last, but its checks are independent, so that order does not change
                // which flags are set.
                if (SurveyControlNoComments.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_SURVEYCONTROL, CONST_SURVEYCONTROL_NOCOMMENTS)).Result);
                if (SurveyControlFamily.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_SURVEYCONTROL, CONST_SURVEYCONTROL_FAMILY)).Result);
                if (SurveyControlHearing.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_SURVEYCONTROL, CONST_SURVEYCONTROL_HEARING)).Result);
                if (SurveyControlMedicine.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_SURVEYCONTROL, CONST_SURVEYCONTROL_MEDICINE)).Result);
                if (SurveyControlVaccination.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_SURVEYCONTROL, CONST_SURVEYCONTROL_VACCINATION)).Result);
                if (SurveyControlRecreationScheme.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_SURVEYCONTROL, CONST_SURVEYCONTROL_RECREATION_SCHEME)).Result);
                if (SurveyControlIncontinence.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_SURVEYCONTROL, CONST_SURVEYCONTROL_INCONTINENCE)).Result);
                if (SurveyControlContactProfessionalGroup.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_SURVEYCONTROL, CONST_SURVEYCONTROL_CONTACT_PROFESSIONAL_GROUP)).Result);
                if (SurveyControlChildDevelopmentObservation.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_SURVEYCONTROL, CONST_SURVEYCONTROL_CHILD_DEVELOPMENT_OBSERVATION)).Result);
                if (SurveyControlGrowth.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_SURVEYCONTROL, CONST_SURVEYCONTROL_GROWTH)).Result);
                if (SurveyControlAdmissions.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_SURVEYCONTROL, CONST_SURVEYCONTROL_ADMISSIONS)).Result);
                if (SurveyControlChildHandicaps.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_SURVEYCONTROL, CONST_SURVEYCONTROL_CHILD_HANDICAPS)).Result);
                if (SurveyControlSight.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_SURVEYCONTROL, CONST_SURVEYCONTROL_SIGHT)).Result);
                if (SurveyControlFamilyDiseases.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_SURVEYCONTROL, CONST_SURVEYCONTROL_FAMILY_DISEASES)).Result);
                if (SurveyControlSmokingInHome.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_SURVEYCONTROL, CONST_SURVEYCONTROL_SMOKING_IN_HOME)).Result);
                if (SurveyControlOther.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_SURVEYCONTROL, CONST_SURVEYCONTROL_OTHER)).Result);
                if (SurveyControlAllergies.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_SURVEYCONTROL, CONST_SURVEYCONTROL_ALLERGIES)).Result);
                if (SurveyControlFamilyAllergies.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_SURVEYCONTROL, CONST_SURVEYCONTROL_FAMILY_ALLERGIES)).Result);
                if (SurveyControlComments != null)
                    mainNode.SubResults.Add((new StrSimple(ELEM_SURVEYCONTROL_COMMENTS, this.SurveyControlComments)).Result);


                // For each statement question, the levels are written in the order true, partly,
                // false. Every level whose flag IsTrue is written, not just one.
                if (LonerTrue.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_LONER, CONST_STATEMENT_TRUE)).Result);
                if (LonerPartly.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_LONER, CONST_STATEMENT_PARTLY_TRUE)).Result);
                if (LonerFalse.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_LONER, CONST_STATEMENT_FALSE)).Result);


                if (AtLeastOneFriendTrue.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_AT_LEAST_ONE_FRIEND, CONST_STATEMENT_TRUE)).Result);
                if (AtLeastOneFriendPartly.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_AT_LEAST_ONE_FRIEND, CONST_STATEMENT_PARTLY_TRUE)).Result);
                if (AtLeastOneFriendFalse.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_AT_LEAST_ONE_FRIEND, CONST_STATEMENT_FALSE)).Result);
            

                if (PopularTrue.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_POPULAR, CONST_STATEMENT_TRUE)).Result);
                if (PopularPartly.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_POPULAR, CONST_STATEMENT_PARTLY_TRUE)).Result);
                if (PopularFalse.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_POPULAR, CONST_STATEMENT_FALSE)).Result);


                if (BulliedTrue.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_BULLIED, CONST_STATEMENT_TRUE)).Result);
                if (BulliedPartly.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_BULLIED, CONST_STATEMENT_PARTLY_TRUE)).Result);
                if (BulliedFalse.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_BULLIED, CONST_STATEMENT_FALSE)).Result);


                if (TurnToGrownUpsTrue.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_TURN_TO_GROWN_UPS, CONST_STATEMENT_TRUE)).Result);
                if (TurnToGrownUpsPartly.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_TURN_TO_GROWN_UPS, CONST_STATEMENT_PARTLY_TRUE)).Result);
                if (TurnToGrownUpsFalse.IsTrue)
                    mainNode.SubResults.Add((new KlassSimple(ELEM_TURN_TO_GROWN_UPS, CONST_STATEMENT_FALSE)).Result);
           

                // Written only when IsTrue holds, so the Referral.Value passed to BinarySimple is
                // always true at this point.
                if(Referral.IsTrue)
                    mainNode.SubResults.Add((new BinarySimple(ELEM_REFERRAL, Referral.Value)).Result);

                // The child-potential text is the final sub-result whenever it is not null.
                if (ChildPotential != null)
                    mainNode.SubResults.Add((new StrSimple(ELEM_CHILD_POTENTIAL, this.ChildPotential)).Result);

                // Wraps the single root node in an array to match the base class signature.
                return new JournalInterventionResultObject[]{mainNode};
            }
            // No changes means no results. Callers see an empty array, not null.
            return new JournalInterventionResultObject[]{};
        }
        #endregion

        #region overridden: Journal Schema Result'ing

        /// <summary>
        /// Loads answers from a stored result tree. Precondition: JIRO has at least one element,
        /// and the first element has a non-null SubResults list; any further root nodes are not
        /// read. The method only sets flags to true and assigns strings and values. Options missing
        /// from the input keep whatever value the instance already held, so loading into a new
        /// instance gives exactly the stored answers.
        /// </summary>
        public override void setFromResult(JournalInterventionResultObject[] JIRO)
        {
            // Takes the sub-result list by reference, so the Sort call below reorders the caller's
            // list in place.
            List<JournalInterventionResultObject> JIROListe = JIRO[0].SubResults;
            // Sorts with InterventionResultSorter before dispatch. When the same text or date
            // element appears more than once, the one that comes last after sorting determines the
            // final property value.
            JIROListe.Sort(new InterventionResultSorter());


            // Each sub-result is matched on ResultType by ordinal string equality against the
            // element codes. A ResultType matching none of them is skipped without error.
            foreach (JournalInterventionResultObject iro in JIROListe)
            {
                // Unwraps the date through DateSimple and overwrites PreSchoolVisitationDate.
                if(iro.ResultType == ELEM_PRESCHOOL_VISITATION_DATE)
                {
                    this.PreSchoolVisitationDate=new PrireRel.Journal.ArcheTypes.DateSimple(iro).DateValue;
                }else if(iro.ResultType == ELEM_PRESENT_AT_VISITATION)
                {
                    // Reads the class id once into element and compares it with each presence
                    // code. Only one code can match a given sub-result, so several presence flags
                    // are set only when several sub-results are present.
                    string element = new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue;
                    if(element==CONST_MOTHER_PRESENT)
                    {
                        MotherPresent=true;
                    }
                    if (element == CONST_FATHER_PRESENT)
                    {
                        FatherPresent=true;
                    }
                    if (element == CONST_OTHERS_PRESENT)
                    {
                        OthersPresent=true;
                    }
                    if (element == CONST_CHILD_ALONE)
                    {
                        ChildAlone=true;
                    }
                }else if(iro.ResultType == ELEM_CLASS_LEVEL)
                {
                    this.ClassLevel =new PrireRel.Journal.ArcheTypes.StrSimple(iro).StringValue;
                }else if(iro.ResultType == ELEM_PARTNER_CONTACT_PRIOR)
                {   
                    // Builds a new KlassSimple wrapper for each comparison. The value codes are
                    // shared with the after-contact question, so the enclosing ResultType check is
                    // what sends a yes code to the prior flag and not the after flag.
                    if(new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue==CONST_YES_PARTNER_CONTACT_PRIOR)
                    {
                        YesPartnerContactPrior=true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_NO_PARTNER_CONTACT_PRIOR)
                    {
                        NoPartnerContactPrior=true;
                    }
                }else if(iro.ResultType == ELEM_WHO_PARTNER_CONTACT_PRIOR)
                {
                    WhoPartnerContactPrior =new PrireRel.Journal.ArcheTypes.StrSimple(iro).StringValue;
                }else if(iro.ResultType == ELEM_PARTNER_CONTACT_AFTER)
                {
                    // Reached only for ELEM_PARTNER_CONTACT_AFTER. The same yes and no codes as
                    // the prior question set the after flags here.
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_YES_PARTNER_CONTACT_AFTER)
                    {
                        YesPartnerContactAfter = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_NO_PARTNER_CONTACT_AFTER)
                    {
                        NoPartnerContactAfter = true;
                    }
                }else if(iro.ResultType == ELEM_WHO_PARTNER_CONTACT_AFTER)
                {
                    WhoPartnerContactAfter =new PrireRel.Journal.ArcheTypes.StrSimple(iro).StringValue;
                }else if(iro.ResultType == ELEM_PARTNER_INFORMATION)
                {
                    // Compares the class id with each of the six partner-information codes. The
                    // matching one sets its flag to true, and the others are left as they were.
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_PARTNER_INFORMATION_NO_COMMENTS)
                    {
                        PartnerInformationNoComments = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_PARTNER_INFORMATION_INTERACTION)
                    {
                        PartnerInformationInteraction =true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_PARTNER_INFORMATION_SCHOOL_READINESS)
                    {
                        PartnerInformationSchoolReadiness = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_PARTNER_INFORMATION_MOTOR_FUNCTION)
                    {
                        PartnerInformationMotorFunction = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_PARTNER_INFORMATION_LANGUAGE)
                    {
                        PartnerInformationLanguage = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_PARTNER_INFORMATION_OTHER)
                    {
                        PartnerInformationOther =true;
                    }
                } else if (iro.ResultType == ELEM_PARTNER_INFORMATION_COMMENTS)
                {
                    PartnerInformationComments = new PrireRel.Journal.ArcheTypes.StrSimple(iro).StringValue;
                }else if(iro.ResultType == ELEM_SURVEYCONTROL)
                {
                    // Example: a sub-result of type ELEM_SURVEYCONTROL whose class id equals
                    // CONST_SURVEYCONTROL_SIGHT sets only SurveyControlSight to true. The other
                    // seventeen comparisons fail and touch nothing.
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_SURVEYCONTROL_FAMILY)
                    {
                        SurveyControlFamily = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_SURVEYCONTROL_HEARING)
                    {
                        SurveyControlHearing = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_SURVEYCONTROL_MEDICINE)
                    {
                        SurveyControlMedicine = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_SURVEYCONTROL_VACCINATION)
                    {
                        SurveyControlVaccination = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_SURVEYCONTROL_RECREATION_SCHEME)
                    {
                        SurveyControlRecreationScheme = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_SURVEYCONTROL_INCONTINENCE)
                    {
                        SurveyControlIncontinence = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_SURVEYCONTROL_CONTACT_PROFESSIONAL_GROUP)
                    {
                        SurveyControlContactProfessionalGroup = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_SURVEYCONTROL_CHILD_DEVELOPMENT_OBSERVATION)
                    {
                        SurveyControlChildDevelopmentObservation = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_SURVEYCONTROL_GROWTH)
                    {
                        SurveyControlGrowth = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_SURVEYCONTROL_ADMISSIONS)
                    {
                        SurveyControlAdmissions = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_SURVEYCONTROL_CHILD_HANDICAPS)
                    {
                        SurveyControlChildHandicaps = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_SURVEYCONTROL_SIGHT)
                    {
                        SurveyControlSight = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_SURVEYCONTROL_FAMILY_DISEASES)
                    {
                        SurveyControlFamilyDiseases = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_SURVEYCONTROL_SMOKING_IN_HOME)
                    {
                        SurveyControlSmokingInHome = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_SURVEYCONTROL_OTHER)
                    {
                        SurveyControlOther = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_SURVEYCONTROL_ALLERGIES)
                    {
                        SurveyControlAllergies = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_SURVEYCONTROL_FAMILY_ALLERGIES)
                    {
                        SurveyControlFamilyAllergies = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue == CONST_SURVEYCONTROL_NOCOMMENTS)
                    {
                        SurveyControlNoComments = true;
                    }
                }else if(iro.ResultType == ELEM_SURVEYCONTROL_COMMENTS)
                {
                    SurveyControlComments = new PrireRel.Journal.ArcheTypes.StrSimple(iro).StringValue;
                }else if(iro.ResultType == ELEM_LONER)
                {
                    // The statement questions follow one pattern: read the class id once, then set
                    // the flag for whichever of the three levels matches. For example,
                    // CONST_STATEMENT_PARTLY_TRUE under ELEM_LONER sets only LonerPartly.
                    string element = new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue;
                    if(element==CONST_STATEMENT_TRUE)
                    {
                        LonerTrue = true;
                    }
                    if (element == CONST_STATEMENT_PARTLY_TRUE)
                    {
                        LonerPartly = true;
                    }
                    if (element == CONST_STATEMENT_FALSE)
                    {
                        LonerFalse = true;
                    }
                }else if(iro.ResultType == ELEM_AT_LEAST_ONE_FRIEND)
                {
                    string element = new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue;
                    if (element == CONST_STATEMENT_TRUE)
                    {
                        AtLeastOneFriendTrue = true;
                    }
                    if (element == CONST_STATEMENT_PARTLY_TRUE)
                    {
                        AtLeastOneFriendPartly = true;
                    }
                    if (element == CONST_STATEMENT_FALSE)
                    {
                        AtLeastOneFriendFalse = true;
                    }
                }else if(iro.ResultType == ELEM_POPULAR)
                {
                    string element = new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue;
                    if (element == CONST_STATEMENT_TRUE)
                    {
                        PopularTrue = true;
                    }
                    if (element == CONST_STATEMENT_PARTLY_TRUE)
                    {
                        PopularPartly = true;
                    }
                    if (element == CONST_STATEMENT_FALSE)
                    {
                        PopularFalse = true;
                    }
                }else if(iro.ResultType == ELEM_BULLIED)
                {
                    string element = new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue;
                    if (element == CONST_STATEMENT_TRUE)
                    {
                        BulliedTrue = true;
                    }
                    if (element == CONST_STATEMENT_PARTLY_TRUE)
                    {
                        BulliedPartly = true;
                    }
                    if (element == CONST_STATEMENT_FALSE)
                    {
                        BulliedFalse = true;
                    }
                }else if(iro.ResultType == ELEM_TURN_TO_GROWN_UPS)
                {
                    string element = new PrireRel.Journal.ArcheTypes.KlassSimple(iro).KlassIdValue;
                    if (element == CONST_STATEMENT_TRUE)
                    {
                        TurnToGrownUpsTrue = true;
                    }
                    if (element == CONST_STATEMENT_PARTLY_TRUE)
                    {
                        TurnToGrownUpsPartly = true;
                    }
                    if (element == CONST_STATEMENT_FALSE)
                    {
                        TurnToGrownUpsFalse = true;
                    }
                }else if(iro.ResultType == ELEM_REFERRAL)
                {
                    // Takes the stored binary value as it is. Unlike the option flags, which are
                    // only ever set to true, this can assign either truth value.
                    Referral = new PrireRel.Journal.ArcheTypes.BinarySimple(iro).BinaryValue;
                }else if(iro.ResultType == ELEM_CHILD_POTENTIAL)
                {
                    // Overwrites ChildPotential with the stored text, including an empty string if
                    // that is what was stored.
                    ChildPotential = new PrireRel.Journal.ArcheTypes.StrSimple(iro).StringValue;
                }
              
            }
         

            // Marks the object as unchanged after loading. From then on,
            // getJournalInterventionResults returns an empty array until hasChanges is set again
            // by other code, since the property setters here do not touch it.
            base.hasChanges = false;
        }
        #endregion
    }
}
