/*
 * Holds one questionnaire record as flat properties and converts it to and from a tree of journal
 * result objects. getJournalInterventionResults builds a single parent result tagged with the
 * result-type constant. It adds one sub-result for the date, one for each true checkbox flag, one
 * for each non-null comment and one for each true referral, each tagged with an element identifier
 * and, for choices, a constant identifier. setFromResult walks the sub-results of the first array
 * entry in sorted order, maps each element identifier back to its property, then clears the
 * inherited hasChanges flag. The creation header comes in through a separate setter and must be
 * assigned before the creation date or creator is read.
 */
using System;
using System.Collections.Generic;

using NullableTypes;
using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;
using log4net;

namespace PrireRel.ObdeRa.Child.BM.PreSchoolHealthSchema
{
    /// <summary>
    /// Options within one question are independent flags. Each true flag becomes its own sub-result
    /// under the shared element identifier, so a question can be saved with several choices or with
    /// none, and nothing here keeps the options of a group consistent with each other.
    /// </summary>
    public class PreSchoolHealthDataObject : JournalSchemaDataObject, IJournalSchemaInfo
    {
        //Result identifier
        private const string RESULT_TYPE = "TMSAP";

        //Element identifiers
        #region Element identifiers
        private const string ELEM_PRESCHOOL_HEALTH_VISITATION_DATE = "TMSAPA001";
        /// <summary>
        /// Each element identifier is the ResultType of one kind of sub-result. setFromResult
        /// matches these exact strings, so changing a value stops results stored under the old
        /// value from being read back into their property.
        /// </summary>
        private const string ELEM_PRESENT_AT_VISITATION = "TMSAPA002";
        private const string ELEM_GRADE = "TMSAPA003";
        /// <summary>
        /// This element and the next one take the same four feeling constants. Only the element
        /// identifier tells the two questions apart in the stored results.
        /// </summary>
        private const string ELEM_CHILD_MOSTLY_FEEL = "TMSAPA004";
        private const string ELEM_CHILD_IN_SCHOOL_MOSTLY_FEEL = "TMSAPA005";
        private const string ELEM_PHYSICAL_ACTIVITY = "TMSAPA006";
        /// <summary>
        /// Comment elements carry a string through StrSimple rather than a constant identifier.
        /// They are written only when the matching comment property is non-null.
        /// </summary>
        private const string ELEM_PHYSICAL_ACTIVITY_COMMENTS = "TMSAPA007";
        /// <summary>
        /// Referral elements carry a binary value through BinarySimple rather than a constant
        /// identifier.
        /// </summary>
        private const string ELEM_PHYSICAL_ACTIVITY_REFERRAL = "TMSAPA008";
        private const string ELEM_MEAL = "TMSAPA009";
        private const string ELEM_MEAL_COMMENTS = "TMSAPA010";
        private const string ELEM_MEAL_REFERRAL = "TMSAPA011";
        private const string ELEM_PARENT_CHILD_RELATION = "TMSAPA012";
        private const string ELEM_PARENT_CHILD_RELATION_COMMENTS = "TMSAPA013";
        private const string ELEM_PARENT_CHILD_RELATION_REFERRAL = "TMSAPA014";
        private const string ELEM_CHILD_OBSERVATION = "TMSAPA015";
        private const string ELEM_CHILD_OBSERVATION_COMMENTS = "TMSAPA016";
        private const string ELEM_CHILD_OBSERVATION_REFERRAL = "TMSAPA017";
        #endregion

        //Constant identifiers
        #region Constant identifiers
        private const string CONST_MOTHER_PRESENT = "TMSAPB001A";
        /// <summary>
        /// Choice constants are stored as the KlassIdValue of a KlassSimple sub-result.
        /// setFromResult compares them only after it has matched the element identifier, so a
        /// constant only has to be unique among the options of its own element.
        /// </summary>
        private const string CONST_FATHER_PRESENT = "TMSAPB001B";
        private const string CONST_OTHERS_PRESENT = "TMSAPB001C";
        private const string CONST_CHILD_ALONE = "TMSAPB001D";

        /// <summary>
        /// Shared by ELEM_CHILD_MOSTLY_FEEL and ELEM_CHILD_IN_SCHOOL_MOSTLY_FEEL. Each is paired
        /// with whichever of the two elements its property belongs to.
        /// </summary>
        private const string CONST_VERY_HAPPY = "TMSAPB002A";
        private const string CONST_HAPPY = "TMSAPB002B";
        private const string CONST_NEUTRAL = "TMSAPB002C";
        private const string CONST_UNHAPPY = "TMSAPB002D";

        private const string CONST_PHYSICAL_ACTIVITY_NO_COMMENTS = "TMSAPB003A";
        private const string CONST_PHYSICAL_ACTIVITY_LESS_THAN_AN_HOUR = "TMSAPB003B";

        private const string CONST_MEAL_NO_COMMENTS = "TMSAPB004A";
        private const string CONST_MEAL_BREAKFAST = "TMSAPB004B";
        private const string CONST_MEAL_LUNCH = "TMSAPB004C";
        private const string CONST_MEAL_IN_BETWEEN_MEAL = "TMSAPB004D";
        private const string CONST_MEAL_SWEETS = "TMSAPB004E";
        private const string CONST_MEAL_SOFT_DRINKS = "TMSAPB004F";
        private const string CONST_MEAL_FRUIT_VEGETABLES = "TMSAPB004G";
        private const string CONST_MEAL_MILK = "TMSAPB004H";
        private const string CONST_MEAL_EAT_AT_SCHOOL = "TMSAPB004I";
        private const string CONST_MEAL_OTHER = "TMSAPB004J";

        private const string CONST_PARENT_CHILD_RELATION_NO_COMMENTS = "TMSAPB005A";
        private const string CONST_PARENT_CHILD_RELATION_CONTACT = "TMSAPB005B";
        private const string CONST_PARENT_CHILD_RELATION_PHYSICAL_CARE = "TMSAPB005C";
        private const string CONST_PARENT_CHILD_RELATION_MENTAL_CARE = "TMSAPB005D";
        private const string CONST_PARENT_CHILD_RELATION_OTHER = "TMSAPB005E";

        private const string CONST_CHILD_OBSERVATION_NO_COMMENTS = "TMSAPB006A";
        private const string CONST_CHILD_OBSERVATION_SAD = "TMSAPB006B";
        private const string CONST_CHILD_OBSERVATION_DISRUPTIVE = "TMSAPB006C";
        private const string CONST_CHILD_OBSERVATION_LACKING_EYE_CONTACT = "TMSAPB006D";
        private const string CONST_CHILD_OBSERVATION_SEEKING_CONTACT = "TMSAPB006E";
        private const string CONST_CHILD_OBSERVATION_INTROVERTED = "TMSAPB006F";
        private const string CONST_CHILD_OBSERVATION_HYGIENE = "TMSAPB006G";
        private const string CONST_CHILD_OBSERVATION_OTHER = "TMSAPB006H";

        /// <summary>
        /// The grade constants back the bool? properties ZeroGrade and FirstGrade rather than
        /// NullableBoolean fields, but they are written and read through KlassSimple in the same
        /// way as the other choices.
        /// </summary>
        private const string CONST_ZERO_GRADE = "TMSAPB007A";
        private const string CONST_FIRST_GRADE = "TMSAPB007B";
        #endregion



        //Datafelter:
        private JournalSchemaDataHeaderObject schemaCreatedHeader;

        /// <summary>
        /// Written on every save, even if it was never set. In that case the value saved is
        /// default(DateTime), which is DateTime.MinValue.
        /// </summary>
        private DateTime _PreSchoolHealthVisitationDate;

        /// <summary>
        /// NullableBoolean has three states: null, true and false. Only true is written out, so
        /// false and null both leave no entry in the results. On loading, a flag with no entry
        /// keeps whatever value it already held.
        /// </summary>
        private NullableBoolean _MotherPresent;
        private NullableBoolean _FatherPresent;
        private NullableBoolean _OthersPresent;
        private NullableBoolean _ChildAlone;

        private NullableBoolean _ChildMostlyFeelVeryHappy;
        private NullableBoolean _ChildMostlyFeelHappy;
        private NullableBoolean _ChildMostlyFeelNeutral;
        private NullableBoolean _ChildMostlyFeelUnhappy;

        private NullableBoolean _ChildInSchoolMostlyFeelVeryHappy;
        private NullableBoolean _ChildInSchoolMostlyFeelHappy;
        private NullableBoolean _ChildInSchoolMostlyFeelNeutral;
        private NullableBoolean _ChildInSchoolMostlyFeelUnhappy;

        private NullableBoolean _PhysicalActivityNoComments;
        private NullableBoolean _PhysicalActivityLessThanAnHour;
        /// <summary>
        /// Any non-null string, an empty one included, produces a comment sub-result. Null produces
        /// none.
        /// </summary>
        private String _PhysicalActivityComments;
        /// <summary>
        /// Saved through BinarySimple, but only when true. Every referral entry this class writes
        /// therefore holds true, while reading accepts whatever BinaryValue the stored entry has.
        /// </summary>
        private NullableBoolean _PhysicalActivityReferral;

        private NullableBoolean _MealNoComments;
        private NullableBoolean _MealBreakfast;
        private NullableBoolean _MealLunch;
        private NullableBoolean _MealInBetweenMeal;
        private NullableBoolean _MealSweets;
        private NullableBoolean _MealSoftDrinks;
        private NullableBoolean _MealFruitVegetables;
        private NullableBoolean _MealMilk;
        private NullableBoolean _MealEatAtSchool;
        private NullableBoolean _MealOther;
        private String _MealComments;
        private NullableBoolean _MealReferral;

        private NullableBoolean _ParentChildRelationNoComments;
        private NullableBoolean _ParentChildRelationContact;
        private NullableBoolean _ParentChildRelationPhysicalCare;
        private NullableBoolean _ParentChildRelationMentalCare;
        private NullableBoolean _ParentChildRelationOther;
        private String _ParentChildRelationComments;
        private NullableBoolean _ParentChildRelationReferral;

        private NullableBoolean _ChildObservationNoComments;
        private NullableBoolean _ChildObservationSad;
        private NullableBoolean _ChildObservationDisruptive;
        private NullableBoolean _ChildObservationLackingEyeContact;
        private NullableBoolean _ChildObservationSeekingContact;
        private NullableBoolean _ChildObservationIntroverted;
        private NullableBoolean _ChildObservationHygiene;
        private NullableBoolean _ChildObservationOther;
        private String _ChildObservationComments;
        private NullableBoolean _ChildObservationReferral;

        /// <summary>
        /// Supplies RESULT_TYPE to the base class. getJournalInterventionResults tags its parent
        /// result with the same constant.
        /// </summary>
        protected override string GetResultType()
        {
            return RESULT_TYPE;
        }

        /// <summary>
        /// A fixed literal, identical for every instance and independent of any header or data.
        /// </summary>
        public string SchemaTitel
        {
            get { return "Skolejournal - Spørgeskema"; }
        }

        public DateTime Documented
        {
            get
            {
                // Reads the inherited Header. When none is attached it throws a plain Exception
                // instead of returning a default date.
                if (Header == null)
                    throw new Exception("The pre-school questionnaire schema selected does not have a header associated.");
                return Header.DocumentedDate;
            }
        }

        public int DocumentedBy
        {
            get
            {
                // Same guard as Documented. Callers reading either property must attach a Header
                // first or handle the exception.
                if (Header == null)
                    throw new Exception("The pre-school questionnaire schema selected does not have a header associated.");
                return Header.DocumentedBy;
            }
        }

        /// <summary>
        /// Write-only. This is the only way to give the object its creation header, which
        /// SchemaCreatedDate and SchemaCreatedBy depend on.
        /// </summary>
        public JournalSchemaDataHeaderObject SchemaCreatedHeader
        {
            set { schemaCreatedHeader = value; }
        }

        public DateTime SchemaCreatedDate
        {
            get
            {
                // Throws until SchemaCreatedHeader has been assigned. Assigning null brings this
                // state back.
                if (schemaCreatedHeader == null)
                    throw new Exception("The pre-school questionnaire schema selected does not have a creation header associated.");
                return schemaCreatedHeader.DocumentedDate;
            }
        }

        public int SchemaCreatedBy
        {
            get
            {
                // Same guard as SchemaCreatedDate, so both creation properties fail together when
                // no creation header has been set.
                if (schemaCreatedHeader == null)
                    throw new Exception("The pre-school questionnaire schema selected does not have a creation header associated.");
                return schemaCreatedHeader.DocumentedBy;
            }
        }

        public DateTime PreSchoolHealthVisitationDate
        {
            get { return _PreSchoolHealthVisitationDate; }
            set { _PreSchoolHealthVisitationDate = value; }
        }

        /// <summary>
        /// Backed by ELEM_PRESENT_AT_VISITATION with CONST_MOTHER_PRESENT. The father, others and
        /// child-alone properties share that element, each with its own constant.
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
        /// Auto-property of type bool? rather than NullableBoolean. Only a true value is written;
        /// null and false both write nothing. On a new instance it starts as null.
        /// </summary>
        public bool? ZeroGrade { get; set; }

        /// <summary>
        /// Independent of ZeroGrade. If both are true, two ELEM_GRADE entries are written.
        /// </summary>
        public bool? FirstGrade { get; set; }

        /// <summary>
        /// Maps to ELEM_CHILD_MOSTLY_FEEL with CONST_VERY_HAPPY. The three following properties map
        /// to the same element with the other feeling constants.
        /// </summary>
        public NullableBoolean ChildMostlyFeelVeryHappy
        {
            get { return _ChildMostlyFeelVeryHappy; }
            set { _ChildMostlyFeelVeryHappy = value; }
        }

        public NullableBoolean ChildMostlyFeelHappy
        {
            get { return _ChildMostlyFeelHappy; }
            set { _ChildMostlyFeelHappy = value; }
        }

        public NullableBoolean ChildMostlyFeelNeutral
        {
            get { return _ChildMostlyFeelNeutral; }
            set { _ChildMostlyFeelNeutral = value; }
        }

        public NullableBoolean ChildMostlyFeelUnhappy
        {
            get { return _ChildMostlyFeelUnhappy; }
            set { _ChildMostlyFeelUnhappy = value; }
        }

        /// <summary>
        /// Uses the same constant as ChildMostlyFeelVeryHappy, but under
        /// ELEM_CHILD_IN_SCHOOL_MOSTLY_FEEL, so the two answers are stored and read back
        /// separately.
        /// </summary>
        public NullableBoolean ChildInSchoolMostlyFeelVeryHappy
        {
            get { return _ChildInSchoolMostlyFeelVeryHappy; }
            set { _ChildInSchoolMostlyFeelVeryHappy = value; }
        }

        public NullableBoolean ChildInSchoolMostlyFeelHappy
        {
            get { return _ChildInSchoolMostlyFeelHappy; }
            set { _ChildInSchoolMostlyFeelHappy = value; }
        }

        public NullableBoolean ChildInSchoolMostlyFeelNeutral
        {
            get { return _ChildInSchoolMostlyFeelNeutral; }
            set { _ChildInSchoolMostlyFeelNeutral = value; }
        }

        public NullableBoolean ChildInSchoolMostlyFeelUnhappy
        {
            get { return _ChildInSchoolMostlyFeelUnhappy; }
            set { _ChildInSchoolMostlyFeelUnhappy = value; }
        }

        /// <summary>
        /// A no-comments option is an ordinary flag like the rest of its group. Setting it true
        /// does not clear the other physical-activity options, and they do not clear it.
        /// </summary>
        public NullableBoolean PhysicalActivityNoComments
        {
            get { return _PhysicalActivityNoComments; }
            set { _PhysicalActivityNoComments = value; }
        }

        public NullableBoolean PhysicalActivityLessThanAnHour
        {
            get { return _PhysicalActivityLessThanAnHour; }
            set { _PhysicalActivityLessThanAnHour = value; }
        }

        /// <summary>
        /// When null, no comment sub-result is written. setFromResult assigns StrSimple.StringValue
        /// back here.
        /// </summary>
        public string PhysicalActivityComments
        {
            get { return _PhysicalActivityComments; }
            set { _PhysicalActivityComments = value; }
        }

        /// <summary>
        /// Referral flag for the physical-activity question, stored under
        /// ELEM_PHYSICAL_ACTIVITY_REFERRAL.
        /// </summary>
        public NullableBoolean PhysicalActivityReferral
        {
            get { return _PhysicalActivityReferral; }
            set { _PhysicalActivityReferral = value; }
        }

        /// <summary>
        /// First of ten meal flags, all stored under ELEM_MEAL, each with its own constant from
        /// CONST_MEAL_NO_COMMENTS to CONST_MEAL_OTHER.
        /// </summary>
        public NullableBoolean MealNoComments
        {
            get { return _MealNoComments; }
            set { _MealNoComments = value; }
        }

        public NullableBoolean MealBreakfast
        {
            get { return _MealBreakfast; }
            set { _MealBreakfast = value; }
        }

        public NullableBoolean MealLunch
        {
            get { return _MealLunch; }
            set { _MealLunch = value; }
        }

        public NullableBoolean MealInBetweenMeal
        {
            get { return _MealInBetweenMeal; }
            set { _MealInBetweenMeal = value; }
        }

        public NullableBoolean MealSweets
        {
            get { return _MealSweets; }
            set { _MealSweets = value; }
        }

        public NullableBoolean MealSoftDrinks
        {
            get { return _MealSoftDrinks; }
            set { _MealSoftDrinks = value; }
        }

        public NullableBoolean MealFruitVegetables
        {
            get { return _MealFruitVegetables; }
            set { _MealFruitVegetables = value; }
        }

        public NullableBoolean MealMilk
        {
            get { return _MealMilk; }
            set { _MealMilk = value; }
        }

        public NullableBoolean MealEatAtSchool
        {
            get { return _MealEatAtSchool; }
            set { _MealEatAtSchool = value; }
        }

        public NullableBoolean MealOther
        {
            get { return _MealOther; }
            set { _MealOther = value; }
        }

        public string MealComments
        {
            get { return _MealComments; }
            set { _MealComments = value; }
        }

        public NullableBoolean MealReferral
        {
            get { return _MealReferral; }
            set { _MealReferral = value; }
        }

        /// <summary>
        /// First of five parent-child relation flags under ELEM_PARENT_CHILD_RELATION. Like the
        /// meal flags, none of them excludes another.
        /// </summary>
        public NullableBoolean ParentChildRelationNoComments
        {
            get { return _ParentChildRelationNoComments; }
            set { _ParentChildRelationNoComments = value; }
        }

        public NullableBoolean ParentChildRelationContact
        {
            get { return _ParentChildRelationContact; }
            set { _ParentChildRelationContact = value; }
        }

        public NullableBoolean ParentChildRelationPhysicalCare
        {
            get { return _ParentChildRelationPhysicalCare; }
            set { _ParentChildRelationPhysicalCare = value; }
        }

        public NullableBoolean ParentChildRelationMentalCare
        {
            get { return _ParentChildRelationMentalCare; }
            set { _ParentChildRelationMentalCare = value; }
        }

        public NullableBoolean ParentChildRelationOther
        {
            get { return _ParentChildRelationOther; }
            set { _ParentChildRelationOther = value; }
        }

        public string ParentChildRelationComments
        {
            get { return _ParentChildRelationComments; }
            set { _ParentChildRelationComments = value; }
        }

        public NullableBoolean ParentChildRelationReferral
        {
            get { return _ParentChildRelationReferral; }
            set { _ParentChildRelationReferral = value; }
        }

        /// <summary>
        /// First of eight observation flags under ELEM_CHILD_OBSERVATION. setFromResult reads their
        /// constants through a single id variable rather than one KlassSimple per comparison.
        /// </summary>
        public NullableBoolean ChildObservationNoComments
        {
            get { return _ChildObservationNoComments; }
            set { _ChildObservationNoComments = value; }
        }

        public NullableBoolean ChildObservationSad
        {
            get { return _ChildObservationSad; }
            set { _ChildObservationSad = value; }
        }

        public NullableBoolean ChildObservationDisruptive
        {
            get { return _ChildObservationDisruptive; }
            set { _ChildObservationDisruptive = value; }
        }

        public NullableBoolean ChildObservationLackingEyeContact
        {
            get { return _ChildObservationLackingEyeContact; }
            set { _ChildObservationLackingEyeContact = value; }
        }

        public NullableBoolean ChildObservationSeekingContact
        {
            get { return _ChildObservationSeekingContact; }
            set { _ChildObservationSeekingContact = value; }
        }

        public NullableBoolean ChildObservationIntroverted
        {
            get { return _ChildObservationIntroverted; }
            set { _ChildObservationIntroverted = value; }
        }

        public NullableBoolean ChildObservationHygiene
        {
            get { return _ChildObservationHygiene; }
            set { _ChildObservationHygiene = value; }
        }

        public NullableBoolean ChildObservationOther
        {
            get { return _ChildObservationOther; }
            set { _ChildObservationOther = value; }
        }

        public string ChildObservationComments
        {
            get { return _ChildObservationComments; }
            set { _ChildObservationComments = value; }
        }

        public NullableBoolean ChildObservationReferral
        {
            get { return _ChildObservationReferral; }
            set { _ChildObservationReferral = value; }
        }

        /// <summary>
        /// Returns an empty array while hasChanges is false. Otherwise it returns a one-element
        /// array holding a parent result whose SubResults follow a fixed order: the date, then
        /// presence, grade, both feeling groups, physical activity, meal, parent-child relation and
        /// observation. Example: with only MotherPresent and FatherPresent true and MealComments
        /// non-null, SubResults gets four entries: the date, mother present, father present and the
        /// meal comment.
        /// </summary>
        public override JournalInterventionResultObject[] getJournalInterventionResults()
        {
            if (hasChanges)
            {
                // The parent result's ResultType equals GetResultType(). The caller receives this
                // object as index 0, which is the only index setFromResult reads.
                JournalInterventionResultObject RESULTOBJ = new JournalInterventionResultObject();
                RESULTOBJ.ResultType = RESULT_TYPE;

                // A new list is created on each call, so repeated calls build separate result
                // trees.
                RESULTOBJ.SubResults = new List<JournalInterventionResultObject>();

                // The date is added unconditionally and is always the first sub-result.
                RESULTOBJ.SubResults.Add(new DateSimple(ELEM_PRESCHOOL_HEALTH_VISITATION_DATE, PreSchoolHealthVisitationDate).Result);

                // Several presence entries can share ELEM_PRESENT_AT_VISITATION, each with a
                // different constant. For example, mother and father both true gives two entries.
                if (MotherPresent.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_PRESENT_AT_VISITATION, CONST_MOTHER_PRESENT).Result);

                if (FatherPresent.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_PRESENT_AT_VISITATION, CONST_FATHER_PRESENT).Result);

                if (OthersPresent.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_PRESENT_AT_VISITATION, CONST_OTHERS_PRESENT).Result);

                if (ChildAlone.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_PRESENT_AT_VISITATION, CONST_CHILD_ALONE).Result);

                // HasValue is tested before Value because reading Value on a null bool? throws
                // InvalidOperationException.
                if (ZeroGrade.HasValue)
                {
                    if (ZeroGrade.Value)
                        RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_GRADE, CONST_ZERO_GRADE).Result);
                }

                // Tested separately from ZeroGrade, so both grade entries can be written when both
                // are true.
                if (FirstGrade.HasValue)
                {
                    if (FirstGrade.Value)
                        RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_GRADE, CONST_FIRST_GRADE).Result);
                }

                //ELEM_CHILD_MOSTLY_FEEL
                if (ChildMostlyFeelVeryHappy.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_CHILD_MOSTLY_FEEL, CONST_VERY_HAPPY).Result);

                // Each feeling is tested on its own. Two true feelings give two
                // ELEM_CHILD_MOSTLY_FEEL entries.
                if (ChildMostlyFeelHappy.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_CHILD_MOSTLY_FEEL, CONST_HAPPY).Result);

                if (ChildMostlyFeelNeutral.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_CHILD_MOSTLY_FEEL, CONST_NEUTRAL).Result);

                if (ChildMostlyFeelUnhappy.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_CHILD_MOSTLY_FEEL, CONST_UNHAPPY).Result);

                //ELEM_CHILD_IN_SCHOOL_MOSTLY_FEEL				
                if (ChildInSchoolMostlyFeelVeryHappy.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_CHILD_IN_SCHOOL_MOSTLY_FEEL, CONST_VERY_HAPPY).Result);

                // Same constants as the block above, under the in-school element. A reader must
                // match on the element before the constant.
                if (ChildInSchoolMostlyFeelHappy.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_CHILD_IN_SCHOOL_MOSTLY_FEEL, CONST_HAPPY).Result);

                if (ChildInSchoolMostlyFeelNeutral.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_CHILD_IN_SCHOOL_MOSTLY_FEEL, CONST_NEUTRAL).Result);

                if (ChildInSchoolMostlyFeelUnhappy.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_CHILD_IN_SCHOOL_MOSTLY_FEEL, CONST_UNHAPPY).Result);

                //ELEM_PHYSICAL_ACTIVITY				
                if (PhysicalActivityNoComments.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_PHYSICAL_ACTIVITY, CONST_PHYSICAL_ACTIVITY_NO_COMMENTS).Result);

                // Written alongside the no-comments entry if both flags are true. Nothing chooses
                // between them.
                if (PhysicalActivityLessThanAnHour.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_PHYSICAL_ACTIVITY, CONST_PHYSICAL_ACTIVITY_LESS_THAN_AN_HOUR).Result);

                // Only null is skipped. An empty string still produces a sub-result.
                if (PhysicalActivityComments != null)
                    RESULTOBJ.SubResults.Add(new StrSimple(ELEM_PHYSICAL_ACTIVITY_COMMENTS, PhysicalActivityComments).Result);

                // Inside this branch Value is always true, so BinarySimple always receives true
                // here.
                if (PhysicalActivityReferral.IsTrue)
                    RESULTOBJ.SubResults.Add(new BinarySimple(ELEM_PHYSICAL_ACTIVITY_REFERRAL, PhysicalActivityReferral.Value).Result);

                //ELEM_MEAL
                if (MealNoComments.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_MEAL, CONST_MEAL_NO_COMMENTS).Result);

                // Each meal option is tested independently and in declaration order, so the
                // entries appear in the same order as the CONST_MEAL constants.
                if (MealBreakfast.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_MEAL, CONST_MEAL_BREAKFAST).Result);

                if (MealLunch.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_MEAL, CONST_MEAL_LUNCH).Result);

                if (MealInBetweenMeal.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_MEAL, CONST_MEAL_IN_BETWEEN_MEAL).Result);

                if (MealSweets.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_MEAL, CONST_MEAL_SWEETS).Result);

                if (MealSoftDrinks.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_MEAL, CONST_MEAL_SOFT_DRINKS).Result);

                if (MealFruitVegetables.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_MEAL, CONST_MEAL_FRUIT_VEGETABLES).Result);

                if (MealMilk.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_MEAL, CONST_MEAL_MILK).Result);

                if (MealEatAtSchool.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_MEAL, CONST_MEAL_EAT_AT_SCHOOL).Result);

                if (MealOther.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_MEAL, CONST_MEAL_OTHER).Result);

                // Only null is skipped. An empty string is written like any other comment.
                if (MealComments != null)
                    RESULTOBJ.SubResults.Add(new StrSimple(ELEM_MEAL_COMMENTS, MealComments).Result);

                // Only a true referral is written, and it is written as true.
                if (MealReferral.IsTrue)
                    RESULTOBJ.SubResults.Add(new BinarySimple(ELEM_MEAL_REFERRAL, MealReferral.Value).Result);
                //ELEM_PARENT_CHILD_RELATION
                if (ParentChildRelationNoComments.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_PARENT_CHILD_RELATION, CONST_PARENT_CHILD_RELATION_NO_COMMENTS).Result);

                // Same pattern as the meal block: one KlassSimple entry per true flag, all under
                // ELEM_PARENT_CHILD_RELATION.
                if (ParentChildRelationContact.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_PARENT_CHILD_RELATION, CONST_PARENT_CHILD_RELATION_CONTACT).Result);

                if (ParentChildRelationPhysicalCare.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_PARENT_CHILD_RELATION, CONST_PARENT_CHILD_RELATION_PHYSICAL_CARE).Result);

                if (ParentChildRelationMentalCare.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_PARENT_CHILD_RELATION, CONST_PARENT_CHILD_RELATION_MENTAL_CARE).Result);

                if (ParentChildRelationOther.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_PARENT_CHILD_RELATION, CONST_PARENT_CHILD_RELATION_OTHER).Result);

                // Only null is skipped, as with the other comment fields.
                if (ParentChildRelationComments != null)
                    RESULTOBJ.SubResults.Add(new StrSimple(ELEM_PARENT_CHILD_RELATION_COMMENTS, ParentChildRelationComments).Result);

                // Only a true referral is written, and it is written as true.
                if (ParentChildRelationReferral.IsTrue)
                    RESULTOBJ.SubResults.Add(new BinarySimple(ELEM_PARENT_CHILD_RELATION_REFERRAL, ParentChildRelationReferral.Value).Result);

                //ELEM_CHILD_OBSERVATION
                if (ChildObservationNoComments.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_CHILD_OBSERVATION, CONST_CHILD_OBSERVATION_NO_COMMENTS).Result);

                // One ELEM_CHILD_OBSERVATION entry per true flag. Several observations may be
                // recorded together.
                if (ChildObservationSad.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_CHILD_OBSERVATION, CONST_CHILD_OBSERVATION_SAD).Result);

                if (ChildObservationDisruptive.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_CHILD_OBSERVATION, CONST_CHILD_OBSERVATION_DISRUPTIVE).Result);

                if (ChildObservationLackingEyeContact.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_CHILD_OBSERVATION, CONST_CHILD_OBSERVATION_LACKING_EYE_CONTACT).Result);

                if (ChildObservationSeekingContact.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_CHILD_OBSERVATION, CONST_CHILD_OBSERVATION_SEEKING_CONTACT).Result);

                if (ChildObservationIntroverted.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_CHILD_OBSERVATION, CONST_CHILD_OBSERVATION_INTROVERTED).Result);

                if (ChildObservationHygiene.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_CHILD_OBSERVATION, CONST_CHILD_OBSERVATION_HYGIENE).Result);

                if (ChildObservationOther.IsTrue)
                    RESULTOBJ.SubResults.Add(new KlassSimple(ELEM_CHILD_OBSERVATION, CONST_CHILD_OBSERVATION_OTHER).Result);

                // Only null is skipped, as with the other comment fields.
                if (ChildObservationComments != null)
                    RESULTOBJ.SubResults.Add(new StrSimple(ELEM_CHILD_OBSERVATION_COMMENTS, ChildObservationComments).Result);

                // The last sub-result added, when present. Only a true value reaches BinarySimple.
                if (ChildObservationReferral.IsTrue)
                    RESULTOBJ.SubResults.Add(new BinarySimple(ELEM_CHILD_OBSERVATION_REFERRAL, ChildObservationReferral.Value).Result);

                // A one-element array. setFromResult reads back only index 0.
                return new JournalInterventionResultObject[] { RESULTOBJ };
            }
            // An empty array rather than null when nothing has changed, so callers can loop over
            // the result without a null check.
            return new JournalInterventionResultObject[0];
        }

        /// <summary>
        /// Reads only JIRO[0].SubResults. A null or empty array throws, and so does a null
        /// SubResults list. Flags are only ever switched to true, and a flag absent from the
        /// results keeps the value it held before the call. Element or constant identifiers that
        /// match nothing are skipped without error.
        /// </summary>
        public override void setFromResult(JournalInterventionResultObject[] JIRO)
        {
            // This is the caller's list itself, not a copy, so the sort below reorders
            // JIRO[0].SubResults in place.
            List<JournalInterventionResultObject> ResultList = JIRO[0].SubResults;
            // After sorting, when a scalar element such as the date, a comment or a referral
            // appears more than once, the later entry overwrites the earlier one. The sort order
            // therefore decides which value ends up in the property.
            ResultList.Sort(new InterventionResultSorter());

            // Each entry reaches at most one branch of the else-if chain, chosen by its
            // ResultType.
            foreach (JournalInterventionResultObject jiro in ResultList)
            {
                //ELEM_PRESCHOOL_HEALTH_VISITATION_DATE
                if (jiro.ResultType == ELEM_PRESCHOOL_HEALTH_VISITATION_DATE)
                    PreSchoolHealthVisitationDate = new DateSimple(jiro).DateValue;

                // ELEM_PRESENT_AT_VISITATION
                else if (jiro.ResultType == ELEM_PRESENT_AT_VISITATION)
                {
                    // The constant is read once into id here. Several blocks below build a new
                    // KlassSimple for each comparison instead.
                    string id = new KlassSimple(jiro).KlassIdValue;

                    // The conditions are not chained with else. Because the constants differ, at
                    // most one of them matches a given entry.
                    if (id == CONST_MOTHER_PRESENT)
                        MotherPresent = true;

                    if (id == CONST_FATHER_PRESENT)
                        FatherPresent = true;

                    if (id == CONST_OTHERS_PRESENT)
                        OthersPresent = true;

                    if (id == CONST_CHILD_ALONE)
                        ChildAlone = true;
                }

                // ELEM_GRADE
                else if (jiro.ResultType == ELEM_GRADE)
                {
                    // Sets ZeroGrade or FirstGrade to true. A grade missing from the results
                    // leaves its property as it was, which is null on a new instance.
                    string id = new KlassSimple(jiro).KlassIdValue;

                    if (id == CONST_ZERO_GRADE)
                        ZeroGrade = true;

                    if (id == CONST_FIRST_GRADE)
                        FirstGrade = true;
                }

                //ELEM_CHILD_MOSTLY_FEEL
                else if (jiro.ResultType == ELEM_CHILD_MOSTLY_FEEL)
                {
                    // Each comparison builds its own KlassSimple from the same entry. Since the
                    // four constants differ, an entry sets at most one flag.
                    if (new KlassSimple(jiro).KlassIdValue == CONST_VERY_HAPPY)
                        ChildMostlyFeelVeryHappy = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_HAPPY)
                        ChildMostlyFeelHappy = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_NEUTRAL)
                        ChildMostlyFeelNeutral = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_UNHAPPY)
                        ChildMostlyFeelUnhappy = true;
                }

                //ELEM_CHILD_IN_SCHOOL_MOSTLY_FEEL
                else if(jiro.ResultType == ELEM_CHILD_IN_SCHOOL_MOSTLY_FEEL)
                {
                    // Same constants as the block above, but these assignments go to the in-school
                    // properties because the element identifier differs.
                    if (new KlassSimple(jiro).KlassIdValue == CONST_VERY_HAPPY)
                        ChildInSchoolMostlyFeelVeryHappy = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_HAPPY)
                        ChildInSchoolMostlyFeelHappy = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_NEUTRAL)
                        ChildInSchoolMostlyFeelNeutral = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_UNHAPPY)
                        ChildInSchoolMostlyFeelUnhappy = true;     
                }

                //ELEM_PHYSICAL_ACTIVITY
                else if (jiro.ResultType == ELEM_PHYSICAL_ACTIVITY)
                {
                    // An entry carrying any constant other than these two sets no flag.
                    if (new KlassSimple(jiro).KlassIdValue == CONST_PHYSICAL_ACTIVITY_NO_COMMENTS)
                        PhysicalActivityNoComments = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_PHYSICAL_ACTIVITY_LESS_THAN_AN_HOUR)
                        PhysicalActivityLessThanAnHour = true;
                }

                //ELEM_PHYSICAL_ACTIVITY_COMMENTS
                else if (jiro.ResultType == ELEM_PHYSICAL_ACTIVITY_COMMENTS)
                    PhysicalActivityComments = new StrSimple(jiro).StringValue;

                //ELEM_PHYSICAL_ACTIVITY_REFERRAL
                else if (jiro.ResultType == ELEM_PHYSICAL_ACTIVITY_REFERRAL)
                    PhysicalActivityReferral = new BinarySimple(jiro).BinaryValue;

                //ELEM_MEAL
                else if (jiro.ResultType == ELEM_MEAL)
                {
                    // Ten independent comparisons. One entry switches on at most one meal flag,
                    // and several entries are needed to restore several flags.
                    if (new KlassSimple(jiro).KlassIdValue == CONST_MEAL_NO_COMMENTS)
                        MealNoComments = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_MEAL_BREAKFAST)
                        MealBreakfast = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_MEAL_LUNCH)
                        MealLunch = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_MEAL_IN_BETWEEN_MEAL)
                        MealInBetweenMeal = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_MEAL_SWEETS)
                        MealSweets = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_MEAL_SOFT_DRINKS)
                        MealSoftDrinks = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_MEAL_FRUIT_VEGETABLES)
                        MealFruitVegetables = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_MEAL_MILK)
                        MealMilk = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_MEAL_EAT_AT_SCHOOL)
                        MealEatAtSchool = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_MEAL_OTHER)
                        MealOther = true;
                }

                //ELEM_MEAL_COMMENTS
                else if (jiro.ResultType == ELEM_MEAL_COMMENTS)
                    MealComments = new StrSimple(jiro).StringValue;

                //ELEM_MEAL_REFERRAL
                else if (jiro.ResultType == ELEM_MEAL_REFERRAL)
                    MealReferral = new BinarySimple(jiro).BinaryValue;

                //ELEM_PARENT_CHILD_RELATION                    
                else if (jiro.ResultType == ELEM_PARENT_CHILD_RELATION)
                {
                    // Same pattern as the meal block: one flag set per matching entry, with
                    // unmatched constants ignored.
                    if (new KlassSimple(jiro).KlassIdValue == CONST_PARENT_CHILD_RELATION_NO_COMMENTS)
                        ParentChildRelationNoComments = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_PARENT_CHILD_RELATION_CONTACT)
                        ParentChildRelationContact = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_PARENT_CHILD_RELATION_PHYSICAL_CARE)
                        ParentChildRelationPhysicalCare = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_PARENT_CHILD_RELATION_MENTAL_CARE)
                        ParentChildRelationMentalCare = true;

                    if (new KlassSimple(jiro).KlassIdValue == CONST_PARENT_CHILD_RELATION_OTHER)
                        ParentChildRelationOther = true;
                }

                //ELEM_PARENT_CHILD_RELATION_COMMENTS
                else if (jiro.ResultType == ELEM_PARENT_CHILD_RELATION_COMMENTS)
                    ParentChildRelationComments = new StrSimple(jiro).StringValue;

                //ELEM_PARENT_CHILD_RELATION_REFERRAL
                else if (jiro.ResultType == ELEM_PARENT_CHILD_RELATION_REFERRAL)
                    ParentChildRelationReferral = new BinarySimple(jiro).BinaryValue;

                else if (jiro.ResultType == ELEM_CHILD_OBSERVATION)
                {
                    // Read once and compared against each of the eight observation constants.
                    string id = new KlassSimple(jiro).KlassIdValue;

                    if (id == CONST_CHILD_OBSERVATION_NO_COMMENTS)
                        ChildObservationNoComments = true;

                    if (id == CONST_CHILD_OBSERVATION_SAD)
                        ChildObservationSad = true;

                    if (id == CONST_CHILD_OBSERVATION_DISRUPTIVE)
                        ChildObservationDisruptive = true;

                    if (id == CONST_CHILD_OBSERVATION_LACKING_EYE_CONTACT)
                        ChildObservationLackingEyeContact = true;

                    if (id == CONST_CHILD_OBSERVATION_SEEKING_CONTACT)
                        ChildObservationSeekingContact = true;

                    if (id == CONST_CHILD_OBSERVATION_INTROVERTED)
                        ChildObservationIntroverted = true;

                    if (id == CONST_CHILD_OBSERVATION_HYGIENE)
                        ChildObservationHygiene = true;

                    if (id == CONST_CHILD_OBSERVATION_OTHER)
                        ChildObservationOther = true;
                }

                else if (jiro.ResultType == ELEM_CHILD_OBSERVATION_COMMENTS)
                    ChildObservationComments = new StrSimple(jiro).StringValue;

                else if (jiro.ResultType == ELEM_CHILD_OBSERVATION_REFERRAL)
                    ChildObservationReferral = new BinarySimple(jiro).BinaryValue;
            }

            // Cleared last so a freshly loaded record does not count as changed.
            // getJournalInterventionResults then returns an empty array until hasChanges becomes
            // true again, and none of the property setters in this class set it.
            hasChanges = false;
        }
    }
}
