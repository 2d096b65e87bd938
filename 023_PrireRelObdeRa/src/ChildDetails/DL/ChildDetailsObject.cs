/*
 * Exposes a child's detail record as typed properties over the inherited Items store. Each
 * property reads and writes the entry named by one ITEM_ constant and carries a DatabaseField
 * attribute with the same text. Getters unbox the stored object straight to the property's type,
 * so nullable properties pass null through, while childId and the non-nullable choices properties
 * depend on how null is handled. The non-nullable choices properties translate between a stored
 * null and choices.undetermined on both read and write; the choices? properties store and return
 * exactly what they are given. Identity runs through the child id alone: UniqueKey converts it to
 * and from a string, KeyTags names it as the only key item, and EntityTag supplies the entity tag.
 */
using System;
using PrireRel.Data;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.ChildDetails.DL
{
	/// <summary>
	/// The details of a child kept beside the child record: family situation, day care, partners,
	/// risk factors, recipients of notifications and the yellow note. It is keyed by the child's id.
	/// A choices field stores undetermined as null, as in ParentObject.
	/// </summary>
	public class ChildDetailsObject : DataObject
	{
		/// <summary>
		/// Returned by EntityTag for every instance. It is separate from the item keys below and is
		/// never used as a key into Items.
		/// </summary>
		public const string XMLTAG_ENTITY = "childDetails";

		/// <summary>
		/// The only key item. KeyTags lists it, UniqueKey converts it to and from text, and childId
		/// unboxes it as a plain int, so whatever is stored under it must be a boxed int.
		/// </summary>
		public const string ITEM_CHILD_ID = "childId";
		/// <summary>
		/// Each ITEM_ constant is the key one property uses in Items. Its text matches that
		/// property's DatabaseField name, but the attribute repeats the text as a literal. Changing
		/// a constant's value therefore leaves the attribute's name as it was, and the two must be
		/// edited together.
		/// </summary>
		public const string ITEM_ADOPTED_AGE_MONTHS = "adoptedAgeMonths";
		public const string ITEM_ADOPTED_AGE_YEARS = "adoptedAgeYears";
		public const string ITEM_ADOPTED_CHILD = "adoptedChild";
		public const string ITEM_ADOPTED_FROM = "adoptedFrom";
		public const string ITEM_AFTER_SCHOOL_CLUB_NAME = "afterSchoolClubName";
		/// <summary>
		/// Allergies and diseases each come as three pairs, for father, mother and siblings: a
		/// choices item plus a free-text description item. Nothing in this class ties a description
		/// to its choice, so a description can be stored while the choice reads undetermined.
		/// </summary>
		public const string ITEM_ALLERGIES_FATHER = "allergiesFather";
		public const string ITEM_ALLERGIES_FATHER_DESCRIPTION = "allergiesFatherDescription";
		public const string ITEM_ALLERGIES_MOTHER = "allergiesMother";
		public const string ITEM_ALLERGIES_MOTHER_DESCRIPTION = "allergiesMotherDescription";
		public const string ITEM_ALLERGIES_SIBLINGS = "allergiesSiblings";
		public const string ITEM_ALLERGIES_SIBLINGS_DESCRIPTION = "allergiesSiblingsDescription";
		public const string ITEM_ATTEND_AFTER_SCHOOL_CLUB = "attendAfterSchoolClub";
		/// <summary>
		/// Many facts are kept once for each of the suffixes Zero, Five, PreSchool and PostSchool.
		/// Each suffix is an independent item, so writing one suffix never changes another, and no
		/// value is copied or inherited between them.
		/// </summary>
		public const string ITEM_AUTHORITY_FATHER_FIVE = "authorityFatherFive";
		public const string ITEM_AUTHORITY_FATHER_POST_SCHOOL = "authorityFatherPostSchool";
		public const string ITEM_AUTHORITY_FATHER_PRE_SCHOOL = "authorityFatherPreSchool";
		public const string ITEM_AUTHORITY_FATHER_ZERO = "authorityFatherZero";
		public const string ITEM_AUTHORITY_MOTHER_FIVE = "authorityMotherFive";
		public const string ITEM_AUTHORITY_MOTHER_POST_SCHOOL = "authorityMotherPostSchool";
		public const string ITEM_AUTHORITY_MOTHER_PRE_SCHOOL = "authorityMotherPreSchool";
		public const string ITEM_AUTHORITY_MOTHER_ZERO = "authorityMotherZero";
		public const string ITEM_CHILD_OF_DIFFERENT_MARRIAGE_FIVE = "childOfDifferentMarriageFive";
		public const string ITEM_CHILD_OF_DIFFERENT_MARRIAGE_POST_SCHOOL = "childOfDifferentMarriagePostSchool";
		public const string ITEM_CHILD_OF_DIFFERENT_MARRIAGE_PRE_SCHOOL = "childOfDifferentMarriagePreSchool";
		public const string ITEM_CHILD_OF_DIFFERENT_MARRIAGE_ZERO = "childOfDifferentMarriageZero";
		public const string ITEM_DAYCARE_TYPE = "daycareType";
		public const string ITEM_DISEASE_FATHER = "diseaseFather";
		public const string ITEM_DISEASE_FATHER_DESCRIPTION = "diseaseFatherDescription";
		public const string ITEM_DISEASE_MOTHER = "diseaseMother";
		public const string ITEM_DISEASE_MOTHER_DESCRIPTION = "diseaseMotherDescription";
		public const string ITEM_DISEASE_SIBLINGS = "diseaseSiblings";
		public const string ITEM_DISEASE_SIBLINGS_DESCRIPTION = "diseaseSiblingsDescription";
		public const string ITEM_EMPLOYMENT_STATUS_FATHER_FIVE = "employmentStatusFatherFive";
		public const string ITEM_EMPLOYMENT_STATUS_FATHER_POST_SCHOOL = "employmentStatusFatherPostSchool";
		public const string ITEM_EMPLOYMENT_STATUS_FATHER_PRE_SCHOOL = "employmentStatusFatherPreSchool";
		public const string ITEM_EMPLOYMENT_STATUS_FATHER_ZERO = "employmentStatusFatherZero";
		public const string ITEM_EMPLOYMENT_STATUS_MOTHER_FIVE = "employmentStatusMotherFive";
		public const string ITEM_EMPLOYMENT_STATUS_MOTHER_POST_SCHOOL = "employmentStatusMotherPostSchool";
		public const string ITEM_EMPLOYMENT_STATUS_MOTHER_PRE_SCHOOL = "employmentStatusMotherPreSchool";
		public const string ITEM_EMPLOYMENT_STATUS_MOTHER_ZERO = "employmentStatusMotherZero";
		/// <summary>
		/// Child-number items are plain int? values with no range check here; zero or a negative
		/// number is stored as given.
		/// </summary>
		public const string ITEM_FATHERS_CHILD_NO = "fathersChildNo";
		public const string ITEM_FERTILITY_TREATMENT = "fertilityTreatment";
		public const string ITEM_FOSTER_CHILD = "fosterChild";
		public const string ITEM_HAS_PROBLEMATIC_CONDITIONS_OF_PARENTHOOD = "hasProblematicConditionsOfParenthood";
		public const string ITEM_HEALTH_RISK_IN_HOUSING = "healthRiskInHousing";
		public const string ITEM_HEALTH_RISK_IN_HOUSING_NOTE = "healthRiskInHousingNote";
		public const string ITEM_HOME_COUNTY_CODE = "homeCountyCode";
		public const string ITEM_SCHOOL_CODE = "schoolCode";
		public const string ITEM_IN_DAY_CARE_START_MONTH = "inDayCareStartMonth";
		public const string ITEM_IN_DAY_CARE_START_YEAR = "inDayCareStartYear";
		/// <summary>
		/// InDaycare is a bool? flag kept apart from DaycareType, InstitutionName and the start
		/// month and year. Setting it to false doesn't clear those items.
		/// </summary>
		public const string ITEM_IN_DAYCARE = "inDaycare";
		public const string ITEM_INSTITUTION_NAME = "institutionName";
		/// <summary>
		/// The interpreter item backs a choices property with the undetermined mapping, while its
		/// companion ...From item below backs an int?.
		/// </summary>
		public const string ITEM_INTEPRETER_REQUIRED = "intepreterRequired";
		public const string ITEM_INTEPRETER_REQUIRED_FROM = "intepreterRequiredFrom";
		/// <summary>
		/// The lock and editing items are stored like any other value. No setter in this class
		/// reads them before writing, so every property can be changed whatever they hold.
		/// </summary>
		public const string ITEM_IS_LOCAL_AREA_LOCKED = "isLocalAreaLocked";
		public const string ITEM_IS_MANUAL_EDITING_ALLOWED = "isManualEditingAllowed";
		public const string ITEM_LIVING_WITH_BOTH_PARENTS_FIVE = "livingWithBothParentsFive";
		public const string ITEM_LIVING_WITH_BOTH_PARENTS_PART_TIME_FIVE = "livingWithBothParentsPartTimeFive";
		public const string ITEM_LIVING_WITH_BOTH_PARENTS_PART_TIME_POST_SCHOOL = "livingWithBothParentsPartTimePostSchool";
		public const string ITEM_LIVING_WITH_BOTH_PARENTS_PART_TIME_PRE_SCHOOL = "livingWithBothParentsPartTimePreSchool";
		public const string ITEM_LIVING_WITH_BOTH_PARENTS_PART_TIME_ZERO = "livingWithBothParentsPartTimeZero";
		public const string ITEM_LIVING_WITH_BOTH_PARENTS_POST_SCHOOL = "livingWithBothParentsPostSchool";
		public const string ITEM_LIVING_WITH_BOTH_PARENTS_PRE_SCHOOL = "livingWithBothParentsPreSchool";
		public const string ITEM_LIVING_WITH_BOTH_PARENTS_ZERO = "livingWithBothParentsZero";
		public const string ITEM_LIVING_WITH_FATHER_FIVE = "livingWithFatherFive";
		public const string ITEM_LIVING_WITH_FATHER_POST_SCHOOL = "livingWithFatherPostSchool";
		public const string ITEM_LIVING_WITH_FATHER_PRE_SCHOOL = "livingWithFatherPreSchool";
		public const string ITEM_LIVING_WITH_FATHER_ZERO = "livingWithFatherZero";
		public const string ITEM_LIVING_WITH_MOTHER_FIVE = "livingWithMotherFive";
		public const string ITEM_LIVING_WITH_MOTHER_POST_SCHOOL = "livingWithMotherPostSchool";
		public const string ITEM_LIVING_WITH_MOTHER_PRE_SCHOOL = "livingWithMotherPreSchool";
		public const string ITEM_LIVING_WITH_MOTHER_ZERO = "livingWithMotherZero";
		public const string ITEM_LIVING_WITH_OTHERS_DESCRIPTION_FIVE = "livingWithOthersDescriptionFive";
		public const string ITEM_LIVING_WITH_OTHERS_DESCRIPTION_POST_SCHOOL = "livingWithOthersDescriptionPostSchool";
		public const string ITEM_LIVING_WITH_OTHERS_DESCRIPTION_PRE_SCHOOL = "livingWithOthersDescriptionPreSchool";
		public const string ITEM_LIVING_WITH_OTHERS_DESCRIPTION_ZERO = "livingWithOthersDescriptionZero";
		public const string ITEM_LIVING_WITH_OTHERS_FIVE = "livingWithOthersFive";
		public const string ITEM_LIVING_WITH_OTHERS_POST_SCHOOL = "livingWithOthersPostSchool";
		public const string ITEM_LIVING_WITH_OTHERS_PRE_SCHOOL = "livingWithOthersPreSchool";
		public const string ITEM_LIVING_WITH_OTHERS_ZERO = "livingWithOthersZero";
		/// <summary>
		/// LockRecipients sits beside the recipient strings but, like the other lock items, gates
		/// none of this class's setters.
		/// </summary>
		public const string ITEM_LOCK_RECIPIENTS = "lockRecipients";
		public const string ITEM_MOTHERS_CHILD_NO = "mothersChildNo";
		public const string ITEM_MOVED_FROM_COUNTY_CODE = "movedFromCountyCode";
		public const string ITEM_MULTIPLE_BIRTH = "multipleBirth";
		public const string ITEM_NATIVE_LANGUAGE = "nativeLanguage";
		public const string ITEM_NETWORK_FIVE = "networkFive";
		public const string ITEM_NETWORK_POST_SCHOOL = "networkPostSchool";
		public const string ITEM_NETWORK_PRE_SCHOOL = "networkPreSchool";
		public const string ITEM_NETWORK_ZERO = "networkZero";
		public const string ITEM_NOTIFICATION_RECIPIENT = "notificationRecipient";
		public const string ITEM_OTHER_DAY_CARE = "otherDayCare";
		public const string ITEM_PARENTAL_LEAVE_FATHER = "parentalLeaveFather";
		public const string ITEM_PARENTAL_LEAVE_MOTHER = "parentalLeaveMother";
		public const string ITEM_PARTICIPATED_IN_OPENDAY = "participatedInOpenday";
		public const string ITEM_PARTNER_CASE_WORKER = "partnerCaseWorker";
		public const string ITEM_PARTNER_INTERPRETER = "partnerInterpreter";
		public const string ITEM_PARTNER_OTHER1 = "partnerOther1";
		public const string ITEM_PARTNER_OTHER2 = "partnerOther2";
		public const string ITEM_PARTNER_OTHER3 = "partnerOther3";
		public const string ITEM_PARTNER_PHYSICIAN = "partnerPhysician";
		public const string ITEM_PERMISSION_TO_FORWARD_TO_JOINT_DATABASE = "permissionToForwardToJointDatabase";
		public const string ITEM_PERMISSION_TO_FORWARD_TO_OTHER_MUNICIPAL = "permissionToForwardToOtherMunicipal";
		/// <summary>
		/// This permission item backs an int? property, unlike the two neighbouring permission
		/// items, which back choices properties.
		/// </summary>
		public const string ITEM_PERMISSION_TO_FOWARD_TO_MUNICIPAL = "permissionToFowardToMunicipal";
		public const string ITEM_PREGNANCY_PROBLEMS = "pregnancyProblems";
		/// <summary>
		/// The primary and secondary recipient items are independent strings; this class checks
		/// neither their content nor whether they differ.
		/// </summary>
		public const string ITEM_PRIMARY_DKAL_RECIPIENT = "primaryDKALRecipient";
		public const string ITEM_PRIMARY_LANGUAGE = "primaryLanguage";
		public const string ITEM_PROBLEMATIC_CONDITIONS_OF_PARENTHOOD_NOTE = "problematicConditionsOfParenthoodNote";
		/// <summary>
		/// The alcohol and other-abuse items exist for three suffixes only, Five, PreSchool and
		/// Zero, while passive smoking has all four. Any loop over suffixes must skip PostSchool
		/// for these items.
		/// </summary>
		public const string ITEM_RISK_FACTOR_ALCOHOL_ABUSE_FATHER_FIVE = "riskFactorAlcoholAbuseFatherFive";
		public const string ITEM_RISK_FACTOR_ALCOHOL_ABUSE_FATHER_PRE_SCHOOL = "riskFactorAlcoholAbuseFatherPreSchool";
		public const string ITEM_RISK_FACTOR_ALCOHOL_ABUSE_FATHER_ZERO = "riskFactorAlcoholAbuseFatherZero";
		public const string ITEM_RISK_FACTOR_ALCOHOL_ABUSE_MOTHER_FIVE = "riskFactorAlcoholAbuseMotherFive";
		public const string ITEM_RISK_FACTOR_ALCOHOL_ABUSE_MOTHER_PRE_SCHOOL = "riskFactorAlcoholAbuseMotherPreSchool";
		public const string ITEM_RISK_FACTOR_ALCOHOL_ABUSE_MOTHER_ZERO = "riskFactorAlcoholAbuseMotherZero";
		public const string ITEM_RISK_FACTOR_OTHER_ABUSE_FATHER_FIVE = "riskFactorOtherAbuseFatherFive";
		public const string ITEM_RISK_FACTOR_OTHER_ABUSE_FATHER_PRE_SCHOOL = "riskFactorOtherAbuseFatherPreSchool";
		public const string ITEM_RISK_FACTOR_OTHER_ABUSE_FATHER_ZERO = "riskFactorOtherAbuseFatherZero";
		public const string ITEM_RISK_FACTOR_OTHER_ABUSE_MOTHER_FIVE = "riskFactorOtherAbuseMotherFive";
		public const string ITEM_RISK_FACTOR_OTHER_ABUSE_MOTHER_PRE_SCHOOL = "riskFactorOtherAbuseMotherPreSchool";
		public const string ITEM_RISK_FACTOR_OTHER_ABUSE_MOTHER_ZERO = "riskFactorOtherAbuseMotherZero";
		public const string ITEM_RISK_FACTOR_PASSIVE_SMOKING_FIVE = "riskFactorPassiveSmokingFive";
		public const string ITEM_RISK_FACTOR_PASSIVE_SMOKING_POST_SCHOOL = "riskFactorPassiveSmokingPostSchool";
		public const string ITEM_RISK_FACTOR_PASSIVE_SMOKING_PRE_SCHOOL = "riskFactorPassiveSmokingPreSchool";
		public const string ITEM_RISK_FACTOR_PASSIVE_SMOKING_ZERO = "riskFactorPassiveSmokingZero";
		public const string ITEM_SCHOOL_CLASS = "schoolClass";
		public const string ITEM_SECONDARY_ADDRESS = "secondaryAddress";
		public const string ITEM_SECONDARY_DKAL_RECIPIENT = "secondaryDKALRecipient";
		public const string ITEM_SECONDARY_ZIP_CODE = "secondaryZipCode";
		/// <summary>
		/// A single free-text item with no length or content check here.
		/// </summary>
		public const string ITEM_YELLOW_NOTE = "yellowNote";

		/// <summary>
		/// Stores nothing. Reading childId or UniqueKey before an id has been put in Items depends
		/// on what Items returns for a missing key. A null there makes both of them throw
		/// NullReferenceException.
		/// </summary>
		public ChildDetailsObject()
		{
		}

		/// <summary>
		/// The id is unboxed as a plain int, so the stored value must be a boxed int. A null throws
		/// NullReferenceException, and a boxed long or a string throws InvalidCastException.
		/// UniqueKey's setter stores the output of int.Parse, which meets this rule.
		/// </summary>
		[DatabaseField("childId")]
		public int childId
		{
			get { return (int)Items[ITEM_CHILD_ID]; }
			// Storing 42 boxes it as int, which both this getter and UniqueKey's getter can read
			// back; UniqueKey would return "42".
			set { Items[ITEM_CHILD_ID] = value; }
		}

		/// <summary>
		/// Nullable ints unbox a stored null to null, so an unknown age reads as null rather than
		/// 0. A stored object that is not exactly an int, such as a boxed short or decimal, still
		/// throws InvalidCastException.
		/// </summary>
		[DatabaseField("adoptedAgeMonths")]
		public int? AdoptedAgeMonths
		{
			// Months and years are separate items with no range check. An adoption age of 1 year 6
			// months takes two writes, AdoptedAgeYears = 1 and AdoptedAgeMonths = 6, and nothing
			// limits the months to 0 through 11.
			get { return (int?)Items[ITEM_ADOPTED_AGE_MONTHS]; }
			set { Items[ITEM_ADOPTED_AGE_MONTHS] = value; }
		}

		[DatabaseField("adoptedAgeYears")]
		public int? AdoptedAgeYears
		{
			get { return (int?)Items[ITEM_ADOPTED_AGE_YEARS]; }
			set { Items[ITEM_ADOPTED_AGE_YEARS] = value; }
		}

		/// <summary>
		/// Three states: true, false, or null when nothing is stored. Code that tests this with ==
		/// true treats null the same as false.
		/// </summary>
		[DatabaseField("adoptedChild")]
		public bool? AdoptedChild
		{
			get { return (bool?)Items[ITEM_ADOPTED_CHILD]; }
			set { Items[ITEM_ADOPTED_CHILD] = value; }
		}

		/// <summary>
		/// String items are read with a (string) cast, which yields null for a stored null and
		/// throws InvalidCastException for any object that is not a string.
		/// </summary>
		[DatabaseField("adoptedFrom")]
		public string AdoptedFrom
		{
			get { return (string)Items[ITEM_ADOPTED_FROM]; }
			set { Items[ITEM_ADOPTED_FROM] = value; }
		}

		[DatabaseField("afterSchoolClubName")]
		public string AfterSchoolClubName
		{
			get { return (string)Items[ITEM_AFTER_SCHOOL_CLUB_NAME]; }
			set { Items[ITEM_AFTER_SCHOOL_CLUB_NAME] = value; }
		}

		/// <summary>
		/// First of the non-nullable choices properties. A stored null reads back as
		/// choices.undetermined, so callers never see null and can switch on the value directly.
		/// </summary>
		[DatabaseField("allergiesFather")]
		public choices AllergiesFather
		{
			get
			{
				// The null test has to come before the cast, because unboxing null to an enum type
				// throws NullReferenceException.
				if (Items[ITEM_ALLERGIES_FATHER] == null)
					return choices.undetermined;
				// Reached only for a non-null value. An object that is neither a boxed choices nor
				// a boxed value of its underlying type throws InvalidCastException.
				return (choices)Items[ITEM_ALLERGIES_FATHER];
			}
			// Writes undetermined as null, so a round trip is stable: setting undetermined stores
			// null, and the getter turns that null back into undetermined. The (object) cast gives
			// both branches of the conditional the common type object; any other value is boxed as
			// choices.
			set { Items[ITEM_ALLERGIES_FATHER] = value == choices.undetermined ? (object)null : value; }
		}

		[DatabaseField("allergiesFatherDescription")]
		public string AllergiesFatherDescription
		{
			get { return (string)Items[ITEM_ALLERGIES_FATHER_DESCRIPTION]; }
			set { Items[ITEM_ALLERGIES_FATHER_DESCRIPTION] = value; }
		}

		/// <summary>
		/// Same mapping as AllergiesFather, on the mother's own item. Writing one parent's value
		/// leaves the other's untouched.
		/// </summary>
		[DatabaseField("allergiesMother")]
		public choices AllergiesMother
		{
			get
			{
				if (Items[ITEM_ALLERGIES_MOTHER] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_ALLERGIES_MOTHER];
			}
			set { Items[ITEM_ALLERGIES_MOTHER] = value == choices.undetermined ? (object)null : value; }
		}

		[DatabaseField("allergiesMotherDescription")]
		public string AllergiesMotherDescription
		{
			get { return (string)Items[ITEM_ALLERGIES_MOTHER_DESCRIPTION]; }
			set { Items[ITEM_ALLERGIES_MOTHER_DESCRIPTION] = value; }
		}

		/// <summary>
		/// Siblings are kept as one item for all siblings together, not one per sibling.
		/// </summary>
		[DatabaseField("allergiesSiblings")]
		public choices AllergiesSiblings
		{
			get
			{
				if (Items[ITEM_ALLERGIES_SIBLINGS] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_ALLERGIES_SIBLINGS];
			}
			set { Items[ITEM_ALLERGIES_SIBLINGS] = value == choices.undetermined ? (object)null : value; }
		}

		[DatabaseField("allergiesSiblingsDescription")]
		public string AllergiesSiblingsDescription
		{
			get { return (string)Items[ITEM_ALLERGIES_SIBLINGS_DESCRIPTION]; }
			set { Items[ITEM_ALLERGIES_SIBLINGS_DESCRIPTION] = value; }
		}

		/// <summary>
		/// A choices? property keeps null and undetermined apart. Setting choices.undetermined
		/// stores the enum value itself and reads back as undetermined; only a null write reads
		/// back as null. Code that looks for "no answer" in these properties has to check both.
		/// </summary>
		[DatabaseField("attendAfterSchoolClub")]
		public choices? AttendAfterSchoolClub
		{
			get { return (choices?)Items[ITEM_ATTEND_AFTER_SCHOOL_CLUB]; }
			set { Items[ITEM_ATTEND_AFTER_SCHOOL_CLUB] = value; }
		}

		/// <summary>
		/// The authority items are bool? for each parent and suffix, giving yes, no or unset, eight
		/// properties in all.
		/// </summary>
		[DatabaseField("authorityFatherFive")]
		public bool? AuthorityFatherFive
		{
			get { return (bool?)Items[ITEM_AUTHORITY_FATHER_FIVE]; }
			set { Items[ITEM_AUTHORITY_FATHER_FIVE] = value; }
		}

		[DatabaseField("authorityFatherPostSchool")]
		public bool? AuthorityFatherPostSchool
		{
			get { return (bool?)Items[ITEM_AUTHORITY_FATHER_POST_SCHOOL]; }
			set { Items[ITEM_AUTHORITY_FATHER_POST_SCHOOL] = value; }
		}

		[DatabaseField("authorityFatherPreSchool")]
		public bool? AuthorityFatherPreSchool
		{
			get { return (bool?)Items[ITEM_AUTHORITY_FATHER_PRE_SCHOOL]; }
			set { Items[ITEM_AUTHORITY_FATHER_PRE_SCHOOL] = value; }
		}

		[DatabaseField("authorityFatherZero")]
		public bool? AuthorityFatherZero
		{
			get { return (bool?)Items[ITEM_AUTHORITY_FATHER_ZERO]; }
			set { Items[ITEM_AUTHORITY_FATHER_ZERO] = value; }
		}

		[DatabaseField("authorityMotherFive")]
		public bool? AuthorityMotherFive
		{
			get { return (bool?)Items[ITEM_AUTHORITY_MOTHER_FIVE]; }
			set { Items[ITEM_AUTHORITY_MOTHER_FIVE] = value; }
		}

		[DatabaseField("authorityMotherPostSchool")]
		public bool? AuthorityMotherPostSchool
		{
			get { return (bool?)Items[ITEM_AUTHORITY_MOTHER_POST_SCHOOL]; }
			set { Items[ITEM_AUTHORITY_MOTHER_POST_SCHOOL] = value; }
		}

		[DatabaseField("authorityMotherPreSchool")]
		public bool? AuthorityMotherPreSchool
		{
			get { return (bool?)Items[ITEM_AUTHORITY_MOTHER_PRE_SCHOOL]; }
			set { Items[ITEM_AUTHORITY_MOTHER_PRE_SCHOOL] = value; }
		}

		[DatabaseField("authorityMotherZero")]
		public bool? AuthorityMotherZero
		{
			get { return (bool?)Items[ITEM_AUTHORITY_MOTHER_ZERO]; }
			set { Items[ITEM_AUTHORITY_MOTHER_ZERO] = value; }
		}

		/// <summary>
		/// Stored per suffix as choices?, so this item has the null-or-undetermined distinction
		/// described at AttendAfterSchoolClub.
		/// </summary>
		[DatabaseField("childOfDifferentMarriageFive")]
		public choices? ChildOfDifferentMarriageFive
		{
			get { return (choices?)Items[ITEM_CHILD_OF_DIFFERENT_MARRIAGE_FIVE]; }
			set { Items[ITEM_CHILD_OF_DIFFERENT_MARRIAGE_FIVE] = value; }
		}

		[DatabaseField("childOfDifferentMarriagePostSchool")]
		public choices? ChildOfDifferentMarriagePostSchool
		{
			get { return (choices?)Items[ITEM_CHILD_OF_DIFFERENT_MARRIAGE_POST_SCHOOL]; }
			set { Items[ITEM_CHILD_OF_DIFFERENT_MARRIAGE_POST_SCHOOL] = value; }
		}

		[DatabaseField("childOfDifferentMarriagePreSchool")]
		public choices? ChildOfDifferentMarriagePreSchool
		{
			get { return (choices?)Items[ITEM_CHILD_OF_DIFFERENT_MARRIAGE_PRE_SCHOOL]; }
			set { Items[ITEM_CHILD_OF_DIFFERENT_MARRIAGE_PRE_SCHOOL] = value; }
		}

		[DatabaseField("childOfDifferentMarriageZero")]
		public choices? ChildOfDifferentMarriageZero
		{
			get { return (choices?)Items[ITEM_CHILD_OF_DIFFERENT_MARRIAGE_ZERO]; }
			set { Items[ITEM_CHILD_OF_DIFFERENT_MARRIAGE_ZERO] = value; }
		}

		/// <summary>
		/// A choices? like the other nullable choices items. It accepts any choices value, and null
		/// means nothing was picked.
		/// </summary>
		[DatabaseField("daycareType")]
		public choices? DaycareType
		{
			get { return (choices?)Items[ITEM_DAYCARE_TYPE]; }
			set { Items[ITEM_DAYCARE_TYPE] = value; }
		}

		/// <summary>
		/// The disease items use the undetermined mapping for father, mother and siblings, so an
		/// unset disease choice reads as undetermined, while its description reads as null.
		/// </summary>
		[DatabaseField("diseaseFather")]
		public choices DiseaseFather
		{
			get
			{
				if (Items[ITEM_DISEASE_FATHER] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_DISEASE_FATHER];
			}
			set { Items[ITEM_DISEASE_FATHER] = value == choices.undetermined ? (object)null : value; }
		}

		[DatabaseField("diseaseFatherDescription")]
		public string DiseaseFatherDescription
		{
			get { return (string)Items[ITEM_DISEASE_FATHER_DESCRIPTION]; }
			set { Items[ITEM_DISEASE_FATHER_DESCRIPTION] = value; }
		}

		[DatabaseField("diseaseMother")]
		public choices DiseaseMother
		{
			get
			{
				if (Items[ITEM_DISEASE_MOTHER] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_DISEASE_MOTHER];
			}
			set { Items[ITEM_DISEASE_MOTHER] = value == choices.undetermined ? (object)null : value; }
		}

		[DatabaseField("diseaseMotherDescription")]
		public string DiseaseMotherDescription
		{
			get { return (string)Items[ITEM_DISEASE_MOTHER_DESCRIPTION]; }
			set { Items[ITEM_DISEASE_MOTHER_DESCRIPTION] = value; }
		}

		[DatabaseField("diseaseSiblings")]
		public choices DiseaseSiblings
		{
			get
			{
				if (Items[ITEM_DISEASE_SIBLINGS] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_DISEASE_SIBLINGS];
			}
			set { Items[ITEM_DISEASE_SIBLINGS] = value == choices.undetermined ? (object)null : value; }
		}

		[DatabaseField("diseaseSiblingsDescription")]
		public string DiseaseSiblingsDescription
		{
			get { return (string)Items[ITEM_DISEASE_SIBLINGS_DESCRIPTION]; }
			set { Items[ITEM_DISEASE_SIBLINGS_DESCRIPTION] = value; }
		}

		/// <summary>
		/// Employment status uses the undetermined mapping for both parents and all four suffixes,
		/// eight properties. An unset status therefore reads as undetermined, whereas the authority
		/// items for the same suffix read as null.
		/// </summary>
		[DatabaseField("employmentStatusFatherFive")]
		public choices EmploymentStatusFatherFive
		{
			get
			{
				if (Items[ITEM_EMPLOYMENT_STATUS_FATHER_FIVE] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_EMPLOYMENT_STATUS_FATHER_FIVE];
			}
			// Setting undetermined here removes the stored value in the sense that the item
			// becomes null, so a later save writes null for this field.
			set { Items[ITEM_EMPLOYMENT_STATUS_FATHER_FIVE] = value == choices.undetermined ? (object)null : value; }
		}

		[DatabaseField("employmentStatusFatherPostSchool")]
		public choices EmploymentStatusFatherPostSchool
		{
			get
			{
				if (Items[ITEM_EMPLOYMENT_STATUS_FATHER_POST_SCHOOL] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_EMPLOYMENT_STATUS_FATHER_POST_SCHOOL];
			}
			set { Items[ITEM_EMPLOYMENT_STATUS_FATHER_POST_SCHOOL] = value == choices.undetermined ? (object)null : value; }
		}

		[DatabaseField("employmentStatusFatherPreSchool")]
		public choices EmploymentStatusFatherPreSchool
		{
			get
			{
				if (Items[ITEM_EMPLOYMENT_STATUS_FATHER_PRE_SCHOOL] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_EMPLOYMENT_STATUS_FATHER_PRE_SCHOOL];
			}
			set { Items[ITEM_EMPLOYMENT_STATUS_FATHER_PRE_SCHOOL] = value == choices.undetermined ? (object)null : value; }
		}

		[DatabaseField("employmentStatusFatherZero")]
		public choices EmploymentStatusFatherZero
		{
			get
			{
				if (Items[ITEM_EMPLOYMENT_STATUS_FATHER_ZERO] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_EMPLOYMENT_STATUS_FATHER_ZERO];
			}
			set { Items[ITEM_EMPLOYMENT_STATUS_FATHER_ZERO] = value == choices.undetermined ? (object)null : value; }
		}

		[DatabaseField("employmentStatusMotherFive")]
		public choices EmploymentStatusMotherFive
		{
			get
			{
				if (Items[ITEM_EMPLOYMENT_STATUS_MOTHER_FIVE] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_EMPLOYMENT_STATUS_MOTHER_FIVE];
			}
			set { Items[ITEM_EMPLOYMENT_STATUS_MOTHER_FIVE] = value == choices.undetermined ? (object)null : value; }
		}

		[DatabaseField("employmentStatusMotherPostSchool")]
		public choices EmploymentStatusMotherPostSchool
		{
			get
			{
				if (Items[ITEM_EMPLOYMENT_STATUS_MOTHER_POST_SCHOOL] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_EMPLOYMENT_STATUS_MOTHER_POST_SCHOOL];
			}
			set { Items[ITEM_EMPLOYMENT_STATUS_MOTHER_POST_SCHOOL] = value == choices.undetermined ? (object)null : value; }
		}

		[DatabaseField("employmentStatusMotherPreSchool")]
		public choices EmploymentStatusMotherPreSchool
		{
			get
			{
				if (Items[ITEM_EMPLOYMENT_STATUS_MOTHER_PRE_SCHOOL] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_EMPLOYMENT_STATUS_MOTHER_PRE_SCHOOL];
			}
			set { Items[ITEM_EMPLOYMENT_STATUS_MOTHER_PRE_SCHOOL] = value == choices.undetermined ? (object)null : value; }
		}

		[DatabaseField("employmentStatusMotherZero")]
		public choices EmploymentStatusMotherZero
		{
			get
			{
				if (Items[ITEM_EMPLOYMENT_STATUS_MOTHER_ZERO] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_EMPLOYMENT_STATUS_MOTHER_ZERO];
			}
			set { Items[ITEM_EMPLOYMENT_STATUS_MOTHER_ZERO] = value == choices.undetermined ? (object)null : value; }
		}

		/// <summary>
		/// A number kept as int?, with no check against the mother's number or any other item.
		/// </summary>
		[DatabaseField("fathersChildNo")]
		public int? FathersChildNo
		{
			get { return (int?)Items[ITEM_FATHERS_CHILD_NO]; }
			set { Items[ITEM_FATHERS_CHILD_NO] = value; }
		}

		/// <summary>
		/// Uses the undetermined mapping, so code that copies it into a choices? property gets
		/// undetermined rather than null for an unanswered question.
		/// </summary>
		[DatabaseField("fertilityTreatment")]
		public choices FertilityTreatment
		{
			get
			{
				if (Items[ITEM_FERTILITY_TREATMENT] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_FERTILITY_TREATMENT];
			}
			set { Items[ITEM_FERTILITY_TREATMENT] = value == choices.undetermined ? (object)null : value; }
		}

		[DatabaseField("fosterChild")]
		public bool? FosterChild
		{
			get { return (bool?)Items[ITEM_FOSTER_CHILD]; }
			set { Items[ITEM_FOSTER_CHILD] = value; }
		}

		/// <summary>
		/// The parenthood flag uses the undetermined mapping, and its note is a separate string
		/// item further down. Clearing one does not clear the other.
		/// </summary>
		[DatabaseField("hasProblematicConditionsOfParenthood")]
		public choices HasProblematicConditionsOfParenthood
		{
			get
			{
				if (Items[ITEM_HAS_PROBLEMATIC_CONDITIONS_OF_PARENTHOOD] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_HAS_PROBLEMATIC_CONDITIONS_OF_PARENTHOOD];
			}
			set { Items[ITEM_HAS_PROBLEMATIC_CONDITIONS_OF_PARENTHOOD] = value == choices.undetermined ? (object)null : value; }
		}

		/// <summary>
		/// Same pairing as above: a mapped choices flag here and a plain string note next to it.
		/// </summary>
		[DatabaseField("healthRiskInHousing")]
		public choices HealthRiskInHousing
		{
			get
			{
				if (Items[ITEM_HEALTH_RISK_IN_HOUSING] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_HEALTH_RISK_IN_HOUSING];
			}
			set { Items[ITEM_HEALTH_RISK_IN_HOUSING] = value == choices.undetermined ? (object)null : value; }
		}

		[DatabaseField("healthRiskInHousingNote")]
		public string HealthRiskInHousingNote
		{
			get { return (string)Items[ITEM_HEALTH_RISK_IN_HOUSING_NOTE]; }
			set { Items[ITEM_HEALTH_RISK_IN_HOUSING_NOTE] = value; }
		}

		/// <summary>
		/// County and school codes are stored as int?, so text codes cannot be stored, and null
		/// means no code.
		/// </summary>
		[DatabaseField("homeCountyCode")]
		public int? HomeCountyCode
		{
			get { return (int?)Items[ITEM_HOME_COUNTY_CODE]; }
			set { Items[ITEM_HOME_COUNTY_CODE] = value; }
		}

		[DatabaseField("schoolCode")]
		public int? SchoolCode
		{
			get { return (int?)Items[ITEM_SCHOOL_CODE]; }
			set { Items[ITEM_SCHOOL_CODE] = value; }
		}

		/// <summary>
		/// Start month and year are separate int? items with no check. A start in March takes
		/// InDayCareStartMonth = 3 plus a write of the year, and a month of 13 would be stored as
		/// given.
		/// </summary>
		[DatabaseField("inDayCareStartMonth")]
		public int? InDayCareStartMonth
		{
			get { return (int?)Items[ITEM_IN_DAY_CARE_START_MONTH]; }
			set { Items[ITEM_IN_DAY_CARE_START_MONTH] = value; }
		}

		[DatabaseField("inDayCareStartYear")]
		public int? InDayCareStartYear
		{
			get { return (int?)Items[ITEM_IN_DAY_CARE_START_YEAR]; }
			set { Items[ITEM_IN_DAY_CARE_START_YEAR] = value; }
		}

		/// <summary>
		/// Three-state flag; null leaves the day-care question open, which is different from false.
		/// </summary>
		[DatabaseField("inDaycare")]
		public bool? InDaycare
		{
			get { return (bool?)Items[ITEM_IN_DAYCARE]; }
			set { Items[ITEM_IN_DAYCARE] = value; }
		}

		[DatabaseField("institutionName")]
		public string InstitutionName
		{
			get { return (string)Items[ITEM_INSTITUTION_NAME]; }
			set { Items[ITEM_INSTITUTION_NAME] = value; }
		}

		/// <summary>
		/// Mapped choices. An unset item reads as undetermined, and writing undetermined stores
		/// null.
		/// </summary>
		[DatabaseField("intepreterRequired")]
		public choices IntepreterRequired
		{
			get
			{
				if (Items[ITEM_INTEPRETER_REQUIRED] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_INTEPRETER_REQUIRED];
			}
			set { Items[ITEM_INTEPRETER_REQUIRED] = value == choices.undetermined ? (object)null : value; }
		}

		/// <summary>
		/// An int? kept apart from the choice above. Nothing here clears it when the choice is set
		/// to something else.
		/// </summary>
		[DatabaseField("intepreterRequiredFrom")]
		public int? IntepreterRequiredFrom
		{
			get { return (int?)Items[ITEM_INTEPRETER_REQUIRED_FROM]; }
			set { Items[ITEM_INTEPRETER_REQUIRED_FROM] = value; }
		}

		/// <summary>
		/// Stored only; see the note on the lock and editing keys.
		/// </summary>
		[DatabaseField("isLocalAreaLocked")]
		public bool? IsLocalAreaLocked
		{
			get { return (bool?)Items[ITEM_IS_LOCAL_AREA_LOCKED]; }
			set { Items[ITEM_IS_LOCAL_AREA_LOCKED] = value; }
		}

		[DatabaseField("isManualEditingAllowed")]
		public bool? IsManualEditingAllowed
		{
			get { return (bool?)Items[ITEM_IS_MANUAL_EDITING_ALLOWED]; }
			set { Items[ITEM_IS_MANUAL_EDITING_ALLOWED] = value; }
		}

		/// <summary>
		/// The living-with items are choices? per suffix, so each may be null, undetermined or a
		/// real answer.
		/// </summary>
		[DatabaseField("livingWithBothParentsFive")]
		public choices? LivingWithBothParentsFive
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_BOTH_PARENTS_FIVE]; }
			set { Items[ITEM_LIVING_WITH_BOTH_PARENTS_FIVE] = value; }
		}

		/// <summary>
		/// The part-time items form their own set of four suffixes, independent of the full-time
		/// items above.
		/// </summary>
		[DatabaseField("livingWithBothParentsPartTimeFive")]
		public choices? LivingWithBothParentsPartTimeFive
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_BOTH_PARENTS_PART_TIME_FIVE]; }
			set { Items[ITEM_LIVING_WITH_BOTH_PARENTS_PART_TIME_FIVE] = value; }
		}

		[DatabaseField("livingWithBothParentsPartTimePostSchool")]
		public choices? LivingWithBothParentsPartTimePostSchool
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_BOTH_PARENTS_PART_TIME_POST_SCHOOL]; }
			set { Items[ITEM_LIVING_WITH_BOTH_PARENTS_PART_TIME_POST_SCHOOL] = value; }
		}

		[DatabaseField("livingWithBothParentsPartTimePreSchool")]
		public choices? LivingWithBothParentsPartTimePreSchool
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_BOTH_PARENTS_PART_TIME_PRE_SCHOOL]; }
			set { Items[ITEM_LIVING_WITH_BOTH_PARENTS_PART_TIME_PRE_SCHOOL] = value; }
		}

		[DatabaseField("livingWithBothParentsPartTimeZero")]
		public choices? LivingWithBothParentsPartTimeZero
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_BOTH_PARENTS_PART_TIME_ZERO]; }
			set { Items[ITEM_LIVING_WITH_BOTH_PARENTS_PART_TIME_ZERO] = value; }
		}

		[DatabaseField("livingWithBothParentsPostSchool")]
		public choices? LivingWithBothParentsPostSchool
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_BOTH_PARENTS_POST_SCHOOL]; }
			set { Items[ITEM_LIVING_WITH_BOTH_PARENTS_POST_SCHOOL] = value; }
		}

		[DatabaseField("livingWithBothParentsPreSchool")]
		public choices? LivingWithBothParentsPreSchool
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_BOTH_PARENTS_PRE_SCHOOL]; }
			set { Items[ITEM_LIVING_WITH_BOTH_PARENTS_PRE_SCHOOL] = value; }
		}

		/// <summary>
		/// Unlike its Five, PreSchool and PostSchool counterparts and the PartTimeZero item, this
		/// one uses the undetermined mapping. A stored null reads as undetermined here but as null
		/// in those properties, so code comparing suffixes has to handle both cases.
		/// </summary>
		[DatabaseField("livingWithBothParentsZero")]
		public choices LivingWithBothParentsZero
		{
			get
			{
				if (Items[ITEM_LIVING_WITH_BOTH_PARENTS_ZERO] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_LIVING_WITH_BOTH_PARENTS_ZERO];
			}
			// Writing undetermined stores null, which the choices? properties for the other
			// suffixes would then read as null if pointed at the same data.
			set { Items[ITEM_LIVING_WITH_BOTH_PARENTS_ZERO] = value == choices.undetermined ? (object)null : value; }
		}

		/// <summary>
		/// Father and mother each have their own four-suffix set; no item here combines them with
		/// the both-parents items.
		/// </summary>
		[DatabaseField("livingWithFatherFive")]
		public choices? LivingWithFatherFive
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_FATHER_FIVE]; }
			set { Items[ITEM_LIVING_WITH_FATHER_FIVE] = value; }
		}

		[DatabaseField("livingWithFatherPostSchool")]
		public choices? LivingWithFatherPostSchool
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_FATHER_POST_SCHOOL]; }
			set { Items[ITEM_LIVING_WITH_FATHER_POST_SCHOOL] = value; }
		}

		[DatabaseField("livingWithFatherPreSchool")]
		public choices? LivingWithFatherPreSchool
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_FATHER_PRE_SCHOOL]; }
			set { Items[ITEM_LIVING_WITH_FATHER_PRE_SCHOOL] = value; }
		}

		[DatabaseField("livingWithFatherZero")]
		public choices? LivingWithFatherZero
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_FATHER_ZERO]; }
			set { Items[ITEM_LIVING_WITH_FATHER_ZERO] = value; }
		}

		[DatabaseField("livingWithMotherFive")]
		public choices? LivingWithMotherFive
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_MOTHER_FIVE]; }
			set { Items[ITEM_LIVING_WITH_MOTHER_FIVE] = value; }
		}

		[DatabaseField("livingWithMotherPostSchool")]
		public choices? LivingWithMotherPostSchool
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_MOTHER_POST_SCHOOL]; }
			set { Items[ITEM_LIVING_WITH_MOTHER_POST_SCHOOL] = value; }
		}

		[DatabaseField("livingWithMotherPreSchool")]
		public choices? LivingWithMotherPreSchool
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_MOTHER_PRE_SCHOOL]; }
			set { Items[ITEM_LIVING_WITH_MOTHER_PRE_SCHOOL] = value; }
		}

		[DatabaseField("livingWithMotherZero")]
		public choices? LivingWithMotherZero
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_MOTHER_ZERO]; }
			set { Items[ITEM_LIVING_WITH_MOTHER_ZERO] = value; }
		}

		/// <summary>
		/// The free-text descriptions for living with others are plain strings per suffix and are
		/// not cleared when the matching choice changes.
		/// </summary>
		[DatabaseField("livingWithOthersDescriptionFive")]
		public string LivingWithOthersDescriptionFive
		{
			get { return (string)Items[ITEM_LIVING_WITH_OTHERS_DESCRIPTION_FIVE]; }
			set { Items[ITEM_LIVING_WITH_OTHERS_DESCRIPTION_FIVE] = value; }
		}

		[DatabaseField("livingWithOthersDescriptionPostSchool")]
		public string LivingWithOthersDescriptionPostSchool
		{
			get { return (string)Items[ITEM_LIVING_WITH_OTHERS_DESCRIPTION_POST_SCHOOL]; }
			set { Items[ITEM_LIVING_WITH_OTHERS_DESCRIPTION_POST_SCHOOL] = value; }
		}

		[DatabaseField("livingWithOthersDescriptionPreSchool")]
		public string LivingWithOthersDescriptionPreSchool
		{
			get { return (string)Items[ITEM_LIVING_WITH_OTHERS_DESCRIPTION_PRE_SCHOOL]; }
			set { Items[ITEM_LIVING_WITH_OTHERS_DESCRIPTION_PRE_SCHOOL] = value; }
		}

		[DatabaseField("livingWithOthersDescriptionZero")]
		public string LivingWithOthersDescriptionZero
		{
			get { return (string)Items[ITEM_LIVING_WITH_OTHERS_DESCRIPTION_ZERO]; }
			set { Items[ITEM_LIVING_WITH_OTHERS_DESCRIPTION_ZERO] = value; }
		}

		/// <summary>
		/// Choice counterparts of the descriptions above, stored as choices? per suffix.
		/// </summary>
		[DatabaseField("livingWithOthersFive")]
		public choices? LivingWithOthersFive
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_OTHERS_FIVE]; }
			set { Items[ITEM_LIVING_WITH_OTHERS_FIVE] = value; }
		}

		[DatabaseField("livingWithOthersPostSchool")]
		public choices? LivingWithOthersPostSchool
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_OTHERS_POST_SCHOOL]; }
			set { Items[ITEM_LIVING_WITH_OTHERS_POST_SCHOOL] = value; }
		}

		[DatabaseField("livingWithOthersPreSchool")]
		public choices? LivingWithOthersPreSchool
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_OTHERS_PRE_SCHOOL]; }
			set { Items[ITEM_LIVING_WITH_OTHERS_PRE_SCHOOL] = value; }
		}

		[DatabaseField("livingWithOthersZero")]
		public choices? LivingWithOthersZero
		{
			get { return (choices?)Items[ITEM_LIVING_WITH_OTHERS_ZERO]; }
			set { Items[ITEM_LIVING_WITH_OTHERS_ZERO] = value; }
		}

		/// <summary>
		/// Three-state flag; see the note on the lock and editing keys.
		/// </summary>
		[DatabaseField("lockRecipients")]
		public bool? LockRecipients
		{
			get { return (bool?)Items[ITEM_LOCK_RECIPIENTS]; }
			set { Items[ITEM_LOCK_RECIPIENTS] = value; }
		}

		/// <summary>
		/// The mother's number, like the father's, is an unchecked int?.
		/// </summary>
		[DatabaseField("mothersChildNo")]
		public int? MothersChildNo
		{
			get { return (int?)Items[ITEM_MOTHERS_CHILD_NO]; }
			set { Items[ITEM_MOTHERS_CHILD_NO] = value; }
		}

		[DatabaseField("movedFromCountyCode")]
		public int? MovedFromCountyCode
		{
			get { return (int?)Items[ITEM_MOVED_FROM_COUNTY_CODE]; }
			set { Items[ITEM_MOVED_FROM_COUNTY_CODE] = value; }
		}

		/// <summary>
		/// Kept as int? rather than bool?, so it holds a number, and null when unset.
		/// </summary>
		[DatabaseField("multipleBirth")]
		public int? MultipleBirth
		{
			get { return (int?)Items[ITEM_MULTIPLE_BIRTH]; }
			set { Items[ITEM_MULTIPLE_BIRTH] = value; }
		}

		/// <summary>
		/// NativeLanguage is an int? while PrimaryLanguage below is a string; the two are
		/// independent items with no conversion between them.
		/// </summary>
		[DatabaseField("nativeLanguage")]
		public int? NativeLanguage
		{
			get { return (int?)Items[ITEM_NATIVE_LANGUAGE]; }
			set { Items[ITEM_NATIVE_LANGUAGE] = value; }
		}

		/// <summary>
		/// The network items are choices? per suffix, each open to null or any choices value.
		/// </summary>
		[DatabaseField("networkFive")]
		public choices? NetworkFive
		{
			get { return (choices?)Items[ITEM_NETWORK_FIVE]; }
			set { Items[ITEM_NETWORK_FIVE] = value; }
		}

		[DatabaseField("networkPostSchool")]
		public choices? NetworkPostSchool
		{
			get { return (choices?)Items[ITEM_NETWORK_POST_SCHOOL]; }
			set { Items[ITEM_NETWORK_POST_SCHOOL] = value; }
		}

		[DatabaseField("networkPreSchool")]
		public choices? NetworkPreSchool
		{
			get { return (choices?)Items[ITEM_NETWORK_PRE_SCHOOL]; }
			set { Items[ITEM_NETWORK_PRE_SCHOOL] = value; }
		}

		[DatabaseField("networkZero")]
		public choices? NetworkZero
		{
			get { return (choices?)Items[ITEM_NETWORK_ZERO]; }
			set { Items[ITEM_NETWORK_ZERO] = value; }
		}

		/// <summary>
		/// A single string. A null write stores null, and reading it returns null.
		/// </summary>
		[DatabaseField("notificationRecipient")]
		public string NotificationRecipient
		{
			get { return (string)Items[ITEM_NOTIFICATION_RECIPIENT]; }
			set { Items[ITEM_NOTIFICATION_RECIPIENT] = value; }
		}

		/// <summary>
		/// Free text kept beside DaycareType; this class does not tie it to any particular
		/// DaycareType value.
		/// </summary>
		[DatabaseField("otherDayCare")]
		public string OtherDayCare
		{
			get { return (string)Items[ITEM_OTHER_DAY_CARE]; }
			set { Items[ITEM_OTHER_DAY_CARE] = value; }
		}

		/// <summary>
		/// Parental leave is an int? per parent; no unit or range is checked here.
		/// </summary>
		[DatabaseField("parentalLeaveFather")]
		public int? ParentalLeaveFather
		{
			get { return (int?)Items[ITEM_PARENTAL_LEAVE_FATHER]; }
			set { Items[ITEM_PARENTAL_LEAVE_FATHER] = value; }
		}

		[DatabaseField("parentalLeaveMother")]
		public int? ParentalLeaveMother
		{
			get { return (int?)Items[ITEM_PARENTAL_LEAVE_MOTHER]; }
			set { Items[ITEM_PARENTAL_LEAVE_MOTHER] = value; }
		}

		/// <summary>
		/// Three-state flag, null when unset.
		/// </summary>
		[DatabaseField("participatedInOpenday")]
		public bool? ParticipatedInOpenday
		{
			get { return (bool?)Items[ITEM_PARTICIPATED_IN_OPENDAY]; }
			set { Items[ITEM_PARTICIPATED_IN_OPENDAY] = value; }
		}

		/// <summary>
		/// Six partner strings in all, case worker, interpreter, physician and three numbered
		/// others, each stored independently.
		/// </summary>
		[DatabaseField("partnerCaseWorker")]
		public string PartnerCaseWorker
		{
			get { return (string)Items[ITEM_PARTNER_CASE_WORKER]; }
			set { Items[ITEM_PARTNER_CASE_WORKER] = value; }
		}

		[DatabaseField("partnerInterpreter")]
		public string PartnerInterpreter
		{
			get { return (string)Items[ITEM_PARTNER_INTERPRETER]; }
			set { Items[ITEM_PARTNER_INTERPRETER] = value; }
		}

		/// <summary>
		/// The numbered slots are separate items; writing Other1 does not shift or clear Other2 or
		/// Other3.
		/// </summary>
		[DatabaseField("partnerOther1")]
		public string PartnerOther1
		{
			get { return (string)Items[ITEM_PARTNER_OTHER1]; }
			set { Items[ITEM_PARTNER_OTHER1] = value; }
		}

		[DatabaseField("partnerOther2")]
		public string PartnerOther2
		{
			get { return (string)Items[ITEM_PARTNER_OTHER2]; }
			set { Items[ITEM_PARTNER_OTHER2] = value; }
		}

		[DatabaseField("partnerOther3")]
		public string PartnerOther3
		{
			get { return (string)Items[ITEM_PARTNER_OTHER3]; }
			set { Items[ITEM_PARTNER_OTHER3] = value; }
		}

		[DatabaseField("partnerPhysician")]
		public string PartnerPhysician
		{
			get { return (string)Items[ITEM_PARTNER_PHYSICIAN]; }
			set { Items[ITEM_PARTNER_PHYSICIAN] = value; }
		}

		/// <summary>
		/// Both forwarding permissions spelled "Forward" use the undetermined mapping, so a missing
		/// answer reads as undetermined.
		/// </summary>
		[DatabaseField("permissionToForwardToJointDatabase")]
		public choices PermissionToForwardToJointDatabase
		{
			get
			{
				if (Items[ITEM_PERMISSION_TO_FORWARD_TO_JOINT_DATABASE] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_PERMISSION_TO_FORWARD_TO_JOINT_DATABASE];
			}
			set { Items[ITEM_PERMISSION_TO_FORWARD_TO_JOINT_DATABASE] = value == choices.undetermined ? (object)null : value; }
		}

		[DatabaseField("permissionToForwardToOtherMunicipal")]
		public choices PermissionToForwardToOtherMunicipal
		{
			get
			{
				if (Items[ITEM_PERMISSION_TO_FORWARD_TO_OTHER_MUNICIPAL] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_PERMISSION_TO_FORWARD_TO_OTHER_MUNICIPAL];
			}
			set { Items[ITEM_PERMISSION_TO_FORWARD_TO_OTHER_MUNICIPAL] = value == choices.undetermined ? (object)null : value; }
		}

		/// <summary>
		/// Unlike the two permission properties around it, this one is int?, so the undetermined
		/// mapping does not apply and an unset value reads as null.
		/// </summary>
		[DatabaseField("permissionToFowardToMunicipal")]
		public int? PermissionToFowardToMunicipal
		{
			get { return (int?)Items[ITEM_PERMISSION_TO_FOWARD_TO_MUNICIPAL]; }
			set { Items[ITEM_PERMISSION_TO_FOWARD_TO_MUNICIPAL] = value; }
		}

		/// <summary>
		/// Mapped choices. Reading an unset item gives undetermined, and writing undetermined
		/// stores null.
		/// </summary>
		[DatabaseField("pregnancyProblems")]
		public choices PregnancyProblems
		{
			get
			{
				if (Items[ITEM_PREGNANCY_PROBLEMS] == null)
					return choices.undetermined;
				return (choices)Items[ITEM_PREGNANCY_PROBLEMS];
			}
			set { Items[ITEM_PREGNANCY_PROBLEMS] = value == choices.undetermined ? (object)null : value; }
		}

		/// <summary>
		/// Recipient strings are stored as given; this class does not check their content.
		/// </summary>
		[DatabaseField("primaryDKALRecipient")]
		public string PrimaryDKALRecipient
		{
			get { return (string)Items[ITEM_PRIMARY_DKAL_RECIPIENT]; }
			set { Items[ITEM_PRIMARY_DKAL_RECIPIENT] = value; }
		}

		/// <summary>
		/// A string, unlike NativeLanguage's int?, so the two cannot be compared directly.
		/// </summary>
		[DatabaseField("primaryLanguage")]
		public string PrimaryLanguage
		{
			get { return (string)Items[ITEM_PRIMARY_LANGUAGE]; }
			set { Items[ITEM_PRIMARY_LANGUAGE] = value; }
		}

		[DatabaseField("problematicConditionsOfParenthoodNote")]
		public string ProblematicConditionsOfParenthoodNote
		{
			get { return (string)Items[ITEM_PROBLEMATIC_CONDITIONS_OF_PARENTHOOD_NOTE]; }
			set { Items[ITEM_PROBLEMATIC_CONDITIONS_OF_PARENTHOOD_NOTE] = value; }
		}

		/// <summary>
		/// The risk-factor items are choices?, so null and undetermined are separate states as
		/// explained at AttendAfterSchoolClub.
		/// </summary>
		[DatabaseField("riskFactorAlcoholAbuseFatherFive")]
		public choices? RiskFactorAlcoholAbuseFatherFive
		{
			get { return (choices?)Items[ITEM_RISK_FACTOR_ALCOHOL_ABUSE_FATHER_FIVE]; }
			set { Items[ITEM_RISK_FACTOR_ALCOHOL_ABUSE_FATHER_FIVE] = value; }
		}

		[DatabaseField("riskFactorAlcoholAbuseFatherPreSchool")]
		public choices? RiskFactorAlcoholAbuseFatherPreSchool
		{
			get { return (choices?)Items[ITEM_RISK_FACTOR_ALCOHOL_ABUSE_FATHER_PRE_SCHOOL]; }
			set { Items[ITEM_RISK_FACTOR_ALCOHOL_ABUSE_FATHER_PRE_SCHOOL] = value; }
		}

		[DatabaseField("riskFactorAlcoholAbuseFatherZero")]
		public choices? RiskFactorAlcoholAbuseFatherZero
		{
			get { return (choices?)Items[ITEM_RISK_FACTOR_ALCOHOL_ABUSE_FATHER_ZERO]; }
			set { Items[ITEM_RISK_FACTOR_ALCOHOL_ABUSE_FATHER_ZERO] = value; }
		}

		[DatabaseField("riskFactorAlcoholAbuseMotherFive")]
		public choices? RiskFactorAlcoholAbuseMotherFive
		{
			get { return (choices?)Items[ITEM_RISK_FACTOR_ALCOHOL_ABUSE_MOTHER_FIVE]; }
			set { Items[ITEM_RISK_FACTOR_ALCOHOL_ABUSE_MOTHER_FIVE] = value; }
		}

		[DatabaseField("riskFactorAlcoholAbuseMotherPreSchool")]
		public choices? RiskFactorAlcoholAbuseMotherPreSchool
		{
			get { return (choices?)Items[ITEM_RISK_FACTOR_ALCOHOL_ABUSE_MOTHER_PRE_SCHOOL]; }
			set { Items[ITEM_RISK_FACTOR_ALCOHOL_ABUSE_MOTHER_PRE_SCHOOL] = value; }
		}

		[DatabaseField("riskFactorAlcoholAbuseMotherZero")]
		public choices? RiskFactorAlcoholAbuseMotherZero
		{
			get { return (choices?)Items[ITEM_RISK_FACTOR_ALCOHOL_ABUSE_MOTHER_ZERO]; }
			set { Items[ITEM_RISK_FACTOR_ALCOHOL_ABUSE_MOTHER_ZERO] = value; }
		}

		[DatabaseField("riskFactorOtherAbuseFatherFive")]
		public choices? RiskFactorOtherAbuseFatherFive
		{
			get { return (choices?)Items[ITEM_RISK_FACTOR_OTHER_ABUSE_FATHER_FIVE]; }
			set { Items[ITEM_RISK_FACTOR_OTHER_ABUSE_FATHER_FIVE] = value; }
		}

		[DatabaseField("riskFactorOtherAbuseFatherPreSchool")]
		public choices? RiskFactorOtherAbuseFatherPreSchool
		{
			get { return (choices?)Items[ITEM_RISK_FACTOR_OTHER_ABUSE_FATHER_PRE_SCHOOL]; }
			set { Items[ITEM_RISK_FACTOR_OTHER_ABUSE_FATHER_PRE_SCHOOL] = value; }
		}

		[DatabaseField("riskFactorOtherAbuseFatherZero")]
		public choices? RiskFactorOtherAbuseFatherZero
		{
			get { return (choices?)Items[ITEM_RISK_FACTOR_OTHER_ABUSE_FATHER_ZERO]; }
			set { Items[ITEM_RISK_FACTOR_OTHER_ABUSE_FATHER_ZERO] = value; }
		}

		[DatabaseField("riskFactorOtherAbuseMotherFive")]
		public choices? RiskFactorOtherAbuseMotherFive
		{
			get { return (choices?)Items[ITEM_RISK_FACTOR_OTHER_ABUSE_MOTHER_FIVE]; }
			set { Items[ITEM_RISK_FACTOR_OTHER_ABUSE_MOTHER_FIVE] = value; }
		}

		[DatabaseField("riskFactorOtherAbuseMotherPreSchool")]
		public choices? RiskFactorOtherAbuseMotherPreSchool
		{
			get { return (choices?)Items[ITEM_RISK_FACTOR_OTHER_ABUSE_MOTHER_PRE_SCHOOL]; }
			set { Items[ITEM_RISK_FACTOR_OTHER_ABUSE_MOTHER_PRE_SCHOOL] = value; }
		}

		[DatabaseField("riskFactorOtherAbuseMotherZero")]
		public choices? RiskFactorOtherAbuseMotherZero
		{
			get { return (choices?)Items[ITEM_RISK_FACTOR_OTHER_ABUSE_MOTHER_ZERO]; }
			set { Items[ITEM_RISK_FACTOR_OTHER_ABUSE_MOTHER_ZERO] = value; }
		}

		/// <summary>
		/// Passive smoking covers all four suffixes, including PostSchool, which the abuse items
		/// above lack.
		/// </summary>
		[DatabaseField("riskFactorPassiveSmokingFive")]
		public choices? RiskFactorPassiveSmokingFive
		{
			get { return (choices?)Items[ITEM_RISK_FACTOR_PASSIVE_SMOKING_FIVE]; }
			set { Items[ITEM_RISK_FACTOR_PASSIVE_SMOKING_FIVE] = value; }
		}

		[DatabaseField("riskFactorPassiveSmokingPostSchool")]
		public choices? RiskFactorPassiveSmokingPostSchool
		{
			get { return (choices?)Items[ITEM_RISK_FACTOR_PASSIVE_SMOKING_POST_SCHOOL]; }
			set { Items[ITEM_RISK_FACTOR_PASSIVE_SMOKING_POST_SCHOOL] = value; }
		}

		[DatabaseField("riskFactorPassiveSmokingPreSchool")]
		public choices? RiskFactorPassiveSmokingPreSchool
		{
			get { return (choices?)Items[ITEM_RISK_FACTOR_PASSIVE_SMOKING_PRE_SCHOOL]; }
			set { Items[ITEM_RISK_FACTOR_PASSIVE_SMOKING_PRE_SCHOOL] = value; }
		}

		[DatabaseField("riskFactorPassiveSmokingZero")]
		public choices? RiskFactorPassiveSmokingZero
		{
			get { return (choices?)Items[ITEM_RISK_FACTOR_PASSIVE_SMOKING_ZERO]; }
			set { Items[ITEM_RISK_FACTOR_PASSIVE_SMOKING_ZERO] = value; }
		}

		/// <summary>
		/// The school class is text, separate from the numeric SchoolCode.
		/// </summary>
		[DatabaseField("schoolClass")]
		public string SchoolClass
		{
			get { return (string)Items[ITEM_SCHOOL_CLASS]; }
			set { Items[ITEM_SCHOOL_CLASS] = value; }
		}

		/// <summary>
		/// The secondary address text and zip code are two items; setting one leaves the other as
		/// it was.
		/// </summary>
		[DatabaseField("secondaryAddress")]
		public string SecondaryAddress
		{
			get { return (string)Items[ITEM_SECONDARY_ADDRESS]; }
			set { Items[ITEM_SECONDARY_ADDRESS] = value; }
		}

		[DatabaseField("secondaryDKALRecipient")]
		public string SecondaryDKALRecipient
		{
			get { return (string)Items[ITEM_SECONDARY_DKAL_RECIPIENT]; }
			set { Items[ITEM_SECONDARY_DKAL_RECIPIENT] = value; }
		}

		/// <summary>
		/// The zip code is stored as a number in an int?, apart from the address string.
		/// </summary>
		[DatabaseField("secondaryZipCode")]
		public int? SecondaryZipCode
		{
			get { return (int?)Items[ITEM_SECONDARY_ZIP_CODE]; }
			set { Items[ITEM_SECONDARY_ZIP_CODE] = value; }
		}

		[DatabaseField("yellowNote")]
		public string YellowNote
		{
			get { return (string)Items[ITEM_YELLOW_NOTE]; }
			set { Items[ITEM_YELLOW_NOTE] = value; }
		}

		/// <summary>
		/// Maps the record's identity to a string and back through the child id. Reading calls
		/// ToString on the stored object, so a boxed 42 gives "42"; writing "42" parses it back to
		/// a boxed 42 that childId can unbox.
		/// </summary>
		public override string UniqueKey
		{
			// A null stored id makes the ToString call throw NullReferenceException.
			get { return Items[ITEM_CHILD_ID].ToString(); }
			// int.Parse uses the current culture and allows surrounding spaces and a sign, so " 42
			// " stores 42. It throws FormatException on "abc", OverflowException on "3000000000",
			// which exceeds int.MaxValue, and ArgumentNullException on null. Nothing is stored
			// when it throws, because the parse runs before the assignment.
			set { Items[ITEM_CHILD_ID] = int.Parse(value); }
		}

		/// <summary>
		/// Returns the constant rather than building a value, so every instance reports the same
		/// tag.
		/// </summary>
		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}

		/// <summary>
		/// The single entry means the child id alone identifies a record, which matches what
		/// UniqueKey reads and writes.
		/// </summary>
		public override string[] KeyTags
		{
			// Builds a new one-element array on each call, so a caller that changes the array it
			// receives affects no other caller.
			get { return new string[] { ITEM_CHILD_ID }; }
		}
	}
}
