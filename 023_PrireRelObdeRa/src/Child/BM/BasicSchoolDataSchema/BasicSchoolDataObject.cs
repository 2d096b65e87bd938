/*
 * Holds the answers of one school questionnaire as typed properties and converts them to and from
 * a single journal intervention result whose sub-results each carry one element id.
 * getJournalInterventionResults walks the properties in a fixed order and adds a sub-result only
 * for answered values: true flags, non-null strings, non-null heights, and dates other than
 * DateTime.MinValue. setFromResult sorts the incoming sub-results and matches each ResultType
 * against the same element ids to set the matching property. The element-id and class-id strings
 * are the shared vocabulary of both directions. The inherited hasChanges flag decides whether
 * anything is written, and loading clears it.
 */
using System;
using System.Collections.Generic;
using NullableTypes;
using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;

namespace PrireRel.ObdeRa.Child.BM.BasicSchoolDataSchema
{
    /// <summary>
    /// The class represents valid results to the schema "Basic School Data" ("Basal skoledata").
    /// 
    /// After creating or updating the object with changed values, the method "getJournalInterventionResults" gets the valid 
    /// values for this schema.
    /// when reading the results result by result this schema should be created as it will contain all valid results.
    /// 
    /// Note that you must use both the nullable properties and the DateTime properties to get a valid result back.
    /// 
    /// The schema contains the following structured data elements:
    ///     - ClassLevel (nullable string)
    ///     - RecreationSchemeYes/ RecreationSchemeNo 
    ///     - RecreationSchemeWhich (nullable string)
    ///     
    ///     - LivesAtBothBiologicalParents (nullable bool - checkbox)
    ///     - LivesAtMother (nullable bool - checkbox)
    ///     - LivesAtFather (nullable bool - checkbox)
    ///     - LivesAtMotherAndFatherInTurn (nullable bool - checkbox)
    ///     - LivesAtJoinedFamily (nullable bool - checkbox)
    ///     - LivesAtOther (nullable bool - checkbox)
    ///     - LivesAtOtherWhoSpec (nullable string)
    ///     - LivesAtChangedFamilyStatus (nullable bool - yes/no)
    ///     - LivesAtChangedFamilyStatus1 (DateTime.MinValue if not set)
    ///     - LivesAtChangedFamilyStatus2 (DateTime.MinValue if not set)
    ///     - LivesAtChangedFamilyStatus3 (DateTime.MinValue if not set)
    ///     
    ///     - CustodyJoint (nullable bool - checkbox)
    ///     - CustodyMother (nullable bool - checkbox)
    ///     - CustodyFather (nullable bool - checkbox)
    ///     - CustodyChangedStatus (nullable bool - yes/no)
    ///     - CustodyChangedStatus1 (DateTime.MinValue if not set)
    ///     - CustodyChangedStatus2 (DateTime.MinValue if not set)
    ///     - CustodyChangedStatus3 (DateTime.MinValue if not set)
    ///     
    ///     - LivesWithSmokingParentsYes (nullable bool - yes/no)
    ///     - LivesWithSmokingParentsNo (nullable bool - yes/no)
    ///     
    ///     - ChildAllergyYes (nullable bool - yes/no)
    ///     - ChildAllergyNo (nullable bool - yes/no)
    ///     - ChildAllergyDoNotKnow (nullable bool - yes/no) // (Do not know)
    ///     - ChildAllergyWhich (nullable string) // Hvilke?
    ///     - ChildEczemaYes (nullable bool - yes/no)
    ///     - ChildEczemaNo (nullable bool - yes/no)
    ///     - ChildAllergyChangedStatus (nullable bool - yes/no)
    ///     - ChildAllergyChangedStatus1 (DateTime.MinValue if not set)
    ///     - ChildAllergyChangedStatus2 (DateTime.MinValue if not set)
    ///     - ChildAllergyChangedStatus3 (DateTime.MinValue if not set)
    ///     
    ///     - ChildHandicapDiseasesYes (nullable bool - yes/no)
    ///     - ChildHandicapDiseasesNo (nullable bool - yes/no)
    ///     - ChildHandicapDiseasesWhich (nullable string)
    ///     - HandicapDiseasesChangedStatus (nullable bool - yes/no)
    ///     - HandicapDiseasesChangedStatus1 (DateTime.MinValue if not set)
    ///     - HandicapDiseasesChangedStatus2 (DateTime.MinValue if not set)
    ///     - HandicapDiseasesChangedStatus3 (DateTime.MinValue if not set)
    ///     
    ///     - ChildGetsMedicineRegularlyYes (nullable bool - yes/no)
    ///     - ChildGetsMedicineRegularlyNo (nullable bool - yes/no)  
    ///     - ChildGetsMedicineRegularlyWhich (nullable string)
    ///     - ChildGetsMedicineRegularlyChangedStatus (nullable bool - yes/no)
    ///     - ChildGetsMedicineRegularlyChangedStatus1 (DateTime.MinValue if not set)
    ///     - ChildGetsMedicineRegularlyChangedStatus2 (DateTime.MinValue if not set)
    ///     - ChildGetsMedicineRegularlyChangedStatus3 (DateTime.MinValue if not set)
    ///     
    ///     - HeightMother (nullable int)
    ///     - HeightFather (nullable int)
    /// 
    /// </summary>
    public class BasicSchoolDataObject : JournalSchemaDataObject
    {
        // result and element type ids
        private string RESULT_TYPE = "TMSAQ";
        /// <summary>
        /// Element ids. Each one becomes the ResultType of one sub-result when writing and is
        /// compared with ResultType when reading, so both methods must use the same field for a
        /// given property. If a value here changes, results produced with the old id no longer
        /// match any branch in setFromResult and are skipped.
        /// </summary>
        private string ELEM_CLASS_LEVEL = "TMSAQA001";
        private string ELEM_RECREATION_SCHEME = "TMSAQA002";
        private string ELEM_RECREATION_SCHEME_WHICH = "TMSAQA003";
        private string ELEM_LIVES_AT = "TMSAQA004";
        private string ELEM_LIVES_AT_OTHER_WHO = "TMSAQA005";
        private string ELEM_LIVES_AT_CHANGED_FAMILY_STATUS = "TMSAQA006";
        private string ELEM_LIVES_AT_CHANGED_FAMILY_STATUS_1 = "TMSAQA007";
        private string ELEM_LIVES_AT_CHANGED_FAMILY_STATUS_2 = "TMSAQA008";
        private string ELEM_LIVES_AT_CHANGED_FAMILY_STATUS_3 = "TMSAQA009";
        private string ELEM_CUSTODY = "TMSAQA010";
        private string ELEM_CUSTODY_CHANGED_STATUS = "TMSAQA011";
        private string ELEM_CUSTODY_CHANGED_STATUS_1 = "TMSAQA012";
        private string ELEM_CUSTODY_CHANGED_STATUS_2 = "TMSAQA013";
        private string ELEM_CUSTODY_CHANGED_STATUS_3 = "TMSAQA014";
        private string ELEM_LIVES_WITH_SMOKING_PARENTS = "TMSAQA015";
        private string ELEM_CHILD_ALLERGY = "TMSAQA016";
        private string ELEM_CHILD_ALLERGY_WHICH = "TMSAQA017";
        private string ELEM_CHILD_ECZEMA = "TMSAQA018";
        private string ELEM_CHILD_ALLERGY_CHANGED_STATUS = "TMSAQA019";
        private string ELEM_CHILD_ALLERGY_CHANGED_STATUS_1 = "TMSAQA020";
        private string ELEM_CHILD_ALLERGY_CHANGED_STATUS_2 = "TMSAQA021";
        private string ELEM_CHILD_ALLERGY_CHANGED_STATUS_3 = "TMSAQA022";
        private string ELEM_CHILD_HANDICAP_DISEASES = "TMSAQA023";
        private string ELEM_CHILD_HANDICAP_DISEASES_WHICH = "TMSAQA024";
        private string ELEM_HANDICAP_DISEASES_CHANGED_STATUS = "TMSAQA025";
        private string ELEM_HANDICAP_DISEASES_CHANGED_STATUS_1 = "TMSAQA026";
        private string ELEM_HANDICAP_DISEASES_CHANGED_STATUS_2 = "TMSAQA027";
        private string ELEM_HANDICAP_DISEASES_CHANGED_STATUS_3 = "TMSAQA028";
        private string ELEM_CHILD_GETS_MEDICINE_REGULARLY = "TMSAQA029";
        private string ELEM_CHILD_GETS_MEDICINE_REGULARLY_WHICH = "TMSAQA030";
        private string ELEM_CHILD_GETS_MEDICINE_REGULARLY_CHANGED_STATUS = "TMSAQA031";
        private string ELEM_CHILD_GETS_MEDICINE_REGULARLY_CHANGED_STATUS_1 = "TMSAQA032";
        private string ELEM_CHILD_GETS_MEDICINE_REGULARLY_CHANGED_STATUS_2 = "TMSAQA033";
        private string ELEM_CHILD_GETS_MEDICINE_REGULARLY_CHANGED_STATUS_3 = "TMSAQA034";
        private string ELEM_HEIGHT_MOTHER = "TMSAQA035";
        private string ELEM_HEIGHT_FATHER = "TMSAQA036";

        // constants
        private string CONST_YES = "TMSAQB001A";
        /// <summary>
        /// CONST_YES and CONST_NO are the class ids written for the Yes/No pairs of recreation
        /// scheme, smoking parents, eczema, handicap/diseases and medicine. Each pair shares one
        /// element id, so the class id is the only thing that tells Yes from No when a sub-result
        /// is read back.
        /// </summary>
        private string CONST_NO = "TMSAQB001B";

        /// <summary>
        /// Class ids for the six lives-at checkboxes. All six share ELEM_LIVES_AT, so several can
        /// be written at once, one sub-result per true flag, and setFromResult maps each class id
        /// back to its own flag.
        /// </summary>
        private string CONST_LIVES_AT_BOTH_BIOLOGICAL_PARENTS = "TMSAQA002A";
        private string CONST_LIVES_AT_MOTHER = "TMSAQA002B";
        private string CONST_LIVES_AT_FATHER = "TMSAQA002C";
        private string CONST_LIVES_AT_MOTHER_AND_FATHER_IN_TURN = "TMSAQA002D";
        private string CONST_LIVES_AT_JOINED_FAMILY = "TMSAQA002E";
        private string CONST_LIVES_AT_OTHER = "TMSAQA002F";

        /// <summary>
        /// Class ids for the three custody checkboxes under ELEM_CUSTODY. They follow the same
        /// scheme as the lives-at flags: one sub-result per true flag, told apart by class id.
        /// </summary>
        private string CONST_CUSTODY_JOINT = "TMSAQB003A";
        private string CONST_CUSTODY_MOTHER = "TMSAQB003B";
        private string CONST_CUSTODY_FATHER = "TMSAQB003C";
        
        /// <summary>
        /// Allergy has its own three class ids instead of CONST_YES and CONST_NO, with a third
        /// do-not-know answer. All three are written under ELEM_CHILD_ALLERGY, and setFromResult
        /// compares only against these three for that element.
        /// </summary>
        private string CONST_CHILD_ALLERGY_YES = "TMSAQB004A";
        private string CONST_CHILD_ALLERGY_NO = "TMSAQB004B";
        private string CONST_CHILD_ALLERGY_DO_NOT_KNOW = "TMSAQB004C";
        



        /// <summary>
        /// Supplies the top-level result type to the base class; getJournalInterventionResults
        /// stamps the same RESULT_TYPE on the result it builds.
        /// </summary>
        protected override string GetResultType()
        {
            return RESULT_TYPE;
        }

        // schema header creation date and by values.
        PrireRel.Journal.JournalSchemaDataHeaderObject schemaCreatedHeader = null;

        /// <summary>
        /// Returns a fixed title; it does not depend on any stored result or header.
        /// </summary>
        public string SchemaTitel { get { return "Skolejournal - Spørgeskema"; } }

        /// <summary>
        /// Reads the documented date from the inherited Header. When no header is attached it
        /// throws a plain Exception instead of returning a default, so a header must be attached
        /// before this is read.
        /// </summary>
        public DateTime Documented { get { if (Header == null) throw new Exception("The pre-school questionnaire schema selected does not have a header associated."); return Header.DocumentedDate; } }

        /// <summary>
        /// Same null-header rule as Documented; returns the header's DocumentedBy as an int.
        /// </summary>
        public int DocumentedBy { get { if (Header == null) throw new Exception("The pre-school questionnaire schema selected does not have a header associated."); return Header.DocumentedBy; } }


        /// <summary>
        /// Write-only. The creation header can be read only through SchemaCreatedDate and
        /// SchemaCreatedBy. It is held apart from Header, so one object can carry both the creation
        /// header and the inherited documenting header.
        /// </summary>
        public PrireRel.Journal.JournalSchemaDataHeaderObject SchemaCreatedHeader { set { schemaCreatedHeader = value; } }

        /// <summary>
        /// The field starts as null, so this throws until SchemaCreatedHeader has been assigned.
        /// </summary>
        public DateTime SchemaCreatedDate { get { if (schemaCreatedHeader == null) throw new Exception("The pre-school questionnaire schema selected does not have a creation header associated."); return schemaCreatedHeader.DocumentedDate; } }

        /// <summary>
        /// Converts the header's DocumentedBy with ToString, while DocumentedBy above returns the
        /// int itself. Throws under the same condition as SchemaCreatedDate.
        /// </summary>
        public string SchemaCreatedBy { get { if (schemaCreatedHeader == null) throw new Exception("The pre-school questionnaire schema selected does not have a creation header associated."); return schemaCreatedHeader.DocumentedBy.ToString(); } }




        /// <summary>
        /// Null means unanswered. getJournalInterventionResults writes a class-level sub-result
        /// only when this is non-null, so an empty string is still written.
        /// </summary>
        private string _ClassLevel = null;

        public string ClassLevel
        {
            set { _ClassLevel = value; }
            get { return _ClassLevel; }
        }


        /// <summary>
        /// Recreation Scheme nullable properties:
        ///  RecreationScheme YES(1), NO(0)
        /// </summary>
        private NullableBoolean _RecreationSchemeYes = NullableBoolean.Null;
        /// <summary>
        /// Yes and No are two separate flags, not one value. Each writes its own
        /// ELEM_RECREATION_SCHEME sub-result when true. If both are true, two sub-results are
        /// written, and reading them back sets both again. False and Null both mean nothing is
        /// written.
        /// </summary>
        public NullableBoolean RecreationSchemeYes
        {
            set { _RecreationSchemeYes = value; }
            get { return _RecreationSchemeYes; }
        }
        private NullableBoolean _RecreationSchemeNo = NullableBoolean.Null;
        /// <summary>
        /// Written with CONST_NO as class id when true; read back by comparing the class id with
        /// CONST_NO.
        /// </summary>
        public NullableBoolean RecreationSchemeNo
        {
            set { _RecreationSchemeNo = value; }
            get { return _RecreationSchemeNo; }
        }

        private string _RecreationSchemeWhich = null;

        /// <summary>
        /// Free text, written under ELEM_RECREATION_SCHEME_WHICH whenever it is non-null,
        /// independent of the Yes/No flags.
        /// </summary>
        public string RecreationSchemeWhich
        {
            set { _RecreationSchemeWhich = value; }
            get { return _RecreationSchemeWhich; }
        }

        /// <summary>
        /// Lives At flags
        /// LivesAtBothBiologicalParents, LivesAtMother, LivesAtFather, LivesAtMotherAndFatherInTurn, LivesAtJoinedFamily, LivesAt Other
        /// </summary>
        private NullableBoolean _LivesAtBothBiologicalParents = NullableBoolean.Null;
        /// <summary>
        /// Each of these checkboxes, when true, adds one ELEM_LIVES_AT sub-result carrying its own
        /// class id. Example: LivesAtMother and LivesAtFather both true give two sub-results with
        /// the same element id and class ids CONST_LIVES_AT_MOTHER and CONST_LIVES_AT_FATHER, and
        /// reading those back sets both flags.
        /// </summary>
        public NullableBoolean LivesAtBothBiologicalParents
        {
            set { _LivesAtBothBiologicalParents = value; }
            get { return _LivesAtBothBiologicalParents; }
        }
        private NullableBoolean _LivesAtMother = NullableBoolean.Null;
        public NullableBoolean LivesAtMother
        {
            set { _LivesAtMother = value; }
            get { return _LivesAtMother; }
        }
        private NullableBoolean _LivesAtFather = NullableBoolean.Null;
        public NullableBoolean LivesAtFather
        {
            set { _LivesAtFather = value; }
            get { return _LivesAtFather; }
        }
        private NullableBoolean _LivesAtMotherAndFatherInTurn = NullableBoolean.Null;
        public NullableBoolean LivesAtMotherAndFatherInTurn
        {
            set { _LivesAtMotherAndFatherInTurn = value; }
            get { return _LivesAtMotherAndFatherInTurn; }
        }
        private NullableBoolean _LivesAtJoinedFamily = NullableBoolean.Null;
        public NullableBoolean LivesAtJoinedFamily
        {
            set { _LivesAtJoinedFamily = value; }
            get { return _LivesAtJoinedFamily; }
        }
        private NullableBoolean _LivesAtOtherWho = NullableBoolean.Null;
        /// <summary>
        /// The field _LivesAtOtherWho backs this flag; the free-text answer lives separately in
        /// _LivesAtOtherWhoSpec.
        /// </summary>
        public NullableBoolean LivesAtOther
        {
            set { _LivesAtOtherWho = value; }
            get { return _LivesAtOtherWho; }
        }

        private string _LivesAtOtherWhoSpec = null;
        /// <summary>
        /// The specification of a 'other' value of 'LivesAt' - may be null or be a non empty string.
        /// </summary>
        public string LivesAtOtherWhoSpec { set { _LivesAtOtherWhoSpec = value; } get { return _LivesAtOtherWhoSpec; } }

        /// <summary>
        /// LivesAtChangedFamilyStatus Status and DateTime.MinValue Status1-3 Dates
        /// </summary>
        private NullableBoolean _LivesAtChangedFamilyStatus = NullableBoolean.Null;
        /// <summary>
        /// Only a true value produces a sub-result. False and Null both write nothing, so loading
        /// that output into a new object leaves this property at its initial Null.
        /// </summary>
        public NullableBoolean LivesAtChangedFamilyStatus
        {
            set { _LivesAtChangedFamilyStatus = value; }
            get { return _LivesAtChangedFamilyStatus; }
        }
        /// <summary>
        /// The three change dates use DateTime.MinValue as the not-set marker. Any date equal to it
        /// is skipped when writing, so assigning DateTime.MinValue removes the date from the
        /// output. The dates are written independently of LivesAtChangedFamilyStatus; a date can be
        /// written while the status is false or Null.
        /// </summary>
        private DateTime _LivesAtChangedFamilyStatus1 = DateTime.MinValue;
        public DateTime LivesAtChangedFamilyStatus1
        {
            set { _LivesAtChangedFamilyStatus1 = value; }
            get { return _LivesAtChangedFamilyStatus1; }
        }
        private DateTime _LivesAtChangedFamilyStatus2 = DateTime.MinValue;
        public DateTime LivesAtChangedFamilyStatus2
        {
            set { _LivesAtChangedFamilyStatus2 = value; }
            get { return _LivesAtChangedFamilyStatus2; }
        }
        private DateTime _LivesAtChangedFamilyStatus3 = DateTime.MinValue;
        public DateTime LivesAtChangedFamilyStatus3
        {
            set { _LivesAtChangedFamilyStatus3 = value; }
            get { return _LivesAtChangedFamilyStatus3; }
        }

        /// <summary>
        /// Custody flags
        /// CustodyJoint, CustodyMother, CustodyFather
        /// </summary>
        private NullableBoolean _CustodyJoint = NullableBoolean.Null;
        /// <summary>
        /// Custody checkboxes under the shared ELEM_CUSTODY id. More than one may be true, and each
        /// writes its own sub-result.
        /// </summary>
        public NullableBoolean CustodyJoint
        {
            set { _CustodyJoint = value; }
            get { return _CustodyJoint; }
        }
        private NullableBoolean _CustodyMother = NullableBoolean.Null;
        public NullableBoolean CustodyMother
        {
            set { _CustodyMother = value; }
            get { return _CustodyMother; }
        }
        private NullableBoolean _CustodyFather = NullableBoolean.Null;
        public NullableBoolean CustodyFather
        {
            set { _CustodyFather = value; }
            get { return _CustodyFather; }
        }
        /// <summary>
        /// CustodyChangedStatus and DateTime.MinValue Status1-3 Dates
        /// </summary>
        private NullableBoolean _CustodyChangedStatus = NullableBoolean.Null;
        /// <summary>
        /// Same pattern as LivesAtChangedFamilyStatus. The status is written only when true, and
        /// the three dates below are independent of it, with DateTime.MinValue meaning not set.
        /// </summary>
        public NullableBoolean CustodyChangedStatus
        {
            set { _CustodyChangedStatus = value; }
            get { return _CustodyChangedStatus; }
        }
        private DateTime _CustodyChangedStatus1 = DateTime.MinValue;
        public DateTime CustodyChangedStatus1
        {
            set { _CustodyChangedStatus1 = value; }
            get { return _CustodyChangedStatus1; }
        }
        private DateTime _CustodyChangedStatus2 = DateTime.MinValue;
        public DateTime CustodyChangedStatus2
        {
            set { _CustodyChangedStatus2 = value; }
            get { return _CustodyChangedStatus2; }
        }
        private DateTime _CustodyChangedStatus3 = DateTime.MinValue;
        public DateTime CustodyChangedStatus3
        {
            set { _CustodyChangedStatus3 = value; }
            get { return _CustodyChangedStatus3; }
        }

        /// <summary>
        /// Lives with smoking parents nullable properties:
        ///  LivesWithSmokingParents YES(1), NO(0)
        /// </summary>
        private NullableBoolean _LivesWithSmokingParentsYes = NullableBoolean.Null;
        /// <summary>
        /// Yes/No pair under ELEM_LIVES_WITH_SMOKING_PARENTS using the generic CONST_YES and
        /// CONST_NO class ids.
        /// </summary>
        public NullableBoolean LivesWithSmokingParentsYes
        {
            set { _LivesWithSmokingParentsYes = value; }
            get { return _LivesWithSmokingParentsYes; }
        }
        private NullableBoolean _LivesWithSmokingParentsNo = NullableBoolean.Null;
        public NullableBoolean LivesWithSmokingParentsNo
        {
            set { _LivesWithSmokingParentsNo = value; }
            get { return _LivesWithSmokingParentsNo; }
        }


        /// <summary>
        /// Child allergy nullable properties:
        ///  ChildAllergyYes YES(1), NO(0)
        /// </summary>
        private NullableBoolean _ChildAllergyYes = NullableBoolean.Null;
        /// <summary>
        /// First of three allergy answers. Yes, No and DoNotKnow each write their own
        /// ELEM_CHILD_ALLERGY sub-result when true, using the allergy-specific class ids rather
        /// than CONST_YES and CONST_NO.
        /// </summary>
        public NullableBoolean ChildAllergyYes
        {
            set { _ChildAllergyYes = value; }
            get { return _ChildAllergyYes; }
        }
        private NullableBoolean _ChildAllergyNo = NullableBoolean.Null;
        public NullableBoolean ChildAllergyNo
        {
            set { _ChildAllergyNo = value; }
            get { return _ChildAllergyNo; }
        }
        private NullableBoolean _ChildAllergyDoNotKnow = NullableBoolean.Null;
        public NullableBoolean ChildAllergyDoNotKnow
        {
            set { _ChildAllergyDoNotKnow = value; }
            get { return _ChildAllergyDoNotKnow; }
        }
        private string _ChildAllergyWhich = null;
        /// <summary>
        /// Free-text allergy detail, written whenever it is non-null, regardless of the three
        /// answer flags.
        /// </summary>
        public string ChildAllergyWhich
        {
            set { _ChildAllergyWhich = value; }
            get { return _ChildAllergyWhich; }
        }

        private NullableBoolean _ChildEczemaYes = NullableBoolean.Null;
        /// <summary>
        /// Eczema uses the generic CONST_YES and CONST_NO class ids under ELEM_CHILD_ECZEMA, not
        /// the allergy-specific ones.
        /// </summary>
        public NullableBoolean ChildEczemaYes
        {
            set { _ChildEczemaYes = value; }
            get { return _ChildEczemaYes; }
        }
        private NullableBoolean _ChildEczemaNo = NullableBoolean.Null;
        public NullableBoolean ChildEczemaNo
        {
            set { _ChildEczemaNo = value; }
            get { return _ChildEczemaNo; }
        }

        private NullableBoolean _ChildAllergyChangedStatus = NullableBoolean.Null;
        /// <summary>
        /// Allergy change status and three dates follow the same rules as the other changed-status
        /// groups: the status is written only when true, and each date is written only when it
        /// differs from DateTime.MinValue.
        /// </summary>
        public NullableBoolean ChildAllergyChangedStatus
        {
            set { _ChildAllergyChangedStatus = value; }
            get { return _ChildAllergyChangedStatus; }
        }
        private DateTime _ChildAllergyChangedStatus1 = DateTime.MinValue;
        public DateTime ChildAllergyChangedStatus1
        {
            set { _ChildAllergyChangedStatus1 = value; }
            get { return _ChildAllergyChangedStatus1; }
        }
        private DateTime _ChildAllergyChangedStatus2 = DateTime.MinValue;
        public DateTime ChildAllergyChangedStatus2
        {
            set { _ChildAllergyChangedStatus2 = value; }
            get { return _ChildAllergyChangedStatus2; }
        }
        private DateTime _ChildAllergyChangedStatus3 = DateTime.MinValue;
        public DateTime ChildAllergyChangedStatus3
        {
            set { _ChildAllergyChangedStatus3 = value; }
            get { return _ChildAllergyChangedStatus3; }
        }


        /// <summary>
        /// Child handicap diseases nullable properties:
        ///  ChildHandicapDiseasesYes YES(1), NO(0)
        /// </summary>
        private NullableBoolean _ChildHandicapDiseasesYes = NullableBoolean.Null;
        /// <summary>
        /// Handicap/diseases Yes/No pair with the generic class ids; the free text below is written
        /// whenever it is non-null.
        /// </summary>
        public NullableBoolean ChildHandicapDiseasesYes
        {
            set { _ChildHandicapDiseasesYes = value; }
            get { return _ChildHandicapDiseasesYes; }
        }
        private NullableBoolean _ChildHandicapDiseasesNo = NullableBoolean.Null;
        public NullableBoolean ChildHandicapDiseasesNo
        {
            set { _ChildHandicapDiseasesNo = value; }
            get { return _ChildHandicapDiseasesNo; }
        }
        private string _ChildHandicapDiseasesWhich = null;
        public string ChildHandicapDiseasesWhich
        {
            set { _ChildHandicapDiseasesWhich = value; }
            get { return _ChildHandicapDiseasesWhich; }
        }

        private NullableBoolean _HandicapDiseasesChangedStatus = NullableBoolean.Null;
        /// <summary>
        /// Change status and dates for handicap/diseases, written under
        /// ELEM_HANDICAP_DISEASES_CHANGED_STATUS and its numbered ids with the same true-only and
        /// MinValue rules.
        /// </summary>
        public NullableBoolean HandicapDiseasesChangedStatus
        {
            set { _HandicapDiseasesChangedStatus = value; }
            get { return _HandicapDiseasesChangedStatus; }
        }
        private DateTime _HandicapDiseasesChangedStatus1 = DateTime.MinValue;
        public DateTime HandicapDiseasesChangedStatus1
        {
            set { _HandicapDiseasesChangedStatus1 = value; }
            get { return _HandicapDiseasesChangedStatus1; }
        }
        private DateTime _HandicapDiseasesChangedStatus2 = DateTime.MinValue;
        public DateTime HandicapDiseasesChangedStatus2
        {
            set { _HandicapDiseasesChangedStatus2 = value; }
            get { return _HandicapDiseasesChangedStatus2; }
        }
        private DateTime _HandicapDiseasesChangedStatus3 = DateTime.MinValue;
        public DateTime HandicapDiseasesChangedStatus3
        {
            set { _HandicapDiseasesChangedStatus3 = value; }
            get { return _HandicapDiseasesChangedStatus3; }
        }

        /// <summary>
        /// Medicin nullable properties:
        ///  ChildGetsMedicineRegularlyYes YES(1), NO(0)
        /// </summary>
        private NullableBoolean _ChildGetsMedicineRegularlyYes = NullableBoolean.Null;
        /// <summary>
        /// Medicine group: a Yes/No pair with the generic class ids, free text, a change status and
        /// three dates, each following the same write rules as the groups above.
        /// </summary>
        public NullableBoolean ChildGetsMedicineRegularlyYes
        {
            set { _ChildGetsMedicineRegularlyYes = value; }
            get { return _ChildGetsMedicineRegularlyYes; }
        }
        private NullableBoolean _ChildGetsMedicineRegularlyNo = NullableBoolean.Null;
        public NullableBoolean ChildGetsMedicineRegularlyNo
        {
            set { _ChildGetsMedicineRegularlyNo = value; }
            get { return _ChildGetsMedicineRegularlyNo; }
        }
        private string _ChildGetsMedicineRegularlyWhich = null;
        public string ChildGetsMedicineRegularlyWhich
        {
            set { _ChildGetsMedicineRegularlyWhich = value; }
            get { return _ChildGetsMedicineRegularlyWhich; }
        }
        private NullableBoolean _ChildGetsMedicineRegularlyChangedStatus = NullableBoolean.Null;
        public NullableBoolean ChildGetsMedicineRegularlyChangedStatus
        {
            set { _ChildGetsMedicineRegularlyChangedStatus = value; }
            get { return _ChildGetsMedicineRegularlyChangedStatus; }
        }
        private DateTime _ChildGetsMedicineRegularlyChangedStatus1 = DateTime.MinValue;
        public DateTime ChildGetsMedicineRegularlyChangedStatus1
        {
            set { _ChildGetsMedicineRegularlyChangedStatus1 = value; }
            get { return _ChildGetsMedicineRegularlyChangedStatus1; }
        }
        private DateTime _ChildGetsMedicineRegularlyChangedStatus2 = DateTime.MinValue;
        public DateTime ChildGetsMedicineRegularlyChangedStatus2
        {
            set { _ChildGetsMedicineRegularlyChangedStatus2 = value; }
            get { return _ChildGetsMedicineRegularlyChangedStatus2; }
        }
        private DateTime _ChildGetsMedicineRegularlyChangedStatus3 = DateTime.MinValue;
        public DateTime ChildGetsMedicineRegularlyChangedStatus3
        {
            set { _ChildGetsMedicineRegularlyChangedStatus3 = value; }
            get { return _ChildGetsMedicineRegularlyChangedStatus3; }
        }

        private NullableInt32 _HeightMother = NullableInt32.Null;
        /// <summary>
        /// Heights are NullableInt32. A sub-result is written only when the value is not Null, so
        /// zero or a negative number is still written as an integer.
        /// </summary>
        public NullableInt32 HeightMother
        {
            set { _HeightMother = value; }
            get { return _HeightMother; }
        }

        private NullableInt32 _HeightFather = NullableInt32.Null;
        /// <summary>
        /// Same rule as HeightMother, written under ELEM_HEIGHT_FATHER.
        /// </summary>
        public NullableInt32 HeightFather
        {
            set { _HeightFather = value; }
            get { return _HeightFather; }
        }



        /// <summary>
        /// generates the result structure based on the values on the object.
        /// </summary>
        /// <returns>the schema result</returns>
        public override JournalInterventionResultObject[] getJournalInterventionResults()
        {

            // return an empty array if no changes
            if (!hasChanges) return new JournalInterventionResultObject[] { };

            // Reaching this point means hasChanges is true; none of the property setters in this
            // class change it. Each call builds a fresh result, so separate calls never share a
            // sub-result list.
            JournalInterventionResultObject JIRO;

            JIRO = new JournalInterventionResultObject();
            JIRO.ResultType = RESULT_TYPE;
            // Starts empty. If hasChanges is true but every property is unset, the returned array
            // still holds one result with zero sub-results.
            JIRO.SubResults = new List<JournalInterventionResultObject>();

            // Sub-results are added in ascending element-id order because the checks below follow
            // the element ids from the first to the last.
            if (ClassLevel != null)
            {
                // StrSimple pairs the element id with the text, and its Result gives the
                // JournalInterventionResultObject that goes into the list.
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_CLASS_LEVEL, ClassLevel).Result);
            }

            // IsTrue is false for both false and Null, so only a ticked Yes is written. Yes and No
            // are checked independently, so both can end up in the output.
            if (RecreationSchemeYes.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_RECREATION_SCHEME, CONST_YES).Result);
            }
            if (RecreationSchemeNo.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_RECREATION_SCHEME, CONST_NO).Result);
            }
            if (RecreationSchemeWhich != null)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_RECREATION_SCHEME_WHICH, RecreationSchemeWhich).Result);
            }

            // Six independent checks against the same ELEM_LIVES_AT id; each true flag adds its
            // own sub-result in the order of these checks.
            if (LivesAtBothBiologicalParents.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_LIVES_AT, CONST_LIVES_AT_BOTH_BIOLOGICAL_PARENTS).Result);
            }
            if (LivesAtMother.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_LIVES_AT, CONST_LIVES_AT_MOTHER).Result);
            }
            if (LivesAtFather.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_LIVES_AT, CONST_LIVES_AT_FATHER).Result);
            }
            if (LivesAtMotherAndFatherInTurn.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_LIVES_AT, CONST_LIVES_AT_MOTHER_AND_FATHER_IN_TURN).Result);
            }
            if (LivesAtJoinedFamily.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_LIVES_AT, CONST_LIVES_AT_JOINED_FAMILY).Result);
            }
            if (LivesAtOther.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_LIVES_AT, CONST_LIVES_AT_OTHER).Result);
            }
            // The text has its own null check, so a spec is written even when LivesAtOther is
            // false or Null.
            if (LivesAtOtherWhoSpec != null)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_LIVES_AT_OTHER_WHO, LivesAtOtherWhoSpec).Result);
            }

            // Value is read only after IsTrue has passed, so BinarySimple receives true here every
            // time.
            if (LivesAtChangedFamilyStatus.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_LIVES_AT_CHANGED_FAMILY_STATUS, LivesAtChangedFamilyStatus.Value).Result);
            }
            // Any date other than DateTime.MinValue is written as a DateSimple, including a date
            // far in the past.
            if (LivesAtChangedFamilyStatus1 != DateTime.MinValue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.DateSimple(ELEM_LIVES_AT_CHANGED_FAMILY_STATUS_1, LivesAtChangedFamilyStatus1).Result);
            }
            if (LivesAtChangedFamilyStatus2 != DateTime.MinValue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.DateSimple(ELEM_LIVES_AT_CHANGED_FAMILY_STATUS_2, LivesAtChangedFamilyStatus2).Result);
            }
            if (LivesAtChangedFamilyStatus3 != DateTime.MinValue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.DateSimple(ELEM_LIVES_AT_CHANGED_FAMILY_STATUS_3, LivesAtChangedFamilyStatus3).Result);
            }

            // Custody follows the lives-at pattern: one ELEM_CUSTODY sub-result per true flag,
            // told apart by class id.
            if (CustodyJoint.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_CUSTODY, CONST_CUSTODY_JOINT).Result);
            }
            if (CustodyMother.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_CUSTODY, CONST_CUSTODY_MOTHER).Result);
            }
            if (CustodyFather.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_CUSTODY, CONST_CUSTODY_FATHER).Result);
            }

            // As with the family status, Value is reached only when IsTrue holds, so the binary
            // written is true.
            if (CustodyChangedStatus.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_CUSTODY_CHANGED_STATUS, CustodyChangedStatus.Value).Result);
            }
            if (CustodyChangedStatus1 != DateTime.MinValue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.DateSimple(ELEM_CUSTODY_CHANGED_STATUS_1, CustodyChangedStatus1).Result);
            }
            if (CustodyChangedStatus2 != DateTime.MinValue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.DateSimple(ELEM_CUSTODY_CHANGED_STATUS_2, CustodyChangedStatus2).Result);
            }
            if (CustodyChangedStatus3 != DateTime.MinValue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.DateSimple(ELEM_CUSTODY_CHANGED_STATUS_3, CustodyChangedStatus3).Result);
            }

            // Smoking, eczema, handicap and medicine all write the generic CONST_YES and CONST_NO
            // class ids, so only the element id tells these pairs apart.
            if (LivesWithSmokingParentsYes.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_LIVES_WITH_SMOKING_PARENTS, CONST_YES).Result);
            }
            if (LivesWithSmokingParentsNo.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_LIVES_WITH_SMOKING_PARENTS, CONST_NO).Result);
            }

            // Allergy answers write the allergy-specific class ids. With Yes and DoNotKnow both
            // true, two ELEM_CHILD_ALLERGY sub-results are written.
            if (ChildAllergyYes.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_CHILD_ALLERGY, CONST_CHILD_ALLERGY_YES).Result);
            }
            if (ChildAllergyNo.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_CHILD_ALLERGY, CONST_CHILD_ALLERGY_NO).Result);
            }
            if (ChildAllergyDoNotKnow.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_CHILD_ALLERGY, CONST_CHILD_ALLERGY_DO_NOT_KNOW).Result);
            }
            if (ChildAllergyWhich != null)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_CHILD_ALLERGY_WHICH, ChildAllergyWhich).Result);
            }

            if (ChildEczemaYes.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_CHILD_ECZEMA, CONST_YES).Result);
            }
            if (ChildEczemaNo.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_CHILD_ECZEMA, CONST_NO).Result);
            }

            // Only a true allergy change status is written; the three dates after it are checked
            // on their own.
            if (ChildAllergyChangedStatus.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_CHILD_ALLERGY_CHANGED_STATUS, ChildAllergyChangedStatus.Value).Result);
            }
            if (ChildAllergyChangedStatus1 != DateTime.MinValue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.DateSimple(ELEM_CHILD_ALLERGY_CHANGED_STATUS_1, ChildAllergyChangedStatus1).Result);
            }
            if (ChildAllergyChangedStatus2 != DateTime.MinValue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.DateSimple(ELEM_CHILD_ALLERGY_CHANGED_STATUS_2, ChildAllergyChangedStatus2).Result);
            }
            if (ChildAllergyChangedStatus3 != DateTime.MinValue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.DateSimple(ELEM_CHILD_ALLERGY_CHANGED_STATUS_3, ChildAllergyChangedStatus3).Result);
            }

            if (ChildHandicapDiseasesYes.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_CHILD_HANDICAP_DISEASES, CONST_YES).Result);
            }
            if (ChildHandicapDiseasesNo.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_CHILD_HANDICAP_DISEASES, CONST_NO).Result);
            }
            if (ChildHandicapDiseasesWhich != null)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_CHILD_HANDICAP_DISEASES_WHICH, ChildHandicapDiseasesWhich).Result);
            }

            // The status comes from the property without the Child prefix, matching its
            // ELEM_HANDICAP_DISEASES_CHANGED_STATUS id.
            if (HandicapDiseasesChangedStatus.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_HANDICAP_DISEASES_CHANGED_STATUS, HandicapDiseasesChangedStatus.Value).Result);
            }
            if (HandicapDiseasesChangedStatus1 != DateTime.MinValue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.DateSimple(ELEM_HANDICAP_DISEASES_CHANGED_STATUS_1, HandicapDiseasesChangedStatus1).Result);
            }
            if (HandicapDiseasesChangedStatus2 != DateTime.MinValue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.DateSimple(ELEM_HANDICAP_DISEASES_CHANGED_STATUS_2, HandicapDiseasesChangedStatus2).Result);
            }
            if (HandicapDiseasesChangedStatus3 != DateTime.MinValue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.DateSimple(ELEM_HANDICAP_DISEASES_CHANGED_STATUS_3, HandicapDiseasesChangedStatus3).Result);
            }

            if (ChildGetsMedicineRegularlyYes.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_CHILD_GETS_MEDICINE_REGULARLY, CONST_YES).Result);
            }
            if (ChildGetsMedicineRegularlyNo.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(ELEM_CHILD_GETS_MEDICINE_REGULARLY, CONST_NO).Result);
            }
            if (ChildGetsMedicineRegularlyWhich != null)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.StrSimple(ELEM_CHILD_GETS_MEDICINE_REGULARLY_WHICH, ChildGetsMedicineRegularlyWhich).Result);
            }
            // Medicine change status and dates close the date groups with the same true-only and
            // MinValue checks.
            if (ChildGetsMedicineRegularlyChangedStatus.IsTrue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.BinarySimple(ELEM_CHILD_GETS_MEDICINE_REGULARLY_CHANGED_STATUS, ChildGetsMedicineRegularlyChangedStatus.Value).Result);
            }
            if (ChildGetsMedicineRegularlyChangedStatus1 != DateTime.MinValue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.DateSimple(ELEM_CHILD_GETS_MEDICINE_REGULARLY_CHANGED_STATUS_1, ChildGetsMedicineRegularlyChangedStatus1).Result);
            }
            if (ChildGetsMedicineRegularlyChangedStatus2 != DateTime.MinValue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.DateSimple(ELEM_CHILD_GETS_MEDICINE_REGULARLY_CHANGED_STATUS_2, ChildGetsMedicineRegularlyChangedStatus2).Result);
            }
            if (ChildGetsMedicineRegularlyChangedStatus3 != DateTime.MinValue)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.DateSimple(ELEM_CHILD_GETS_MEDICINE_REGULARLY_CHANGED_STATUS_3, ChildGetsMedicineRegularlyChangedStatus3).Result);
            }

            // IsNull guards the read of Value. A height of 0 is not Null and is written.
            if (!HeightMother.IsNull)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.IntegerSimple(ELEM_HEIGHT_MOTHER, HeightMother.Value).Result);
            }
            if (!HeightFather.IsNull)
            {
                JIRO.SubResults.Add(new PrireRel.Journal.ArcheTypes.IntegerSimple(ELEM_HEIGHT_FATHER, HeightFather.Value).Result);
            }


            // A one-element array every time here. The empty array comes only from the early exit,
            // and setFromResult reads element 0, which matches this shape.
            return new JournalInterventionResultObject[] { JIRO };
        }




        /// <summary>
        /// Sets the result - sorts the subresults
        /// </summary>
        /// <param name="JIRO">The intervention result</param>
        public override void setFromResult(JournalInterventionResultObject[] JIRO)
        {
            // Reads only the first result; any further results in the array are ignored. An empty
            // array throws on the index, and a null SubResults throws at Sort. The list is the
            // caller's own object, not a copy.
            List<JournalInterventionResultObject> JIROSubList = JIRO[0].SubResults;
            // List.Sort reorders the caller's list in place using InterventionResultSorter. The
            // order matters because text, date, binary and integer branches overwrite on every
            // match. Example: with two ELEM_CLASS_LEVEL sub-results, ClassLevel ends up holding
            // the text of the one sorted last.
            JIROSubList.Sort(new InterventionResultSorter());

            // Each sub-result is compared against the element ids in turn. A ResultType that
            // matches none of them is skipped without error.
            foreach (JournalInterventionResultObject result in JIROSubList)
            {
                if (result.ResultType == ELEM_CLASS_LEVEL) // TMSAQA001
                {
                    // StrSimple wraps the stored sub-result so its text can be read back.
                    ClassLevel = new PrireRel.Journal.ArcheTypes.StrSimple(result).StringValue;
                }
                else if (result.ResultType == ELEM_RECREATION_SCHEME) // TMSAQA002
                {
                    // Yes and No each compare the class id, so one sub-result sets at most one of
                    // them. Flags are only ever set to true here and nothing resets them, so true
                    // values already on this object stay true.
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(result).KlassIdValue == CONST_YES)
                    {
                        // The bool literal converts implicitly to a non-null NullableBoolean.
                        RecreationSchemeYes = true;
                    }
                    if (new PrireRel.Journal.ArcheTypes.KlassSimple(result).KlassIdValue == CONST_NO)
                    {
                        RecreationSchemeNo = true;
                    }
                }
                else if (result.ResultType == ELEM_RECREATION_SCHEME_WHICH) // TMSAQA003
                {
                    RecreationSchemeWhich = new PrireRel.Journal.ArcheTypes.StrSimple(result).StringValue;
                }
                else if (result.ResultType == ELEM_LIVES_AT) // TMSAQA004
                {
                    // The class id is read once and compared with all six lives-at ids. An id that
                    // matches none of them sets no flag.
                    string klassValue = new PrireRel.Journal.ArcheTypes.KlassSimple(result).KlassIdValue;
                    if (klassValue == CONST_LIVES_AT_BOTH_BIOLOGICAL_PARENTS)
                    {
                        LivesAtBothBiologicalParents = true;
                    }
                    if (klassValue == CONST_LIVES_AT_MOTHER)
                    {
                        LivesAtMother = true;
                    }
                    if (klassValue == CONST_LIVES_AT_FATHER)
                    {
                        LivesAtFather = true;
                    }
                    if (klassValue == CONST_LIVES_AT_MOTHER_AND_FATHER_IN_TURN)
                    {
                        LivesAtMotherAndFatherInTurn = true;
                    }
                    if (klassValue == CONST_LIVES_AT_JOINED_FAMILY)
                    {
                        LivesAtJoinedFamily = true;
                    }
                    if (klassValue == CONST_LIVES_AT_OTHER)
                    {
                        LivesAtOther = true;
                    }

                }
                else if (result.ResultType == ELEM_LIVES_AT_OTHER_WHO) // TMSAQA005
                {
                    LivesAtOtherWhoSpec = new PrireRel.Journal.ArcheTypes.StrSimple(result).StringValue;
                }
                else if (result.ResultType == ELEM_LIVES_AT_CHANGED_FAMILY_STATUS) // TMSAQA006
                {
                    // BinaryValue is assigned as read, so a stored false comes back as false.
                    // getJournalInterventionResults itself writes only true for this element.
                    LivesAtChangedFamilyStatus = new PrireRel.Journal.ArcheTypes.BinarySimple(result).BinaryValue;
                }
                else if (result.ResultType == ELEM_LIVES_AT_CHANGED_FAMILY_STATUS_1) // TMSAQA007
                {
                    // Each numbered date element sets its own property. A stored date equal to
                    // DateTime.MinValue would count as unset on the next write and be left out.
                    LivesAtChangedFamilyStatus1 = new PrireRel.Journal.ArcheTypes.DateSimple(result).DateValue;
                }
                else if (result.ResultType == ELEM_LIVES_AT_CHANGED_FAMILY_STATUS_2) // TMSAQA008
                {
                    LivesAtChangedFamilyStatus2 = new PrireRel.Journal.ArcheTypes.DateSimple(result).DateValue;
                }
                else if (result.ResultType == ELEM_LIVES_AT_CHANGED_FAMILY_STATUS_3) // TMSAQA009
                {
                    LivesAtChangedFamilyStatus3 = new PrireRel.Journal.ArcheTypes.DateSimple(result).DateValue;
                }
                else if (result.ResultType == ELEM_CUSTODY) // TMSAQA010
                {
                    // Same one-read, several-compares pattern as lives-at, for the three custody
                    // class ids.
                    string klassValue = new PrireRel.Journal.ArcheTypes.KlassSimple(result).KlassIdValue;
                    if (klassValue == CONST_CUSTODY_JOINT)
                    {
                        CustodyJoint = true;
                    }
                    if (klassValue == CONST_CUSTODY_MOTHER)
                    {
                        CustodyMother = true;
                    }
                    if (klassValue == CONST_CUSTODY_FATHER)
                    {
                        CustodyFather = true;
                    }
                }
                else if (result.ResultType == ELEM_CUSTODY_CHANGED_STATUS) // TMSAQA011
                {
                    CustodyChangedStatus = new PrireRel.Journal.ArcheTypes.BinarySimple(result).BinaryValue;
                }
                else if (result.ResultType == ELEM_CUSTODY_CHANGED_STATUS_1) // TMSAQA012
                {
                    CustodyChangedStatus1 = new PrireRel.Journal.ArcheTypes.DateSimple(result).DateValue;
                }
                else if (result.ResultType == ELEM_CUSTODY_CHANGED_STATUS_2) // TMSAQA013
                {
                    CustodyChangedStatus2 = new PrireRel.Journal.ArcheTypes.DateSimple(result).DateValue;
                }
                else if (result.ResultType == ELEM_CUSTODY_CHANGED_STATUS_3) // TMSAQA014
                {
                    CustodyChangedStatus3 = new PrireRel.Journal.ArcheTypes.DateSimple(result).DateValue;
                }
                else if (result.ResultType == ELEM_LIVES_WITH_SMOKING_PARENTS) // TMSAQA015
                {
                    // Generic CONST_YES and CONST_NO, like recreation, eczema, handicap and
                    // medicine.
                    string klassValue = new PrireRel.Journal.ArcheTypes.KlassSimple(result).KlassIdValue;
                    if (klassValue == CONST_YES)
                    {
                        LivesWithSmokingParentsYes = true;
                    }
                    if (klassValue == CONST_NO)
                    {
                        LivesWithSmokingParentsNo = true;
                    }
                }
                else if (result.ResultType == ELEM_CHILD_ALLERGY) // TMSAQA016
                {
                    // Allergy compares only against its own three class ids, so a sub-result under
                    // this element carrying CONST_YES sets no flag.
                    string klassValue = new PrireRel.Journal.ArcheTypes.KlassSimple(result).KlassIdValue;
                    if (klassValue == CONST_CHILD_ALLERGY_YES)
                    {
                        ChildAllergyYes = true;
                    }
                    if (klassValue == CONST_CHILD_ALLERGY_NO)
                    {
                        ChildAllergyNo = true;
                    }
                    if (klassValue == CONST_CHILD_ALLERGY_DO_NOT_KNOW)
                    {
                        ChildAllergyDoNotKnow = true;
                    }
                }
                else if (result.ResultType == ELEM_CHILD_ALLERGY_WHICH) // TMSAQA017
                {
                    ChildAllergyWhich = new PrireRel.Journal.ArcheTypes.StrSimple(result).StringValue;
                }
                else if (result.ResultType == ELEM_CHILD_ECZEMA) // TMSAQA018
                {
                    // Eczema compares with the generic CONST_YES and CONST_NO, matching how it is
                    // written.
                    string klassValue = new PrireRel.Journal.ArcheTypes.KlassSimple(result).KlassIdValue;
                    if (klassValue == CONST_YES)
                    {
                        ChildEczemaYes = true;
                    }
                    if (klassValue == CONST_NO)
                    {
                        ChildEczemaNo = true;
                    }
                }
                else if (result.ResultType == ELEM_CHILD_ALLERGY_CHANGED_STATUS) // TMSAQA019
                {
                    ChildAllergyChangedStatus = new PrireRel.Journal.ArcheTypes.BinarySimple(result).BinaryValue;
                }
                else if (result.ResultType == ELEM_CHILD_ALLERGY_CHANGED_STATUS_1) // TMSAQA020
                {
                    ChildAllergyChangedStatus1 = new PrireRel.Journal.ArcheTypes.DateSimple(result).DateValue;
                }
                else if (result.ResultType == ELEM_CHILD_ALLERGY_CHANGED_STATUS_2) // TMSAQA021
                {
                    ChildAllergyChangedStatus2 = new PrireRel.Journal.ArcheTypes.DateSimple(result).DateValue;
                }
                else if (result.ResultType == ELEM_CHILD_ALLERGY_CHANGED_STATUS_3) // TMSAQA022
                {
                    ChildAllergyChangedStatus3 = new PrireRel.Journal.ArcheTypes.DateSimple(result).DateValue;
                }
                else if (result.ResultType == ELEM_CHILD_HANDICAP_DISEASES) // TMSAQA023
                {
                    // Handicap/diseases Yes/No read back by class id, the same way the other
                    // generic pairs are.
                    string klassValue = new PrireRel.Journal.ArcheTypes.KlassSimple(result).KlassIdValue;
                    if (klassValue == CONST_YES)
                    {
                        ChildHandicapDiseasesYes = true;
                    }
                    if (klassValue == CONST_NO)
                    {
                        ChildHandicapDiseasesNo = true;
                    }
                }
                else if (result.ResultType == ELEM_CHILD_HANDICAP_DISEASES_WHICH) // TMSAQA024
                {
                    ChildHandicapDiseasesWhich = new PrireRel.Journal.ArcheTypes.StrSimple(result).StringValue;
                }
                else if (result.ResultType == ELEM_HANDICAP_DISEASES_CHANGED_STATUS) // TMSAQA025
                {
                    HandicapDiseasesChangedStatus = new PrireRel.Journal.ArcheTypes.BinarySimple(result).BinaryValue;
                }
                else if (result.ResultType == ELEM_HANDICAP_DISEASES_CHANGED_STATUS_1) // TMSAQA026
                {
                    HandicapDiseasesChangedStatus1 = new PrireRel.Journal.ArcheTypes.DateSimple(result).DateValue;
                }
                else if (result.ResultType == ELEM_HANDICAP_DISEASES_CHANGED_STATUS_2) // TMSAQA027
                {
                    HandicapDiseasesChangedStatus2 = new PrireRel.Journal.ArcheTypes.DateSimple(result).DateValue;
                }
                else if (result.ResultType == ELEM_HANDICAP_DISEASES_CHANGED_STATUS_3) // TMSAQA028
                {
                    HandicapDiseasesChangedStatus3 = new PrireRel.Journal.ArcheTypes.DateSimple(result).DateValue;
                }
                else if (result.ResultType == ELEM_CHILD_GETS_MEDICINE_REGULARLY) // TMSAQA029
                {
                    // Medicine Yes/No read back by class id, the same way the other generic pairs
                    // are.
                    string klassValue = new PrireRel.Journal.ArcheTypes.KlassSimple(result).KlassIdValue;
                    if (klassValue == CONST_YES)
                    {
                        ChildGetsMedicineRegularlyYes = true;
                    }
                    if (klassValue == CONST_NO)
                    {
                        ChildGetsMedicineRegularlyNo = true;
                    }
                }
                else if (result.ResultType == ELEM_CHILD_GETS_MEDICINE_REGULARLY_WHICH) // TMSAQA030
                {
                    ChildGetsMedicineRegularlyWhich = new PrireRel.Journal.ArcheTypes.StrSimple(result).StringValue;
                }
                else if (result.ResultType == ELEM_CHILD_GETS_MEDICINE_REGULARLY_CHANGED_STATUS) // TMSAQA031
                {
                    ChildGetsMedicineRegularlyChangedStatus = new PrireRel.Journal.ArcheTypes.BinarySimple(result).BinaryValue;
                }
                else if (result.ResultType == ELEM_CHILD_GETS_MEDICINE_REGULARLY_CHANGED_STATUS_1) // TMSAQA032
                {
                    ChildGetsMedicineRegularlyChangedStatus1 = new PrireRel.Journal.ArcheTypes.DateSimple(result).DateValue;
                }
                else if (result.ResultType == ELEM_CHILD_GETS_MEDICINE_REGULARLY_CHANGED_STATUS_2) // TMSAQA033
                {
                    ChildGetsMedicineRegularlyChangedStatus2 = new PrireRel.Journal.ArcheTypes.DateSimple(result).DateValue;
                }
                else if (result.ResultType == ELEM_CHILD_GETS_MEDICINE_REGULARLY_CHANGED_STATUS_3) // TMSAQA034
                {
                    ChildGetsMedicineRegularlyChangedStatus3 = new PrireRel.Journal.ArcheTypes.DateSimple(result).DateValue;
                }
                else if (result.ResultType == ELEM_HEIGHT_MOTHER) // TMSAQA035
                {
                    // IntegerSimple reads the stored integer back into HeightMother; a later
                    // duplicate would overwrite it.
                    HeightMother = new PrireRel.Journal.ArcheTypes.IntegerSimple(result).IntegerValue;
                }
                else if (result.ResultType == ELEM_HEIGHT_FATHER) // TMSAQA036
                {
                    HeightFather = new PrireRel.Journal.ArcheTypes.IntegerSimple(result).IntegerValue;
                }

            }


            // Cleared last, after every setter above has run. An object just loaded from results
            // therefore returns an empty array from getJournalInterventionResults until hasChanges
            // is set true again. If an exception is thrown above, this line is not reached and
            // hasChanges keeps its earlier value.
            hasChanges = false;
        }


    }
}
