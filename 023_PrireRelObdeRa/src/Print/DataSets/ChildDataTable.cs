/*
 * Flattens one child's record into one row of a DataTable named "patient", for printing or
 * reporting. The row draws on the child object, its detail record, linked institutions, classes
 * and groups, and the health-chart and diet journal entries. The constructor fixes the column
 * layout once, and GenerateRow reads the two input objects and queries the DataManagerFactory
 * managers for related entities. It writes each value through FormatHelper or as a literal "X"/"x"
 * mark, then appends the finished row. GetHealthChart and GetDietSchema take the child's first
 * active journal course and its last header and return that header's data object, or null when
 * either list is empty. Each name written by GenerateRow must match the name the constructor
 * registered, whether it comes from a constant at the bottom of the class or from an inline
 * literal.
 */
using System;
using System.Data;
using System.Text;

using PrireRel.ObdeRa;
using PrireRel.ObdeRa.Child.BM.HealthChart;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Group.DL;
using PrireRel.ObdeRa.Relation.DL;
using PrireRel.Data;
using PrireRel.General;
using PrireRel.ObdeRa.Child.BM;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.BM.DietSchema;
using PrireRel.ObdeRa.Framework;
using PrireRel.Interfaces;

namespace PrireRel.ObdeRa.Print.DataSets
{
    /// <summary>
    /// A DataTable subclass whose instance is both the schema and the container. Each successful
    /// GenerateRow call appends exactly one row, so calling it once per child builds a multi-row
    /// table with one shared layout. The class keeps no state of its own beyond the inherited
    /// Columns and Rows collections and a static logger.
    /// </summary>
    public class ChildDataTable: DataTable
    {
        #region Constructors

        /// <summary>
        /// The base constructor names the table "patient", which is the name a containing DataSet
        /// and anyone looking tables up by name will see. Columns are added in a fixed order, so
        /// ordinal positions follow this sequence. Any cell that GenerateRow leaves unset for a row
        /// keeps DBNull.Value, because a new DataRow starts every column without a default value as
        /// DBNull.
        /// </summary>
        public ChildDataTable() : base("patient")
        {
            // Only three columns are not string-typed: childId, zip and homeCountyCode are int.
            // Assigning a non-numeric string to any of them makes the DataRow throw during
            // conversion. That is why the secret-address branch writes DBNull.Value to zip instead
            // of an empty string, and why the county fallback writes 0 rather than text.
            Columns.Add(childId, typeof(int));
            // childCpr, FirstName and LastName are named through the constants at the bottom of
            // the class, so the constructor and GenerateRow share one spelling. Most other columns
            // use inline literals, and those must be spelled identically in both places or the
            // DataRow indexer will not find the column.
            Columns.Add(childCpr, typeof(string));
            Columns.Add(FirstName, typeof(string));
            Columns.Add(LastName, typeof(string));
            // addressName, zip and city are filled together from the child's primary address. All
            // three are blanked as a group when ChildHelper reports a parent address that is both
            // shared and secret.
            Columns.Add("addressName", typeof(string));
            Columns.Add("phone", typeof(string));
            Columns.Add("email", typeof(string));
            Columns.Add("zip", typeof(int));
            Columns.Add("city", typeof(string));
            // healthcarePerson holds a name resolved through the person data manager, or the text
            // "Ikke oplyst" when the stored id finds no object. It stays DBNull when the child has
            // no healthcare person id at all.
            Columns.Add("healthcarePerson", typeof(string));
            // homeCounty and homeCountyCode receive a value on every path through GenerateRow:
            // either the county's name and id, or the pair "Uoplyst kommune" and 0 when the code
            // is missing or unknown.
            Columns.Add("homeCounty", typeof(string));
            Columns.Add("homeCountyCode", typeof(int));
            // mothersChildNo and fathersChildNo are string columns fed from FormatHelper.GetInt,
            // so whatever that helper returns is converted to text as the DataRow stores it.
            Columns.Add("mothersChildNo", typeof(string));
            Columns.Add("fathersChildNo", typeof(string));
            Columns.Add("multipleBirth", typeof(string));
            // languageSpoken takes PrimaryLanguage unchanged, while NativeLanguage and
            // intepreterForm go through FormatHelper.GetLanguage. The interpreter columns are
            // spelled intepreterRequired and intepreterForm, and code reading the table must use
            // exactly that spelling.
            Columns.Add("languageSpoken", typeof(string));
            Columns.Add(NativeLanguage, typeof(string));
            Columns.Add("intepreterRequired", typeof(string));
            Columns.Add("intepreterForm", typeof(string));
            // inDaycare and its start year and month come from the detail record. The year passes
            // through FormatHelper.GetInt and the month through GetMonth before landing in these
            // string columns.
            Columns.Add("inDaycare", typeof(string));
            Columns.Add("inDayCareStartYear", typeof(string));
            Columns.Add("inDayCareStartMonth", typeof(string));
            // institutionName and institutionType are first set from the detail record and from
            // the DaycareType choice. Any Institution relation found later in GenerateRow
            // overwrites both, so a linked institution takes precedence over the typed-in values.
            Columns.Add("institutionName", typeof(string));
            Columns.Add("institutionType", typeof(string));
            Columns.Add("otherDayCare", typeof(string));
            // schoolName and the two group participation flags start as empty strings in each row
            // and are replaced only when a Class or Group relation is found. A child without such
            // links therefore prints blanks rather than DBNull.
            Columns.Add("schoolName", typeof(string));
            Columns.Add("participatedInMoedreGruppe", typeof(string));
            Columns.Add("participatedInSecialGruppe", typeof(string));
            // participatedInSecialGruppeText is the one group column not preset to an empty
            // string. It receives the name of a special group and otherwise stays DBNull.
            Columns.Add("participatedInSecialGruppeText", typeof(string));
            Columns.Add("participatedInOpenday", typeof(string));
            // livingWithBothParents carries only the Zero-stage value. The per-stage living
            // arrangements appear in the LivingWith* check columns added further down.
            Columns.Add("livingWithBothParents", typeof(string));
            Columns.Add("hasContactWithBothParents", typeof(string));
            Columns.Add("singleLivesWithMother", typeof(string));
            Columns.Add("singleLivesWithFather", typeof(string));
            // The four childOfDifferentMarriage columns hold the FormatHelper.GetString rendering
            // of the flag for each stage (Zero, Five, PreSchool, PostSchool). The same four values
            // are rendered again as Yes/No check pairs in the ChildOfDifferentMarriage* columns.
            Columns.Add("childOfDifferentMarriageZero", typeof(string));
            Columns.Add("childOfDifferentMarriageFive", typeof(string));
            Columns.Add("childOfDifferentMarriagePreSchool", typeof(string));
            Columns.Add("childOfDifferentMarriagePostSchool", typeof(string));
            Columns.Add("childrenOfDifferentMarrige", typeof(string));
            Columns.Add("singleLivesWithOther", typeof(string));
            Columns.Add("changeAfterInitialVisit1", typeof(string));
            Columns.Add("changeAfterInitialVisit2", typeof(string));
            Columns.Add("changeAfterInitialVisit3", typeof(string));
            // authorityMother and authorityFather, without a suffix, carry the Zero-stage flags,
            // and the suffixed ones carry the Five, PreSchool and PostSchool flags. The same flags
            // also decide which of the Mother/Father/Both mark columns gets an "X".
            Columns.Add("authorityMother", typeof(string));
            Columns.Add("authorityMotherFive", typeof(string));
            Columns.Add("authorityMotherPreSchool", typeof(string));
            Columns.Add("authorityMotherPostSchool", typeof(string));
            Columns.Add("authorityFather", typeof(string));
            Columns.Add("authorityFatherFive", typeof(string));
            Columns.Add("authorityFatherPreSchool", typeof(string));
            Columns.Add("authorityFatherPostSchool", typeof(string));
            // These yes/no facts are nullable flags on the detail record, each written through
            // FormatHelper.GetString.
            Columns.Add("pregnancyProblems", typeof(string));
            Columns.Add("fertilityTreatment", typeof(string));
            Columns.Add("fosterChild", typeof(string));
            Columns.Add("adoptedChild", typeof(string));
            // adoptedFrom holds a country name looked up by the stored id, or an empty string when
            // the id is null, empty or not found. adoptedAgeYears and adoptedAgeMonths go through
            // GetInt.
            Columns.Add("adoptedFrom", typeof(string));
            Columns.Add("adoptedAgeYears", typeof(string));
            Columns.Add("adoptedAgeMonths", typeof(string));
            // Each question here is paired with a free-text note column. The flag is formatted,
            // but the note is copied unformatted from the detail record.
            Columns.Add("hasProblematicConditionsOfParenthood", typeof(string));
            Columns.Add("problematicConditionsOfParenthoodNote", typeof(string));
            Columns.Add("healthRiskInHousing", typeof(string));
            Columns.Add("healthRiskInHousingNote", typeof(string));
            Columns.Add("networkGrandparents", typeof(string));
            Columns.Add("networkOtherFamily", typeof(string));
            Columns.Add("networkFriends", typeof(string));
            Columns.Add("networkOther", typeof(string));
            Columns.Add("networkOtherNote", typeof(string));
            Columns.Add("networkNone", typeof(string));
            // Parental leave for each parent is taken from the detail record through
            // FormatHelper.GetInt.
            Columns.Add("parentalLeaveMother", typeof(string));
            Columns.Add("parentalLeaveFather", typeof(string));
            // The lowercase stage-suffixed risk-factor columns hold the GetString rendering of
            // each choice value. The capitalised Yes/No/DontKnow columns added later present the
            // same choices as separate check cells.
            Columns.Add("riskFactorPassiveSmoking", typeof(string));
            Columns.Add("riskFactorPassiveSmokingZero", typeof(string));
            Columns.Add("riskFactorPassiveSmokingFive", typeof(string));
            Columns.Add("riskFactorPassiveSmokingPreSchool", typeof(string));
            Columns.Add("riskFactorPassiveSmokingPostSchool", typeof(string));
            Columns.Add("riskFactorMotherAlcoholAbuse", typeof(string));
            Columns.Add("riskFactorAlcoholAbuseMotherZero", typeof(string));
            Columns.Add("riskFactorAlcoholAbuseMotherFive", typeof(string));
            Columns.Add("riskFactorAlcoholAbuseMotherPreSchool", typeof(string));
            Columns.Add("riskFactorFatherAlcoholAbuse", typeof(string));
            Columns.Add("riskFactorAlcoholAbuseFatherZero", typeof(string));
            Columns.Add("riskFactorAlcoholAbuseFatherFive", typeof(string));
            Columns.Add("riskFactorAlcoholAbuseFatherPreSchool", typeof(string));
            Columns.Add("riskFactorMotherOtherAbuse", typeof(string));
            Columns.Add("riskFactorOtherAbuseMotherZero", typeof(string));
            Columns.Add("riskFactorOtherAbuseMotherFive", typeof(string));
            Columns.Add("riskFactorOtherAbuseMotherPreSchool", typeof(string));
            Columns.Add("riskFactorFatherOtherAbuse", typeof(string));
            Columns.Add("riskFactorOtherAbuseFatherZero", typeof(string));
            Columns.Add("riskFactorOtherAbuseFatherFive", typeof(string));
            Columns.Add("riskFactorOtherAbuseFatherPreSchool", typeof(string));
            // Each disease column takes the formatted flag from the detail record, and the
            // matching Description column takes the raw description text.
            Columns.Add("diseaseMother", typeof(string));
            Columns.Add("diseaseMotherDescription", typeof(string));
            Columns.Add("diseaseFather", typeof(string));
            Columns.Add("diseaseFatherDescription", typeof(string));
            Columns.Add("diseaseSiblings", typeof(string));
            Columns.Add("diseaseSiblingsDescription", typeof(string));
            // disabilitiesAndMalformation and its Reason column are read from the health chart's
            // Child Zero fields, not from the detail record. They stay DBNull when the child has
            // no usable health chart.
            Columns.Add("disabilitiesAndMalformation", typeof(string));
            Columns.Add("disabilitiesAndMalformationReason", typeof(string));
            // These unsuffixed allergy columns come from the detail record and are written in
            // every row. The stage-suffixed Allergies* columns come from the health chart instead.
            Columns.Add("allergiesMother", typeof(string));
            Columns.Add("allergiesMotherDescription", typeof(string));
            Columns.Add("allergiesFather", typeof(string));
            Columns.Add("allergiesFatherDescription", typeof(string));
            Columns.Add("allergiesSiblings", typeof(string));
            Columns.Add("allergiesSiblingsDescription", typeof(string));
            // The breastfeeding, MME, vitamins and iron columns are filled only when GetDietSchema
            // returns a data object. Tristate answers go through GetStringFromTristate, and each
            // Text column is copied unformatted.
            Columns.Add("motherWantsToBreastFeed", typeof(string));
            Columns.Add("motherWantsToBreastFeedText", typeof(string));
            Columns.Add("experienceWithBreastFeeding", typeof(string));
            Columns.Add("experienceWithBreastFeedingText", typeof(string));
            Columns.Add("putToBreastWithingTwoHours", typeof(string));
            Columns.Add("putToBreastWithingTwoHoursText", typeof(string));
            Columns.Add("difficultiesWithBreastfeeding", typeof(string));
            Columns.Add("difficultiesWithBreastfeedingText", typeof(string));
            Columns.Add("MMEDuringHospitilzation", typeof(string));
            Columns.Add("MMEDuringHospitilzationText", typeof(string));
            Columns.Add("MMEMonths", typeof(string));
            Columns.Add("MMEWeeks", typeof(string));
            Columns.Add("breastfeedingStatusAtD1", typeof(string));
            Columns.Add("dietStatusAtD1", typeof(string));
            Columns.Add("vitamins", typeof(string));
            Columns.Add("vitaminsText", typeof(string));
            Columns.Add("iron", typeof(string));
            Columns.Add("ironText", typeof(string));
            // MedicalExaminations and Vaccinations columns take FormatHelper.GetStringYesNo of
            // health-chart fields, and the vaccinationsReactionsVisitChartDate columns use
            // GetString. All of them stay DBNull without a health chart.
            Columns.Add("MedicalExaminations1week", typeof(string));
            Columns.Add("MedicalExaminations5weeks", typeof(string));
            Columns.Add("MedicalExaminations5months", typeof(string));
            Columns.Add("MedicalExaminations12months", typeof(string));
            Columns.Add("MedicalExaminations2years", typeof(string));
            Columns.Add("MedicalExaminations3years", typeof(string));
            Columns.Add("MedicalExaminations4years", typeof(string));
            Columns.Add("MedicalExaminations5years", typeof(string));
            Columns.Add("MedicalExaminationsMother8WeeksAfterBirth", typeof(string));
            Columns.Add("Vaccinations1", typeof(string));
            Columns.Add("Vaccinations2", typeof(string));
            Columns.Add("Vaccinations3", typeof(string));
            Columns.Add("Vaccinations4", typeof(string));
            Columns.Add("Vaccinations5", typeof(string));
            Columns.Add("Vaccinations6", typeof(string));
            Columns.Add("vaccinationsReactionsVisitChartDate1", typeof(string));
            Columns.Add("vaccinationsReactionsVisitChartDate2", typeof(string));
            Columns.Add("vaccinationsReactionsVisitChartDate3", typeof(string));
            Columns.Add("vaccinationsReactionsVisitChartDate4", typeof(string));
            // The partner columns take the detail record's partner fields as they are, with no
            // formatting.
            Columns.Add("partnerPhysician", typeof(string));
            Columns.Add("partnerCaseWorker", typeof(string));
            Columns.Add("partnerInterpreter", typeof(string));
            Columns.Add("partnerOther1", typeof(string));
            Columns.Add("partnerOther2", typeof(string));
            Columns.Add("partnerOther3", typeof(string));
            // permissionToForwardToJointDatabase and permissionToForwardToOtherMunicipal hold
            // formatted flags. The column spelled permissionToFowardToMunicipal instead holds a
            // county name looked up from a county id, or an empty string.
            Columns.Add("permissionToForwardToJointDatabase", typeof(string));
            Columns.Add("permissionToFowardToMunicipal", typeof(string));
            Columns.Add("permissionToForwardToOtherMunicipal", typeof(string));
            Columns.Add("permissionToForwardImportJournal", typeof(string));
            // isManualEditingAllowed comes from the detail record. archived and passive come from
            // the child object itself.
            Columns.Add("isManualEditingAllowed", typeof(string));
            Columns.Add("archived", typeof(string));
            Columns.Add(Passive, typeof(string));
            // From here on most columns come in sets that render one underlying value as separate
            // check cells, one cell per possible answer. The sets are Yes/No, sometimes with
            // DontKnow or Unknown, and they repeat across the stages Zero, Five, PreSchool and
            // PostSchool.
            Columns.Add(EmploymentStatusMotherZeroYes, typeof(string));
            Columns.Add(EmploymentStatusMotherZeroNo, typeof(string));
            Columns.Add(EmploymentStatusMotherFiveYes, typeof(string));
            Columns.Add(EmploymentStatusMotherFiveNo, typeof(string));
            Columns.Add(EmploymentStatusMotherPreSchoolYes, typeof(string));
            Columns.Add(EmploymentStatusMotherPreSchoolNo, typeof(string));
            Columns.Add(EmploymentStatusMotherPostSchoolYes, typeof(string));
            Columns.Add(EmploymentStatusMotherPostSchoolNo, typeof(string));
            Columns.Add(EmploymentStatusFatherZeroYes, typeof(string));
            Columns.Add(EmploymentStatusFatherZeroNo, typeof(string));
            Columns.Add(EmploymentStatusFatherFiveYes, typeof(string));
            Columns.Add(EmploymentStatusFatherFiveNo, typeof(string));
            Columns.Add(EmploymentStatusFatherPreSchoolYes, typeof(string));
            Columns.Add(EmploymentStatusFatherPreSchoolNo, typeof(string));
            Columns.Add(EmploymentStatusFatherPostSchoolYes, typeof(string));
            Columns.Add(EmploymentStatusFatherPostSchoolNo, typeof(string));
            // The after-school club answer becomes a Yes/No pair, and the club name is stored as
            // text.
            Columns.Add(AttendAfterSchoolClubYes, typeof(string));
            Columns.Add(AttendAfterSchoolClubNo, typeof(string));
            Columns.Add(AfterSchoolClubName, typeof(string));
            // Five living arrangements (both parents, mother, father, both parents part time,
            // others) each get a Yes/No pair per stage. The LivingWithOthers set also has one
            // free-text description per stage.
            Columns.Add(LivingWithBothParentsZeroYes, typeof(string));
            Columns.Add(LivingWithBothParentsZeroNo, typeof(string));
            Columns.Add(LivingWithBothParentsFiveYes, typeof(string));
            Columns.Add(LivingWithBothParentsFiveNo, typeof(string));
            Columns.Add(LivingWithBothParentsPreSchoolYes, typeof(string));
            Columns.Add(LivingWithBothParentsPreSchoolNo, typeof(string));
            Columns.Add(LivingWithBothParentsPostSchoolYes, typeof(string));
            Columns.Add(LivingWithBothParentsPostSchoolNo, typeof(string));
            Columns.Add(LivingWithMotherZeroYes, typeof(string));
            Columns.Add(LivingWithMotherZeroNo, typeof(string));
            Columns.Add(LivingWithMotherFiveYes, typeof(string));
            Columns.Add(LivingWithMotherFiveNo, typeof(string));
            Columns.Add(LivingWithMotherPreSchoolYes, typeof(string));
            Columns.Add(LivingWithMotherPreSchoolNo, typeof(string));
            Columns.Add(LivingWithMotherPostSchoolYes, typeof(string));
            Columns.Add(LivingWithMotherPostSchoolNo, typeof(string));
            Columns.Add(LivingWithFatherZeroYes, typeof(string));
            Columns.Add(LivingWithFatherZeroNo, typeof(string));
            Columns.Add(LivingWithFatherFiveYes, typeof(string));
            Columns.Add(LivingWithFatherFiveNo, typeof(string));
            Columns.Add(LivingWithFatherPreSchoolYes, typeof(string));
            Columns.Add(LivingWithFatherPreSchoolNo, typeof(string));
            Columns.Add(LivingWithFatherPostSchoolYes, typeof(string));
            Columns.Add(LivingWithFatherPostSchoolNo, typeof(string));
            Columns.Add(LivingWithBothParentsPartTimeZeroYes, typeof(string));
            Columns.Add(LivingWithBothParentsPartTimeZeroNo, typeof(string));
            Columns.Add(LivingWithBothParentsPartTimeFiveYes, typeof(string));
            Columns.Add(LivingWithBothParentsPartTimeFiveNo, typeof(string));
            Columns.Add(LivingWithBothParentsPartTimePreSchoolYes, typeof(string));
            Columns.Add(LivingWithBothParentsPartTimePreSchoolNo, typeof(string));
            Columns.Add(LivingWithBothParentsPartTimePostSchoolYes, typeof(string));
            Columns.Add(LivingWithBothParentsPartTimePostSchoolNo, typeof(string));
            Columns.Add(LivingWithOthersZeroYes, typeof(string));
            Columns.Add(LivingWithOthersZeroNo, typeof(string));
            Columns.Add(LivingWithOthersFiveYes, typeof(string));
            Columns.Add(LivingWithOthersFiveNo, typeof(string));
            Columns.Add(LivingWithOthersPreSchoolYes, typeof(string));
            Columns.Add(LivingWithOthersPreSchoolNo, typeof(string));
            Columns.Add(LivingWithOthersPostSchoolYes, typeof(string));
            Columns.Add(LivingWithOthersPostSchoolNo, typeof(string));
            Columns.Add(LivingWithOthersDescriptionZero, typeof(string));
            Columns.Add(LivingWithOthersDescriptionFive, typeof(string));
            Columns.Add(LivingWithOthersDescriptionPreSchool, typeof(string));
            Columns.Add(LivingWithOthersDescriptionPostSchool, typeof(string));
            // These are the check-pair rendering of the same ChildOfDifferentMarriage flags that
            // feed the lowercase childOfDifferentMarriage columns.
            Columns.Add(ChildOfDifferentMarriageZeroYes, typeof(string));
            Columns.Add(ChildOfDifferentMarriageZeroNo, typeof(string));
            Columns.Add(ChildOfDifferentMarriageFiveYes, typeof(string));
            Columns.Add(ChildOfDifferentMarriageFiveNo, typeof(string));
            Columns.Add(ChildOfDifferentMarriagePreSchoolYes, typeof(string));
            Columns.Add(ChildOfDifferentMarriagePreSchoolNo, typeof(string));
            Columns.Add(ChildOfDifferentMarriagePostSchoolYes, typeof(string));
            Columns.Add(ChildOfDifferentMarriagePostSchoolNo, typeof(string));
            // Three cells per stage, of which at most one is marked "X". Both is marked when the
            // mother and father flags are both true, Mother or Father when only that parent's flag
            // is true, and none when neither is.
            Columns.Add(AuthorityZeroMother, typeof(string));
            Columns.Add(AuthorityZeroFather, typeof(string));
            Columns.Add(AuthorityZeroBoth, typeof(string));
            Columns.Add(AuthorityFiveMother, typeof(string));
            Columns.Add(AuthorityFiveFather, typeof(string));
            Columns.Add(AuthorityFiveBoth, typeof(string));
            Columns.Add(AuthorityPreSchoolMother, typeof(string));
            Columns.Add(AuthorityPreSchoolFather, typeof(string));
            Columns.Add(AuthorityPreSchoolBoth, typeof(string));
            Columns.Add(AuthorityPostSchoolMother, typeof(string));
            Columns.Add(AuthorityPostSchoolFather, typeof(string));
            Columns.Add(AuthorityPostSchoolBoth, typeof(string));
            // Passive smoking has three cells per stage, and at most one of them holds "X"
            // according to the stored choice.
            Columns.Add(RiskFactorPassiveSmokingZeroYes, typeof(string));
            Columns.Add(RiskFactorPassiveSmokingZeroNo, typeof(string));
            Columns.Add(RiskFactorPassiveSmokingZeroDontKnow, typeof(string));
            Columns.Add(RiskFactorPassiveSmokingFiveYes, typeof(string));
            Columns.Add(RiskFactorPassiveSmokingFiveNo, typeof(string));
            Columns.Add(RiskFactorPassiveSmokingFiveDontKnow, typeof(string));
            Columns.Add(RiskFactorPassiveSmokingPreSchoolYes, typeof(string));
            Columns.Add(RiskFactorPassiveSmokingPreSchoolNo, typeof(string));
            Columns.Add(RiskFactorPassiveSmokingPreSchoolDontKnow, typeof(string));
            Columns.Add(RiskFactorPassiveSmokingPostSchoolYes, typeof(string));
            Columns.Add(RiskFactorPassiveSmokingPostSchoolNo, typeof(string));
            Columns.Add(RiskFactorPassiveSmokingPostSchoolDontKnow, typeof(string));
            // The Network sets use Unknown rather than DontKnow in their names, but they are
            // filled from the choices.dontknow value.
            Columns.Add(NetworkZeroYes, typeof(string));
            Columns.Add(NetworkZeroNo, typeof(string));
            Columns.Add(NetworkZeroUnknown, typeof(string));
            Columns.Add(NetworkFiveYes, typeof(string));
            Columns.Add(NetworkFiveNo, typeof(string));
            Columns.Add(NetworkFiveUnknown, typeof(string));
            Columns.Add(NetworkPreSchoolYes, typeof(string));
            Columns.Add(NetworkPreSchoolNo, typeof(string));
            Columns.Add(NetworkPreSchoolUnknown, typeof(string));
            Columns.Add(NetworkPostSchoolYes, typeof(string));
            Columns.Add(NetworkPostSchoolNo, typeof(string));
            Columns.Add(NetworkPostSchoolUnknown, typeof(string));
            // Alcohol abuse has cells only for the Zero, Five and PreSchool stages, mother first
            // and then father. No PostSchool stage is defined for it.
            Columns.Add(RiskFactorAlcoholAbuseMotherZeroYes, typeof(string));
            Columns.Add(RiskFactorAlcoholAbuseMotherZeroNo, typeof(string));
            Columns.Add(RiskFactorAlcoholAbuseMotherZeroDontKnow, typeof(string));
            Columns.Add(RiskFactorAlcoholAbuseMotherFiveYes, typeof(string));
            Columns.Add(RiskFactorAlcoholAbuseMotherFiveNo, typeof(string));
            Columns.Add(RiskFactorAlcoholAbuseMotherFiveDontKnow, typeof(string));
            Columns.Add(RiskFactorAlcoholAbuseMotherPreSchoolYes, typeof(string));
            Columns.Add(RiskFactorAlcoholAbuseMotherPreSchoolNo, typeof(string));
            Columns.Add(RiskFactorAlcoholAbuseMotherPreSchoolDontKnow, typeof(string));
            Columns.Add(RiskFactorAlcoholAbuseFatherZeroYes, typeof(string));
            Columns.Add(RiskFactorAlcoholAbuseFatherZeroNo, typeof(string));
            Columns.Add(RiskFactorAlcoholAbuseFatherZeroDontKnow, typeof(string));
            Columns.Add(RiskFactorAlcoholAbuseFatherFiveYes, typeof(string));
            Columns.Add(RiskFactorAlcoholAbuseFatherFiveNo, typeof(string));
            Columns.Add(RiskFactorAlcoholAbuseFatherFiveDontKnow, typeof(string));
            Columns.Add(RiskFactorAlcoholAbuseFatherPreSchoolYes, typeof(string));
            Columns.Add(RiskFactorAlcoholAbuseFatherPreSchoolNo, typeof(string));
            Columns.Add(RiskFactorAlcoholAbuseFatherPreSchoolDontKnow, typeof(string));
            // Other abuse has the same stage and parent layout as alcohol abuse, but it is filled
            // through FormatHelper's check helpers rather than explicit branches.
            Columns.Add(RiskFactorOtherAbuseMotherZeroYes, typeof(string));
            Columns.Add(RiskFactorOtherAbuseMotherZeroNo, typeof(string));
            Columns.Add(RiskFactorOtherAbuseMotherZeroDontKnow, typeof(string));
            Columns.Add(RiskFactorOtherAbuseMotherFiveYes, typeof(string));
            Columns.Add(RiskFactorOtherAbuseMotherFiveNo, typeof(string));
            Columns.Add(RiskFactorOtherAbuseMotherFiveDontKnow, typeof(string));
            Columns.Add(RiskFactorOtherAbuseMotherPreSchoolYes, typeof(string));
            Columns.Add(RiskFactorOtherAbuseMotherPreSchoolNo, typeof(string));
            Columns.Add(RiskFactorOtherAbuseMotherPreSchoolDontKnow, typeof(string));
            Columns.Add(RiskFactorOtherAbuseFatherZeroYes, typeof(string));
            Columns.Add(RiskFactorOtherAbuseFatherZeroNo, typeof(string));
            Columns.Add(RiskFactorOtherAbuseFatherZeroDontKnow, typeof(string));
            Columns.Add(RiskFactorOtherAbuseFatherFiveYes, typeof(string));
            Columns.Add(RiskFactorOtherAbuseFatherFiveNo, typeof(string));
            Columns.Add(RiskFactorOtherAbuseFatherFiveDontKnow, typeof(string));
            Columns.Add(RiskFactorOtherAbuseFatherPreSchoolYes, typeof(string));
            Columns.Add(RiskFactorOtherAbuseFatherPreSchoolNo, typeof(string));
            Columns.Add(RiskFactorOtherAbuseFatherPreSchoolDontKnow, typeof(string));
            // The breastfeeding-at-eight-months pair comes from the diet schema, so it stays
            // DBNull when GetDietSchema returns null.
            Columns.Add(BreastfeedingAt8MonthsYes, typeof(string));
            Columns.Add(BreastfeedingAt8MonthsNo, typeof(string));
            // The follow-program sets use the stages Zero, Five and Twelve, not PreSchool and
            // PostSchool. Each stage has a Yes/No pair and a description, all taken from the
            // health chart.
            Columns.Add(MedicalExaminationFollowProgramZeroYes, typeof(string));
            Columns.Add(MedicalExaminationFollowProgramZeroNo, typeof(string));
            Columns.Add(MedicalExaminationFollowProgramDescriptionZero, typeof(string));
            Columns.Add(MedicalExaminationFollowProgramFiveYes, typeof(string));
            Columns.Add(MedicalExaminationFollowProgramFiveNo, typeof(string));
            Columns.Add(MedicalExaminationFollowProgramDescriptionFive, typeof(string));
            Columns.Add(MedicalExaminationFollowProgramTwelveYes, typeof(string));
            Columns.Add(MedicalExaminationFollowProgramTwelveNo, typeof(string));
            Columns.Add(MedicalExaminationFollowProgramDescriptionTwelve, typeof(string));
            // This pair renders the same health-chart value that also feeds the single
            // MedicalExaminationsMother8WeeksAfterBirth column.
            Columns.Add(MedicalExaminationsMother8WeeksAfterBirthYes, typeof(string));
            Columns.Add(MedicalExaminationsMother8WeeksAfterBirthNo, typeof(string));
            // VaccinationsOthers is free text. PKU and Hearing are single check cells rendered
            // through GetCheckMark rather than as a Yes/No pair.
            Columns.Add(VaccinationsOthers, typeof(string));
            Columns.Add(MedicalExaminationPKU, typeof(string));
            Columns.Add(MedicalExaminationHearing, typeof(string));
            // Disabilities and malformation are recorded for four subjects (Child, Mother, Father,
            // Siblings) at four stages each. Every subject and stage gets a Yes/No pair plus a
            // Reason text, all taken from the health chart.
            Columns.Add(DisabilitiesAndMalformationChildZeroYes, typeof(string));
            Columns.Add(DisabilitiesAndMalformationChildZeroNo, typeof(string));
            Columns.Add(DisabilitiesAndMalformationReasonChildZero, typeof(string));
            Columns.Add(DisabilitiesAndMalformationChildFiveYes, typeof(string));
            Columns.Add(DisabilitiesAndMalformationChildFiveNo, typeof(string));
            Columns.Add(DisabilitiesAndMalformationReasonChildFive, typeof(string));
            Columns.Add(DisabilitiesAndMalformationChildPreSchoolYes, typeof(string));
            Columns.Add(DisabilitiesAndMalformationChildPreSchoolNo, typeof(string));
            Columns.Add(DisabilitiesAndMalformationReasonChildPreSchool, typeof(string));
            Columns.Add(DisabilitiesAndMalformationChildPostSchoolYes, typeof(string));
            Columns.Add(DisabilitiesAndMalformationChildPostSchoolNo, typeof(string));
            Columns.Add(DisabilitiesAndMalformationReasonChildPostSchool, typeof(string));
            Columns.Add(DisabilitiesAndMalformationMotherZeroYes, typeof(string));
            Columns.Add(DisabilitiesAndMalformationMotherZeroNo, typeof(string));
            Columns.Add(DisabilitiesAndMalformationReasonMotherZero, typeof(string));
            Columns.Add(DisabilitiesAndMalformationMotherFiveYes, typeof(string));
            Columns.Add(DisabilitiesAndMalformationMotherFiveNo, typeof(string));
            Columns.Add(DisabilitiesAndMalformationReasonMotherFive, typeof(string));
            Columns.Add(DisabilitiesAndMalformationMotherPreSchoolYes, typeof(string));
            Columns.Add(DisabilitiesAndMalformationMotherPreSchoolNo, typeof(string));
            Columns.Add(DisabilitiesAndMalformationReasonMotherPreSchool, typeof(string));
            Columns.Add(DisabilitiesAndMalformationMotherPostSchoolYes, typeof(string));
            Columns.Add(DisabilitiesAndMalformationMotherPostSchoolNo, typeof(string));
            Columns.Add(DisabilitiesAndMalformationReasonMotherPostSchool, typeof(string));
            Columns.Add(DisabilitiesAndMalformationFatherZeroYes, typeof(string));
            Columns.Add(DisabilitiesAndMalformationFatherZeroNo, typeof(string));
            Columns.Add(DisabilitiesAndMalformationReasonFatherZero, typeof(string));
            Columns.Add(DisabilitiesAndMalformationFatherFiveYes, typeof(string));
            Columns.Add(DisabilitiesAndMalformationFatherFiveNo, typeof(string));
            Columns.Add(DisabilitiesAndMalformationReasonFatherFive, typeof(string));
            Columns.Add(DisabilitiesAndMalformationFatherPreSchoolYes, typeof(string));
            Columns.Add(DisabilitiesAndMalformationFatherPreSchoolNo, typeof(string));
            Columns.Add(DisabilitiesAndMalformationReasonFatherPreSchool, typeof(string));
            Columns.Add(DisabilitiesAndMalformationFatherPostSchoolYes, typeof(string));
            Columns.Add(DisabilitiesAndMalformationFatherPostSchoolNo, typeof(string));
            Columns.Add(DisabilitiesAndMalformationReasonFatherPostSchool, typeof(string));
            Columns.Add(DisabilitiesAndMalformationSiblingsZeroYes, typeof(string));
            Columns.Add(DisabilitiesAndMalformationSiblingsZeroNo, typeof(string));
            Columns.Add(DisabilitiesAndMalformationReasonSiblingsZero, typeof(string));
            Columns.Add(DisabilitiesAndMalformationSiblingsFiveYes, typeof(string));
            Columns.Add(DisabilitiesAndMalformationSiblingsFiveNo, typeof(string));
            Columns.Add(DisabilitiesAndMalformationReasonSiblingsFive, typeof(string));
            Columns.Add(DisabilitiesAndMalformationSiblingsPreSchoolYes, typeof(string));
            Columns.Add(DisabilitiesAndMalformationSiblingsPreSchoolNo, typeof(string));
            Columns.Add(DisabilitiesAndMalformationReasonSiblingsPreSchool, typeof(string));
            Columns.Add(DisabilitiesAndMalformationSiblingsPostSchoolYes, typeof(string));
            Columns.Add(DisabilitiesAndMalformationSiblingsPostSchoolNo, typeof(string));
            Columns.Add(DisabilitiesAndMalformationReasonSiblingsPostSchool, typeof(string));
            // The stage-suffixed allergy sets mirror the disability layout: four subjects by four
            // stages, each a Yes/No pair and a description, filled only when a health chart
            // exists.
            Columns.Add(AllergiesChildZeroYes, typeof(string));
            Columns.Add(AllergiesChildZeroNo, typeof(string));
            Columns.Add(AllergiesDescriptionChildZero, typeof(string));
            Columns.Add(AllergiesChildFiveYes, typeof(string));
            Columns.Add(AllergiesChildFiveNo, typeof(string));
            Columns.Add(AllergiesDescriptionChildFive, typeof(string));
            Columns.Add(AllergiesChildPreSchoolYes, typeof(string));
            Columns.Add(AllergiesChildPreSchoolNo, typeof(string));
            Columns.Add(AllergiesDescriptionChildPreSchool, typeof(string));
            Columns.Add(AllergiesChildPostSchoolYes, typeof(string));
            Columns.Add(AllergiesChildPostSchoolNo, typeof(string));
            Columns.Add(AllergiesDescriptionChildPostSchool, typeof(string));
            Columns.Add(AllergiesMotherZeroYes, typeof(string));
            Columns.Add(AllergiesMotherZeroNo, typeof(string));
            Columns.Add(AllergiesDescriptionMotherZero, typeof(string));
            Columns.Add(AllergiesMotherFiveYes, typeof(string));
            Columns.Add(AllergiesMotherFiveNo, typeof(string));
            Columns.Add(AllergiesDescriptionMotherFive, typeof(string));
            Columns.Add(AllergiesMotherPreSchoolYes, typeof(string));
            Columns.Add(AllergiesMotherPreSchoolNo, typeof(string));
            Columns.Add(AllergiesDescriptionMotherPreSchool, typeof(string));
            Columns.Add(AllergiesMotherPostSchoolYes, typeof(string));
            Columns.Add(AllergiesMotherPostSchoolNo, typeof(string));
            Columns.Add(AllergiesDescriptionMotherPostSchool, typeof(string));
            Columns.Add(AllergiesFatherZeroYes, typeof(string));
            Columns.Add(AllergiesFatherZeroNo, typeof(string));
            Columns.Add(AllergiesDescriptionFatherZero, typeof(string));
            Columns.Add(AllergiesFatherFiveYes, typeof(string));
            Columns.Add(AllergiesFatherFiveNo, typeof(string));
            Columns.Add(AllergiesDescriptionFatherFive, typeof(string));
            Columns.Add(AllergiesFatherPreSchoolYes, typeof(string));
            Columns.Add(AllergiesFatherPreSchoolNo, typeof(string));
            Columns.Add(AllergiesDescriptionFatherPreSchool, typeof(string));
            Columns.Add(AllergiesFatherPostSchoolYes, typeof(string));
            Columns.Add(AllergiesFatherPostSchoolNo, typeof(string));
            Columns.Add(AllergiesDescriptionFatherPostSchool, typeof(string));
            Columns.Add(AllergiesSiblingsZeroYes, typeof(string));
            Columns.Add(AllergiesSiblingsZeroNo, typeof(string));
            Columns.Add(AllergiesDescriptionSiblingsZero, typeof(string));
            Columns.Add(AllergiesSiblingsFiveYes, typeof(string));
            Columns.Add(AllergiesSiblingsFiveNo, typeof(string));
            Columns.Add(AllergiesDescriptionSiblingsFive, typeof(string));
            Columns.Add(AllergiesSiblingsPreSchoolYes, typeof(string));
            Columns.Add(AllergiesSiblingsPreSchoolNo, typeof(string));
            Columns.Add(AllergiesDescriptionSiblingsPreSchool, typeof(string));
            Columns.Add(AllergiesSiblingsPostSchoolYes, typeof(string));
            Columns.Add(AllergiesSiblingsPostSchoolNo, typeof(string));
            Columns.Add(AllergiesDescriptionSiblingsPostSchool, typeof(string));
            // ChildMedicine is a Yes/No pair with a description, taken from the health chart.
            Columns.Add(ChildMedicineYes, typeof(string));
            Columns.Add(ChildMedicineNo, typeof(string));
            Columns.Add(ChildMedicineDescription, typeof(string));
            // The hospitalisation columns are single check cells rendered with GetCheckMark from
            // health-chart fields.
            Columns.Add(HospitalizedMaternityHall, typeof(string));
            Columns.Add(HospitalizedNeonatal, typeof(string));
            Columns.Add(HospitalizedWithinTwoWeeks, typeof(string));
        }

        #endregion

        /// <summary>
        /// Builds and appends one row for a child. childObject may be null, in which case nothing
        /// is added, but childDetailsObject is dereferenced without a check, so it must be non-null
        /// whenever childObject is. Besides reading the two objects, the method looks up persons,
        /// counties, countries, relations, institutions, classes, groups and keywords through
        /// DataManagerFactory and runs two journal queries. Rows.Add is called only at the very
        /// end.
        /// </summary>
        internal void GenerateRow(ChildObject childObject, ChildDetailsObject childDetailsObject)
        {
            // A null child is ignored silently: no row is added and no exception is raised, so the
            // caller cannot tell from the table alone that an input was skipped.
            if (childObject == null)
                return;
            // NewRow creates a detached row with this table's schema. Its cells start as DBNull,
            // and the row becomes part of the table only when Rows.Add runs.
            DataRow dataRow = NewRow();
            dataRow[childId] = childObject.ChildId;
            // Cpr and first name pass through FormatHelper.GetString, while LastName is assigned
            // as it is.
            dataRow[childCpr] = FormatHelper.GetString(childObject.Cpr);
            dataRow[FirstName] = FormatHelper.GetString(childObject.FirstName);
            dataRow[LastName] = childObject.LastName;

            // The healthcare person id is converted with ToString because the data managers look
            // objects up by string id. With no id at all, the cell is left DBNull rather than set
            // to "Ikke oplyst".
            if (childObject.HealthcarePerson != null)
            {
               // The lookup result is cast directly to DentistObject, so an id that resolves to
               // another person type raises InvalidCastException instead of reaching the else
               // branch.
               var dentist = (DentistObject)DataManagerFactory.personDataManager.GetObjectByID(childObject.HealthcarePerson.ToString());
               if (dentist != null)
               {
                    dataRow["healthcarePerson"] = dentist.Name;
               }
               else
               {
                    // An id that finds no object prints this fixed text, so the cell is never
                    // empty once an id exists.
                    dataRow["healthcarePerson"] = "Ikke oplyst";
               }
            }

            // Both homeCounty and homeCountyCode are written on every path, so the int column
            // never stays DBNull. A missing code and an unknown code both end up as the same
            // fallback pair.
            if (childDetailsObject.HomeCountyCode != null)
            {
                // The nullable HomeCountyCode is turned into its string form for the lookup. For
                // example, a code of 101 is requested as "101", and if a county is found, its
                // CountyId is written back into the int column.
                var homeCounty = (CountyObject)DataManagerFactory.countyDataManager.GetObjectByID(childDetailsObject.HomeCountyCode.ToString());
                if (homeCounty != null)
                {
                    dataRow["homeCounty"] = homeCounty.Name;
                    dataRow["homeCountyCode"] = homeCounty.CountyId;
                } else
                {
                    dataRow["homeCounty"] = "Uoplyst kommune";
                    dataRow["homeCountyCode"] = 0;
                }
            } else
            {
                // This is the same fallback as the not-found branch, so the output does not
                // distinguish "no code stored" from "code not found".
                dataRow["homeCounty"] = "Uoplyst kommune";
                dataRow["homeCountyCode"] = 0;
            }

            // Phone and email are copied directly from the child object's primary values.
            dataRow["phone"] = childObject.PrimaryPhone;
            dataRow["email"] = childObject.PrimaryEmail;

            // When ChildHelper.IsAnyParentAddressSameAndSecret returns true for this child, all
            // three address cells are blanked, so the address is left out of this row. zip takes
            // DBNull.Value rather than an empty string because the column is int-typed and would
            // reject "".
            if (ChildHelper.IsAnyParentAddressSameAndSecret(childObject))
            {
                dataRow["addressName"] = "";
                dataRow["zip"] = DBNull.Value;
                dataRow["city"] = "";
            } else
            {
                // Otherwise zip and city are both derived from the one primaryZipCode, through
                // FormatHelper.GetZip and GetCity respectively.
                dataRow["addressName"] = childObject.primaryAddress;
                dataRow["zip"] = FormatHelper.GetZip(childObject.primaryZipCode);
                dataRow["city"] = FormatHelper.GetCity(childObject.primaryZipCode);
            }

            // GetInt results are stored in string columns, so they are converted to text on
            // assignment.
            dataRow["mothersChildNo"] = FormatHelper.GetInt(childDetailsObject.MothersChildNo);
            dataRow["fathersChildNo"] = FormatHelper.GetInt(childDetailsObject.FathersChildNo);
            dataRow["multipleBirth"] = FormatHelper.GetString(childDetailsObject.MultipleBirth);

            // PrimaryLanguage is copied unchanged, unlike NativeLanguage and the interpreter
            // language, which GetLanguage converts.
            dataRow["languageSpoken"] = childDetailsObject.PrimaryLanguage;

            dataRow[NativeLanguage] = FormatHelper.GetLanguage(childDetailsObject.NativeLanguage);
            dataRow["intepreterRequired"] = FormatHelper.GetString(childDetailsObject.IntepreterRequired);
            dataRow["intepreterForm"] = FormatHelper.GetLanguage(childDetailsObject.IntepreterRequiredFrom);
            dataRow["inDaycare"] = FormatHelper.GetString(childDetailsObject.InDaycare);
            // The daycare start year uses GetInt and the month uses GetMonth.
            dataRow["inDayCareStartYear"] = FormatHelper.GetInt(childDetailsObject.InDayCareStartYear);
            dataRow["inDayCareStartMonth"] = FormatHelper.GetMonth(childDetailsObject.InDayCareStartMonth);
            dataRow["institutionName"] = FormatHelper.GetString(childDetailsObject.InstitutionName);
            // instType defaults to an empty string, so the institutionType cell is written even
            // when DaycareType is null or holds a value not matched below.
            var instType = "";
            if (childDetailsObject.DaycareType != null)
            {
                // DaycareType is stored with the shared choices enum, and each member is mapped to
                // a daycare kind here: yes prints "Vuggestue", no "Dagpleje", dontknow "Børnehave"
                // and other "Anden". For example, a DaycareType of choices.no yields "Dagpleje".
                // Any other value leaves the empty default.
                if (childDetailsObject.DaycareType.Value == choices.yes)
                {
                    instType = "Vuggestue";
                }
                else if (childDetailsObject.DaycareType.Value == choices.no)
                {
                    instType = "Dagpleje";
                }
                else if (childDetailsObject.DaycareType.Value == choices.dontknow)
                {
                    instType = "Børnehave";
                }
                else if (childDetailsObject.DaycareType.Value == choices.other)
                {
                    instType = "Anden";
                }
            }
            dataRow["institutionType"] = instType;

            // OtherDayCare is copied without formatting.
            dataRow["otherDayCare"] = childDetailsObject.OtherDayCare;
            // These three cells are preset to "" before the relation scan, so a child without
            // class or group links shows blanks. The scan only ever writes "x" or a name over
            // them.
            dataRow["schoolName"] = "";
            dataRow["participatedInMoedreGruppe"] = "";
            dataRow["participatedInSecialGruppe"] = "";
            // Relations are fetched with a SingleFieldFilter on slaveId equal to the detail
            // record's childId, so the child is the slave side and MasterType says what it is
            // linked to. Only Institution, Class and Group masters are used, and relations of any
            // other master type pass through the loop without effect.
            var relations = DataManagerFactory.entityRelationDataManager.GetDataList(new SingleFieldFilter("slaveId", childDetailsObject.childId));
            // When several relations of one kind exist, each overwrites the cells set by the
            // previous one. The last matching relation in the list returned by GetDataList
            // therefore decides institutionName, institutionType and schoolName.
            foreach (EntityRelationObject rel in relations)
            {
                if (rel.MasterType == EntityType.Institution)
                {
                    // The institution is looked up by MasterId as a string. If it is not found,
                    // the values taken earlier from the detail record remain.
                    var institution = (PrireRel.ObdeRa.Institution.DL.InstitutionObject)DataManagerFactory.institutionDataManager.GetObjectByID(rel.MasterId.ToString());
                    if (institution != null)
                    {
                        dataRow["institutionName"] = institution.Name;
                        // The "institutionType" keyword list maps the institution's
                        // InstitutionType to display text. Concatenating with "" turns the value
                        // into its string key, and a null value becomes "". If the keyword list
                        // itself is missing, institutionName is still replaced, but
                        // institutionType keeps the text derived from DaycareType.
                        var keyword = DataManagerFactory.keywordManager.GetKeyword("institutionType");
                        if (keyword != null)
                        {
                            dataRow["institutionType"] = keyword.GetItemText(institution.InstitutionType + "");
                        }
                    }
                }
                else if (rel.MasterType == EntityType.Class)
                {
                    var clazz = (PrireRel.ObdeRa.Class.DL.ClassObject)DataManagerFactory.classDataManager.GetObjectByID(rel.MasterId.ToString());
                    if (clazz != null)
                    {
                        // schoolName is School, one space, then ClassLevel and ClassBranch with no
                        // separator between them. For example, School "Byskolen", level 3 and
                        // branch "b" give "Byskolen 3b".
                        dataRow["schoolName"] = clazz.School + " " + clazz.ClassLevel + clazz.ClassBranch;
                    }
                }
                else if (rel.MasterType == EntityType.Group)
                {
                    // Only two group types set anything. Foraeldregruppe marks
                    // participatedInMoedreGruppe, SpecialGroup marks participatedInSecialGruppe
                    // and records the group name, and other types are skipped. The mark here is a
                    // lowercase "x", unlike the uppercase "X" used by the later check columns.
                    var group = (GroupObject) DataManagerFactory.groupDataManager.GetObjectByID(rel.MasterId.ToString());
                    if (group != null)
                    {
                        if (group.GroupType == (int)GroupType.Foraeldregruppe)
                        {
                            dataRow["participatedInMoedreGruppe"] = "x";
                        } else if (group.GroupType == (int)GroupType.SpecialGroup)
                        {
                            dataRow["participatedInSecialGruppe"] = "x";
                            // With several special groups, only the last one's name remains in the
                            // text cell.
                            dataRow["participatedInSecialGruppeText"] = group.Name;
                        }
                    }
                }
            }
            // Open-day participation is a formatted flag from the detail record.
            dataRow["participatedInOpenday"] = FormatHelper.GetString(childDetailsObject.ParticipatedInOpenday);
            dataRow["livingWithBothParents"] = FormatHelper.GetString(childDetailsObject.LivingWithBothParentsZero);
            // Both single-parent cells are always written as empty strings. Per-stage living
            // arrangements are carried by the LivingWith* check columns instead.
            dataRow["singleLivesWithMother"] = "";
            dataRow["singleLivesWithFather"] = "";
            // Each stage-suffixed childOfDifferentMarriage cell takes the GetString rendering of
            // the matching detail flag.
            dataRow["childOfDifferentMarriageZero"] = FormatHelper.GetString(childDetailsObject.ChildOfDifferentMarriageZero);
            dataRow["childOfDifferentMarriageFive"] = FormatHelper.GetString(childDetailsObject.ChildOfDifferentMarriageFive);
            dataRow["childOfDifferentMarriagePreSchool"] = FormatHelper.GetString(childDetailsObject.ChildOfDifferentMarriagePreSchool);
            dataRow["childOfDifferentMarriagePostSchool"] = FormatHelper.GetString(childDetailsObject.ChildOfDifferentMarriagePostSchool);
            // The unsuffixed authority cells take the Zero-stage flags, and the suffixed ones the
            // matching stage.
            dataRow["authorityMother"] = FormatHelper.GetString(childDetailsObject.AuthorityMotherZero);
            dataRow["authorityFather"] = FormatHelper.GetString(childDetailsObject.AuthorityFatherZero);
            dataRow["authorityMotherFive"] = FormatHelper.GetString(childDetailsObject.AuthorityMotherFive);
            dataRow["authorityFatherFive"] = FormatHelper.GetString(childDetailsObject.AuthorityFatherFive);
            dataRow["authorityMotherPreSchool"] = FormatHelper.GetString(childDetailsObject.AuthorityMotherPreSchool);
            dataRow["authorityFatherPreSchool"] = FormatHelper.GetString(childDetailsObject.AuthorityFatherPreSchool);
            dataRow["authorityMotherPostSchool"] = FormatHelper.GetString(childDetailsObject.AuthorityMotherPostSchool);
            dataRow["authorityFatherPostSchool"] = FormatHelper.GetString(childDetailsObject.AuthorityFatherPostSchool);
            dataRow["pregnancyProblems"] = FormatHelper.GetString(childDetailsObject.PregnancyProblems);
            dataRow["fertilityTreatment"] = FormatHelper.GetString(childDetailsObject.FertilityTreatment);
            dataRow["fosterChild"] = FormatHelper.GetString(childDetailsObject.FosterChild);
            dataRow["adoptedChild"] = FormatHelper.GetString(childDetailsObject.AdoptedChild);
            // country starts null, so the single check below covers both a skipped lookup and a
            // lookup that finds nothing.
            CountryObject country = null;
            // An AdoptedFrom of null or "" skips the lookup entirely. Any other value is passed as
            // the id, and an id that finds no country gives the same empty output.
            if (childDetailsObject.AdoptedFrom != null && childDetailsObject.AdoptedFrom != "")
            {
                country = (CountryObject)DataManagerFactory.countryDataManager.GetObjectByID(childDetailsObject.AdoptedFrom);
            }
            if (country != null)
            {
                dataRow["adoptedFrom"] = country.CountryName;
            } else
            {
                dataRow["adoptedFrom"] = "";
            }
            // The adoption ages in years and months go through GetInt.
            dataRow["adoptedAgeYears"] = FormatHelper.GetInt(childDetailsObject.AdoptedAgeYears);
            dataRow["adoptedAgeMonths"] = FormatHelper.GetInt(childDetailsObject.AdoptedAgeMonths);
            dataRow["hasProblematicConditionsOfParenthood"] = FormatHelper.GetString(childDetailsObject.HasProblematicConditionsOfParenthood);
            // Note texts are copied raw, not through GetString, unlike the flag written just
            // before each of them.
            dataRow["problematicConditionsOfParenthoodNote"] = childDetailsObject.ProblematicConditionsOfParenthoodNote;
            dataRow["healthRiskInHousing"] = FormatHelper.GetString(childDetailsObject.HealthRiskInHousing);
            dataRow["healthRiskInHousingNote"] = childDetailsObject.HealthRiskInHousingNote;
            dataRow["parentalLeaveMother"] = FormatHelper.GetInt(childDetailsObject.ParentalLeaveMother);
            dataRow["parentalLeaveFather"] = FormatHelper.GetInt(childDetailsObject.ParentalLeaveFather);
            // Each risk-factor choice is written as its GetString text here. The same values are
            // turned into separate check marks further down.
            dataRow["riskFactorPassiveSmokingZero"] = FormatHelper.GetString(childDetailsObject.RiskFactorPassiveSmokingZero);
            dataRow["riskFactorPassiveSmokingFive"] = FormatHelper.GetString(childDetailsObject.RiskFactorPassiveSmokingFive);
            dataRow["riskFactorPassiveSmokingPreSchool"] = FormatHelper.GetString(childDetailsObject.RiskFactorPassiveSmokingPreSchool);
            dataRow["riskFactorPassiveSmokingPostSchool"] = FormatHelper.GetString(childDetailsObject.RiskFactorPassiveSmokingPostSchool);
            dataRow["riskFactorAlcoholAbuseMotherZero"] = FormatHelper.GetString(childDetailsObject.RiskFactorAlcoholAbuseMotherZero);
            dataRow["riskFactorAlcoholAbuseMotherFive"] = FormatHelper.GetString(childDetailsObject.RiskFactorAlcoholAbuseMotherFive);
            dataRow["riskFactorAlcoholAbuseMotherPreSchool"] = FormatHelper.GetString(childDetailsObject.RiskFactorAlcoholAbuseMotherPreSchool);
            dataRow["riskFactorAlcoholAbuseFatherZero"] = FormatHelper.GetString(childDetailsObject.RiskFactorAlcoholAbuseFatherZero);
            dataRow["riskFactorAlcoholAbuseFatherFive"] = FormatHelper.GetString(childDetailsObject.RiskFactorAlcoholAbuseFatherFive);
            dataRow["riskFactorAlcoholAbuseFatherPreSchool"] = FormatHelper.GetString(childDetailsObject.RiskFactorAlcoholAbuseFatherPreSchool);
            dataRow["riskFactorOtherAbuseMotherZero"] = FormatHelper.GetString(childDetailsObject.RiskFactorOtherAbuseMotherZero);
            dataRow["riskFactorOtherAbuseMotherFive"] = FormatHelper.GetString(childDetailsObject.RiskFactorOtherAbuseMotherFive);
            dataRow["riskFactorOtherAbuseMotherPreSchool"] = FormatHelper.GetString(childDetailsObject.RiskFactorOtherAbuseMotherPreSchool);
            dataRow["riskFactorOtherAbuseFatherZero"] = FormatHelper.GetString(childDetailsObject.RiskFactorOtherAbuseFatherZero);
            dataRow["riskFactorOtherAbuseFatherFive"] = FormatHelper.GetString(childDetailsObject.RiskFactorOtherAbuseFatherFive);
            dataRow["riskFactorOtherAbuseFatherPreSchool"] = FormatHelper.GetString(childDetailsObject.RiskFactorOtherAbuseFatherPreSchool);
            // Disease flags are formatted, and their descriptions are copied as they are.
            dataRow["diseaseMother"] = FormatHelper.GetString(childDetailsObject.DiseaseMother);
            dataRow["diseaseMotherDescription"] = childDetailsObject.DiseaseMotherDescription;
            dataRow["diseaseFather"] = FormatHelper.GetString(childDetailsObject.DiseaseFather);
            dataRow["diseaseFatherDescription"] = childDetailsObject.DiseaseFatherDescription;
            dataRow["diseaseSiblings"] = FormatHelper.GetString(childDetailsObject.DiseaseSiblings);
            dataRow["diseaseSiblingsDescription"] = childDetailsObject.DiseaseSiblingsDescription;
            

            // GetHealthChart returns null when the child has no active course or the first course
            // has no header. A null result skips the whole block below and leaves every
            // health-chart column DBNull.
            var healthChart = GetHealthChart(childObject);
            if (healthChart != null)
            {
                // The unsuffixed disabilitiesAndMalformation cells repeat the Child Zero values
                // that also fill the DisabilitiesAndMalformationChildZero Yes/No/Reason columns.
                // Here the reason is stored raw; there it goes through GetString.
                dataRow["disabilitiesAndMalformation"] = FormatHelper.GetString(healthChart.DisabilitiesAndMalformationChildZero);
                dataRow["disabilitiesAndMalformationReason"] = healthChart.DisabilitiesAndMalformationReasonChildZero;
                // Examination and vaccination flags use GetStringYesNo rather than GetString. The
                // text each helper produces is decided inside FormatHelper.
                dataRow["MedicalExaminations1week"] = FormatHelper.GetStringYesNo(healthChart.MedicalExaminations1week);
                dataRow["MedicalExaminations5weeks"] = FormatHelper.GetStringYesNo(healthChart.MedicalExaminations5weeks);
                dataRow["MedicalExaminations5months"] = FormatHelper.GetStringYesNo(healthChart.MedicalExaminations5months);
                dataRow["MedicalExaminations12months"] = FormatHelper.GetStringYesNo(healthChart.MedicalExaminations12months);
                dataRow["MedicalExaminations2years"] = FormatHelper.GetStringYesNo(healthChart.MedicalExaminations2years);
                dataRow["MedicalExaminations3years"] = FormatHelper.GetStringYesNo(healthChart.MedicalExaminations3years);
                dataRow["MedicalExaminations4years"] = FormatHelper.GetStringYesNo(healthChart.MedicalExaminations4years);
                dataRow["MedicalExaminations5years"] = FormatHelper.GetStringYesNo(healthChart.MedicalExaminations5years);
                dataRow["MedicalExaminationsMother8WeeksAfterBirth"] = FormatHelper.GetStringYesNo(healthChart.MedicalExaminationsMother8WeeksAfterBirth);
                dataRow["Vaccinations1"] = FormatHelper.GetStringYesNo(healthChart.Vaccinations1);
                dataRow["Vaccinations2"] = FormatHelper.GetStringYesNo(healthChart.Vaccinations2);
                dataRow["Vaccinations3"] = FormatHelper.GetStringYesNo(healthChart.Vaccinations3);
                dataRow["Vaccinations4"] = FormatHelper.GetStringYesNo(healthChart.Vaccinations4);
                dataRow["Vaccinations5"] = FormatHelper.GetStringYesNo(healthChart.Vaccinations5);
                dataRow["Vaccinations6"] = FormatHelper.GetStringYesNo(healthChart.Vaccinations6);
                // Vaccination reaction visit dates are written through GetString.
                dataRow["vaccinationsReactionsVisitChartDate1"] = FormatHelper.GetString(healthChart.VaccinationsReactionsVisitChartDate1);
                dataRow["vaccinationsReactionsVisitChartDate2"] = FormatHelper.GetString(healthChart.VaccinationsReactionsVisitChartDate2);
                dataRow["vaccinationsReactionsVisitChartDate3"] = FormatHelper.GetString(healthChart.VaccinationsReactionsVisitChartDate3);
                dataRow["vaccinationsReactionsVisitChartDate4"] = FormatHelper.GetString(healthChart.VaccinationsReactionsVisitChartDate4);
                // From here each health-chart answer becomes a pair of cells. GetCheckYes and
                // GetCheckNo are called on the same value, so both cells of a pair are always
                // written and always reflect one source field.
                dataRow[MedicalExaminationFollowProgramZeroYes] = FormatHelper.GetCheckYes(healthChart.MedicalExaminationFollowProgramZero);
                dataRow[MedicalExaminationFollowProgramZeroNo] = FormatHelper.GetCheckNo(healthChart.MedicalExaminationFollowProgramZero);
                dataRow[MedicalExaminationFollowProgramDescriptionZero] = FormatHelper.GetString(healthChart.MedicalExaminationFollowProgramDescriptionZero);
                dataRow[MedicalExaminationFollowProgramFiveYes] = FormatHelper.GetCheckYes(healthChart.MedicalExaminationFollowProgramFive);
                dataRow[MedicalExaminationFollowProgramFiveNo] = FormatHelper.GetCheckNo(healthChart.MedicalExaminationFollowProgramFive);
                dataRow[MedicalExaminationFollowProgramDescriptionFive] = FormatHelper.GetString(healthChart.MedicalExaminationFollowProgramDescriptionFive);
                dataRow[MedicalExaminationFollowProgramTwelveYes] = FormatHelper.GetCheckYes(healthChart.MedicalExaminationFollowProgramTwelve);
                dataRow[MedicalExaminationFollowProgramTwelveNo] = FormatHelper.GetCheckNo(healthChart.MedicalExaminationFollowProgramTwelve);
                dataRow[MedicalExaminationFollowProgramDescriptionTwelve] = FormatHelper.GetString(healthChart.MedicalExaminationFollowProgramDescriptionTwelve);
                // This pair reads the same field that was rendered through GetStringYesNo into the
                // unsuffixed MedicalExaminationsMother8WeeksAfterBirth cell.
                dataRow[MedicalExaminationsMother8WeeksAfterBirthYes] = FormatHelper.GetCheckYes(healthChart.MedicalExaminationsMother8WeeksAfterBirth);
                dataRow[MedicalExaminationsMother8WeeksAfterBirthNo] = FormatHelper.GetCheckNo(healthChart.MedicalExaminationsMother8WeeksAfterBirth);
                dataRow[VaccinationsOthers] = FormatHelper.GetString(healthChart.VaccinationsOthers);
                // PKU and hearing are single check cells, so they use GetCheckMark instead of a
                // Yes/No pair.
                dataRow[MedicalExaminationPKU] = FormatHelper.GetCheckMark(healthChart.MedicalExaminationPKU);
                dataRow[MedicalExaminationHearing] = FormatHelper.GetCheckMark(healthChart.MedicalExaminationHearing);
                // Disabilities are written in the order Child, Mother, Father, Siblings, each
                // through the stages Zero, Five, PreSchool and PostSchool. Each step writes a Yes
                // cell, a No cell and a Reason formatted with GetString.
                dataRow[DisabilitiesAndMalformationChildZeroYes] = FormatHelper.GetCheckYes(healthChart.DisabilitiesAndMalformationChildZero);
                dataRow[DisabilitiesAndMalformationChildZeroNo] = FormatHelper.GetCheckNo(healthChart.DisabilitiesAndMalformationChildZero);
                dataRow[DisabilitiesAndMalformationReasonChildZero] = FormatHelper.GetString(healthChart.DisabilitiesAndMalformationReasonChildZero);
                dataRow[DisabilitiesAndMalformationChildFiveYes] = FormatHelper.GetCheckYes(healthChart.DisabilitiesAndMalformationChildFive);
                dataRow[DisabilitiesAndMalformationChildFiveNo] = FormatHelper.GetCheckNo(healthChart.DisabilitiesAndMalformationChildFive);
                dataRow[DisabilitiesAndMalformationReasonChildFive] = FormatHelper.GetString(healthChart.DisabilitiesAndMalformationReasonChildFive);
                dataRow[DisabilitiesAndMalformationChildPreSchoolYes] = FormatHelper.GetCheckYes(healthChart.DisabilitiesAndMalformationChildPreSchool);
                dataRow[DisabilitiesAndMalformationChildPreSchoolNo] = FormatHelper.GetCheckNo(healthChart.DisabilitiesAndMalformationChildPreSchool);
                dataRow[DisabilitiesAndMalformationReasonChildPreSchool] = FormatHelper.GetString(healthChart.DisabilitiesAndMalformationReasonChildPreSchool);
                dataRow[DisabilitiesAndMalformationChildPostSchoolYes] = FormatHelper.GetCheckYes(healthChart.DisabilitiesAndMalformationChildPostSchool);
                dataRow[DisabilitiesAndMalformationChildPostSchoolNo] = FormatHelper.GetCheckNo(healthChart.DisabilitiesAndMalformationChildPostSchool);
                dataRow[DisabilitiesAndMalformationReasonChildPostSchool] = FormatHelper.GetString(healthChart.DisabilitiesAndMalformationReasonChildPostSchool);
                dataRow[DisabilitiesAndMalformationMotherZeroYes] = FormatHelper.GetCheckYes(healthChart.DisabilitiesAndMalformationMotherZero);
                dataRow[DisabilitiesAndMalformationMotherZeroNo] = FormatHelper.GetCheckNo(healthChart.DisabilitiesAndMalformationMotherZero);
                dataRow[DisabilitiesAndMalformationReasonMotherZero] = FormatHelper.GetString(healthChart.DisabilitiesAndMalformationReasonMotherZero);
                dataRow[DisabilitiesAndMalformationMotherFiveYes] = FormatHelper.GetCheckYes(healthChart.DisabilitiesAndMalformationMotherFive);
                dataRow[DisabilitiesAndMalformationMotherFiveNo] = FormatHelper.GetCheckNo(healthChart.DisabilitiesAndMalformationMotherFive);
                dataRow[DisabilitiesAndMalformationReasonMotherFive] = FormatHelper.GetString(healthChart.DisabilitiesAndMalformationReasonMotherFive);
                dataRow[DisabilitiesAndMalformationMotherPreSchoolYes] = FormatHelper.GetCheckYes(healthChart.DisabilitiesAndMalformationMotherPreSchool);
                dataRow[DisabilitiesAndMalformationMotherPreSchoolNo] = FormatHelper.GetCheckNo(healthChart.DisabilitiesAndMalformationMotherPreSchool);
                dataRow[DisabilitiesAndMalformationReasonMotherPreSchool] = FormatHelper.GetString(healthChart.DisabilitiesAndMalformationReasonMotherPreSchool);
                dataRow[DisabilitiesAndMalformationMotherPostSchoolYes] = FormatHelper.GetCheckYes(healthChart.DisabilitiesAndMalformationMotherPostSchool);
                dataRow[DisabilitiesAndMalformationMotherPostSchoolNo] = FormatHelper.GetCheckNo(healthChart.DisabilitiesAndMalformationMotherPostSchool);
                dataRow[DisabilitiesAndMalformationReasonMotherPostSchool] = FormatHelper.GetString(healthChart.DisabilitiesAndMalformationReasonMotherPostSchool);
                dataRow[DisabilitiesAndMalformationFatherZeroYes] = FormatHelper.GetCheckYes(healthChart.DisabilitiesAndMalformationFatherZero);
                dataRow[DisabilitiesAndMalformationFatherZeroNo] = FormatHelper.GetCheckNo(healthChart.DisabilitiesAndMalformationFatherZero);
                dataRow[DisabilitiesAndMalformationReasonFatherZero] = FormatHelper.GetString(healthChart.DisabilitiesAndMalformationReasonFatherZero);
                dataRow[DisabilitiesAndMalformationFatherFiveYes] = FormatHelper.GetCheckYes(healthChart.DisabilitiesAndMalformationFatherFive);
                dataRow[DisabilitiesAndMalformationFatherFiveNo] = FormatHelper.GetCheckNo(healthChart.DisabilitiesAndMalformationFatherFive);
                dataRow[DisabilitiesAndMalformationReasonFatherFive] = FormatHelper.GetString(healthChart.DisabilitiesAndMalformationReasonFatherFive);
                dataRow[DisabilitiesAndMalformationFatherPreSchoolYes] = FormatHelper.GetCheckYes(healthChart.DisabilitiesAndMalformationFatherPreSchool);
                dataRow[DisabilitiesAndMalformationFatherPreSchoolNo] = FormatHelper.GetCheckNo(healthChart.DisabilitiesAndMalformationFatherPreSchool);
                dataRow[DisabilitiesAndMalformationReasonFatherPreSchool] = FormatHelper.GetString(healthChart.DisabilitiesAndMalformationReasonFatherPreSchool);
                dataRow[DisabilitiesAndMalformationFatherPostSchoolYes] = FormatHelper.GetCheckYes(healthChart.DisabilitiesAndMalformationFatherPostSchool);
                dataRow[DisabilitiesAndMalformationFatherPostSchoolNo] = FormatHelper.GetCheckNo(healthChart.DisabilitiesAndMalformationFatherPostSchool);
                dataRow[DisabilitiesAndMalformationReasonFatherPostSchool] = FormatHelper.GetString(healthChart.DisabilitiesAndMalformationReasonFatherPostSchool);
                dataRow[DisabilitiesAndMalformationSiblingsZeroYes] = FormatHelper.GetCheckYes(healthChart.DisabilitiesAndMalformationSiblingsZero);
                dataRow[DisabilitiesAndMalformationSiblingsZeroNo] = FormatHelper.GetCheckNo(healthChart.DisabilitiesAndMalformationSiblingsZero);
                dataRow[DisabilitiesAndMalformationReasonSiblingsZero] = FormatHelper.GetString(healthChart.DisabilitiesAndMalformationReasonSiblingsZero);
                dataRow[DisabilitiesAndMalformationSiblingsFiveYes] = FormatHelper.GetCheckYes(healthChart.DisabilitiesAndMalformationSiblingsFive);
                dataRow[DisabilitiesAndMalformationSiblingsFiveNo] = FormatHelper.GetCheckNo(healthChart.DisabilitiesAndMalformationSiblingsFive);
                dataRow[DisabilitiesAndMalformationReasonSiblingsFive] = FormatHelper.GetString(healthChart.DisabilitiesAndMalformationReasonSiblingsFive);
                dataRow[DisabilitiesAndMalformationSiblingsPreSchoolYes] = FormatHelper.GetCheckYes(healthChart.DisabilitiesAndMalformationSiblingsPreSchool);
                dataRow[DisabilitiesAndMalformationSiblingsPreSchoolNo] = FormatHelper.GetCheckNo(healthChart.DisabilitiesAndMalformationSiblingsPreSchool);
                dataRow[DisabilitiesAndMalformationReasonSiblingsPreSchool] = FormatHelper.GetString(healthChart.DisabilitiesAndMalformationReasonSiblingsPreSchool);
                dataRow[DisabilitiesAndMalformationSiblingsPostSchoolYes] = FormatHelper.GetCheckYes(healthChart.DisabilitiesAndMalformationSiblingsPostSchool);
                dataRow[DisabilitiesAndMalformationSiblingsPostSchoolNo] = FormatHelper.GetCheckNo(healthChart.DisabilitiesAndMalformationSiblingsPostSchool);
                dataRow[DisabilitiesAndMalformationReasonSiblingsPostSchool] = FormatHelper.GetString(healthChart.DisabilitiesAndMalformationReasonSiblingsPostSchool);
                // Allergies from the health chart follow the same subject and stage order as
                // disabilities, with a description in place of the reason.
                dataRow[AllergiesChildZeroYes] = FormatHelper.GetCheckYes(healthChart.AllergiesChildZero);
                dataRow[AllergiesChildZeroNo] = FormatHelper.GetCheckNo(healthChart.AllergiesChildZero);
                dataRow[AllergiesDescriptionChildZero] = FormatHelper.GetString(healthChart.AllergiesDescriptionChildZero);
                dataRow[AllergiesChildFiveYes] = FormatHelper.GetCheckYes(healthChart.AllergiesChildFive);
                dataRow[AllergiesChildFiveNo] = FormatHelper.GetCheckNo(healthChart.AllergiesChildFive);
                dataRow[AllergiesDescriptionChildFive] = FormatHelper.GetString(healthChart.AllergiesDescriptionChildFive);
                dataRow[AllergiesChildPreSchoolYes] = FormatHelper.GetCheckYes(healthChart.AllergiesChildPreSchool);
                dataRow[AllergiesChildPreSchoolNo] = FormatHelper.GetCheckNo(healthChart.AllergiesChildPreSchool);
                dataRow[AllergiesDescriptionChildPreSchool] = FormatHelper.GetString(healthChart.AllergiesDescriptionChildPreSchool);
                dataRow[AllergiesChildPostSchoolYes] = FormatHelper.GetCheckYes(healthChart.AllergiesChildPostSchool);
                dataRow[AllergiesChildPostSchoolNo] = FormatHelper.GetCheckNo(healthChart.AllergiesChildPostSchool);
                dataRow[AllergiesDescriptionChildPostSchool] = FormatHelper.GetString(healthChart.AllergiesDescriptionChildPostSchool);
                dataRow[AllergiesMotherZeroYes] = FormatHelper.GetCheckYes(healthChart.AllergiesMotherZero);
                dataRow[AllergiesMotherZeroNo] = FormatHelper.GetCheckNo(healthChart.AllergiesMotherZero);
                dataRow[AllergiesDescriptionMotherZero] = FormatHelper.GetString(healthChart.AllergiesDescriptionMotherZero);
                dataRow[AllergiesMotherFiveYes] = FormatHelper.GetCheckYes(healthChart.AllergiesMotherFive);
                dataRow[AllergiesMotherFiveNo] = FormatHelper.GetCheckNo(healthChart.AllergiesMotherFive);
                dataRow[AllergiesDescriptionMotherFive] = FormatHelper.GetString(healthChart.AllergiesDescriptionMotherFive);
                dataRow[AllergiesMotherPreSchoolYes] = FormatHelper.GetCheckYes(healthChart.AllergiesMotherPreSchool);
                dataRow[AllergiesMotherPreSchoolNo] = FormatHelper.GetCheckNo(healthChart.AllergiesMotherPreSchool);
                dataRow[AllergiesDescriptionMotherPreSchool] = FormatHelper.GetString(healthChart.AllergiesDescriptionMotherPreSchool);
                dataRow[AllergiesMotherPostSchoolYes] = FormatHelper.GetCheckYes(healthChart.AllergiesMotherPostSchool);
                dataRow[AllergiesMotherPostSchoolNo] = FormatHelper.GetCheckNo(healthChart.AllergiesMotherPostSchool);
                dataRow[AllergiesDescriptionMotherPostSchool] = FormatHelper.GetString(healthChart.AllergiesDescriptionMotherPostSchool);
                dataRow[AllergiesFatherZeroYes] = FormatHelper.GetCheckYes(healthChart.AllergiesFatherZero);
                dataRow[AllergiesFatherZeroNo] = FormatHelper.GetCheckNo(healthChart.AllergiesFatherZero);
                dataRow[AllergiesDescriptionFatherZero] = FormatHelper.GetString(healthChart.AllergiesDescriptionFatherZero);
                dataRow[AllergiesFatherFiveYes] = FormatHelper.GetCheckYes(healthChart.AllergiesFatherFive);
                dataRow[AllergiesFatherFiveNo] = FormatHelper.GetCheckNo(healthChart.AllergiesFatherFive);
                dataRow[AllergiesDescriptionFatherFive] = FormatHelper.GetString(healthChart.AllergiesDescriptionFatherFive);
                dataRow[AllergiesFatherPreSchoolYes] = FormatHelper.GetCheckYes(healthChart.AllergiesFatherPreSchool);
                dataRow[AllergiesFatherPreSchoolNo] = FormatHelper.GetCheckNo(healthChart.AllergiesFatherPreSchool);
                dataRow[AllergiesDescriptionFatherPreSchool] = FormatHelper.GetString(healthChart.AllergiesDescriptionFatherPreSchool);
                dataRow[AllergiesFatherPostSchoolYes] = FormatHelper.GetCheckYes(healthChart.AllergiesFatherPostSchool);
                dataRow[AllergiesFatherPostSchoolNo] = FormatHelper.GetCheckNo(healthChart.AllergiesFatherPostSchool);
                dataRow[AllergiesDescriptionFatherPostSchool] = FormatHelper.GetString(healthChart.AllergiesDescriptionFatherPostSchool);
                dataRow[AllergiesSiblingsZeroYes] = FormatHelper.GetCheckYes(healthChart.AllergiesSiblingsZero);
                dataRow[AllergiesSiblingsZeroNo] = FormatHelper.GetCheckNo(healthChart.AllergiesSiblingsZero);
                dataRow[AllergiesDescriptionSiblingsZero] = FormatHelper.GetString(healthChart.AllergiesDescriptionSiblingsZero);
                dataRow[AllergiesSiblingsFiveYes] = FormatHelper.GetCheckYes(healthChart.AllergiesSiblingsFive);
                dataRow[AllergiesSiblingsFiveNo] = FormatHelper.GetCheckNo(healthChart.AllergiesSiblingsFive);
                dataRow[AllergiesDescriptionSiblingsFive] = FormatHelper.GetString(healthChart.AllergiesDescriptionSiblingsFive);
                dataRow[AllergiesSiblingsPreSchoolYes] = FormatHelper.GetCheckYes(healthChart.AllergiesSiblingsPreSchool);
                dataRow[AllergiesSiblingsPreSchoolNo] = FormatHelper.GetCheckNo(healthChart.AllergiesSiblingsPreSchool);
                dataRow[AllergiesDescriptionSiblingsPreSchool] = FormatHelper.GetString(healthChart.AllergiesDescriptionSiblingsPreSchool);
                dataRow[AllergiesSiblingsPostSchoolYes] = FormatHelper.GetCheckYes(healthChart.AllergiesSiblingsPostSchool);
                dataRow[AllergiesSiblingsPostSchoolNo] = FormatHelper.GetCheckNo(healthChart.AllergiesSiblingsPostSchool);
                dataRow[AllergiesDescriptionSiblingsPostSchool] = FormatHelper.GetString(healthChart.AllergiesDescriptionSiblingsPostSchool);
                // Child medicine is a Yes/No pair plus a description from the health chart.
                dataRow[ChildMedicineYes] = FormatHelper.GetCheckYes(healthChart.ChildMedicine);
                dataRow[ChildMedicineNo] = FormatHelper.GetCheckNo(healthChart.ChildMedicine);
                dataRow[ChildMedicineDescription] = FormatHelper.GetString(healthChart.ChildMedicineDescription);
                // The three hospitalisation fields are single check marks.
                dataRow[HospitalizedMaternityHall] = FormatHelper.GetCheckMark(healthChart.HospitalizedMaternityHall);
                dataRow[HospitalizedNeonatal] = FormatHelper.GetCheckMark(healthChart.HospitalizedNeonatal);
                dataRow[HospitalizedWithinTwoWeeks] = FormatHelper.GetCheckMark(healthChart.HospitalizedWithinTwoWeeks);
            }

            // These allergy cells come from the detail record and are written whether or not a
            // health chart exists, unlike the stage-suffixed Allergies cells above.
            dataRow["allergiesMother"] = FormatHelper.GetString(childDetailsObject.AllergiesMother);
            dataRow["allergiesMotherDescription"] = childDetailsObject.AllergiesMotherDescription;
            dataRow["allergiesFather"] = FormatHelper.GetString(childDetailsObject.AllergiesFather);
            dataRow["allergiesFatherDescription"] = childDetailsObject.AllergiesFatherDescription;
            dataRow["allergiesSiblings"] = FormatHelper.GetString(childDetailsObject.AllergiesSiblings);
            dataRow["allergiesSiblingsDescription"] = childDetailsObject.AllergiesSiblingsDescription;

            // GetDietSchema follows the same course-and-header path as GetHealthChart, but through
            // the diet business manager. A null result skips every breastfeeding, MME, vitamins
            // and iron cell.
            var dietSchema = GetDietSchema(childObject);
            if (dietSchema != null)
            {
                // Tristate answers go through GetStringFromTristate, and each paired Text cell is
                // copied raw.
                dataRow["motherWantsToBreastFeed"] = FormatHelper.GetStringFromTristate(dietSchema.MotherWantsToBreastFeed);
                dataRow["motherWantsToBreastFeedText"] = dietSchema.MotherWantsToBreastFeedText;
                dataRow["experienceWithBreastFeeding"] = FormatHelper.GetStringFromTristate(dietSchema.ExperienceWithBreastFeeding);
                dataRow["experienceWithBreastFeedingText"] = dietSchema.ExperienceWithBreastFeedingText;
                dataRow["putToBreastWithingTwoHours"] = FormatHelper.GetStringFromTristate(dietSchema.PutToBreastWithingTwoHours);
                dataRow["putToBreastWithingTwoHoursText"] = dietSchema.PutToBreastWithingTwoHoursText;
                dataRow["difficultiesWithBreastfeeding"] = FormatHelper.GetStringFromTristate(dietSchema.DifficultiesWithBreastfeeding);
                dataRow["difficultiesWithBreastfeedingText"] = dietSchema.DifficultiesWithBreastfeedingText;
                dataRow["MMEDuringHospitilzation"] = FormatHelper.GetStringFromTristate(dietSchema.MMEDuringHospitilzation);
                dataRow["MMEDuringHospitilzationText"] = dietSchema.MMEDuringHospitilzationText;
                // MME months and weeks are numbers rendered through GetInt into string columns.
                dataRow["MMEMonths"] = FormatHelper.GetInt(dietSchema.MMEMonths);
                dataRow["MMEWeeks"] = FormatHelper.GetInt(dietSchema.MMEWeeks);
                // The eight-month breastfeeding answer is the only diet field rendered as a Yes/No
                // check pair.
                dataRow[BreastfeedingAt8MonthsYes] = FormatHelper.GetCheckYes(dietSchema.BreastfeedingAt8Months);
                dataRow[BreastfeedingAt8MonthsNo] = FormatHelper.GetCheckNo(dietSchema.BreastfeedingAt8Months);
                dataRow["vitamins"] = FormatHelper.GetStringFromTristate(dietSchema.Vitamins);
                dataRow["vitaminsText"] = dietSchema.VitaminsText;
                dataRow["iron"] = FormatHelper.GetStringFromTristate(dietSchema.Iron);
                dataRow["ironText"] = dietSchema.IronText;
            }

            // Partner fields from the detail record are copied without formatting.
            dataRow["partnerPhysician"] = childDetailsObject.PartnerPhysician;
            dataRow["partnerCaseWorker"] = childDetailsObject.PartnerCaseWorker;
            dataRow["partnerInterpreter"] = childDetailsObject.PartnerInterpreter;
            dataRow["partnerOther1"] = childDetailsObject.PartnerOther1;
            dataRow["partnerOther2"] = childDetailsObject.PartnerOther2;
            dataRow["partnerOther3"] = childDetailsObject.PartnerOther3;
            dataRow["permissionToForwardToJointDatabase"] = FormatHelper.GetString(childDetailsObject.PermissionToForwardToJointDatabase);
            // PermissionToFowardToMunicipal holds a nullable county id, not a flag. Its Value is
            // looked up in the county manager and the county Name is printed, while a null id or
            // an unknown county both give an empty string.
            if (childDetailsObject.PermissionToFowardToMunicipal != null)
            {
                CountyObject countyObject = (CountyObject)DataManagerFactory.countyDataManager.GetObjectByID(childDetailsObject.PermissionToFowardToMunicipal.Value.ToString());
                if (countyObject != null)
                {
                    dataRow["permissionToFowardToMunicipal"] = countyObject.Name;
                } else
                {
                    dataRow["permissionToFowardToMunicipal"] = "";
                }
            } else
            {
                dataRow["permissionToFowardToMunicipal"] = "";
            }
            dataRow["permissionToForwardToOtherMunicipal"] = FormatHelper.GetString(childDetailsObject.PermissionToForwardToOtherMunicipal);
            dataRow["permissionToForwardImportJournal"] = "Ikke implementeret!";
            // The manual-editing permission is a formatted flag from the detail record.
            dataRow["isManualEditingAllowed"] = FormatHelper.GetString(childDetailsObject.IsManualEditingAllowed);
            // archived and passive come from childObject, not from the detail record.
            dataRow["archived"] = FormatHelper.GetString(childObject.Archived);
            dataRow[Passive] = FormatHelper.GetString(childObject.Passive);

            // Employment status is rendered as a Yes/No pair for each parent and stage, mother
            // first and then father.
            dataRow[EmploymentStatusMotherZeroYes] = FormatHelper.GetCheckYes(childDetailsObject.EmploymentStatusMotherZero);
            dataRow[EmploymentStatusMotherZeroNo] = FormatHelper.GetCheckNo(childDetailsObject.EmploymentStatusMotherZero);
            dataRow[EmploymentStatusMotherFiveYes] = FormatHelper.GetCheckYes(childDetailsObject.EmploymentStatusMotherFive);
            dataRow[EmploymentStatusMotherFiveNo] = FormatHelper.GetCheckNo(childDetailsObject.EmploymentStatusMotherFive);
            dataRow[EmploymentStatusMotherPreSchoolYes] = FormatHelper.GetCheckYes(childDetailsObject.EmploymentStatusMotherPreSchool);
            dataRow[EmploymentStatusMotherPreSchoolNo] = FormatHelper.GetCheckNo(childDetailsObject.EmploymentStatusMotherPreSchool);
            dataRow[EmploymentStatusMotherPostSchoolYes] = FormatHelper.GetCheckYes(childDetailsObject.EmploymentStatusMotherPostSchool);
            dataRow[EmploymentStatusMotherPostSchoolNo] = FormatHelper.GetCheckNo(childDetailsObject.EmploymentStatusMotherPostSchool);
            dataRow[EmploymentStatusFatherZeroYes] = FormatHelper.GetCheckYes(childDetailsObject.EmploymentStatusFatherZero);
            dataRow[EmploymentStatusFatherZeroNo] = FormatHelper.GetCheckNo(childDetailsObject.EmploymentStatusFatherZero);
            dataRow[EmploymentStatusFatherFiveYes] = FormatHelper.GetCheckYes(childDetailsObject.EmploymentStatusFatherFive);
            dataRow[EmploymentStatusFatherFiveNo] = FormatHelper.GetCheckNo(childDetailsObject.EmploymentStatusFatherFive);
            dataRow[EmploymentStatusFatherPreSchoolYes] = FormatHelper.GetCheckYes(childDetailsObject.EmploymentStatusFatherPreSchool);
            dataRow[EmploymentStatusFatherPreSchoolNo] = FormatHelper.GetCheckNo(childDetailsObject.EmploymentStatusFatherPreSchool);
            dataRow[EmploymentStatusFatherPostSchoolYes] = FormatHelper.GetCheckYes(childDetailsObject.EmploymentStatusFatherPostSchool);
            dataRow[EmploymentStatusFatherPostSchoolNo] = FormatHelper.GetCheckNo(childDetailsObject.EmploymentStatusFatherPostSchool);
            // After-school club attendance becomes a Yes/No pair, and the club name goes through
            // GetString.
            dataRow[AttendAfterSchoolClubYes] = FormatHelper.GetCheckYes(childDetailsObject.AttendAfterSchoolClub);
            dataRow[AttendAfterSchoolClubNo] = FormatHelper.GetCheckNo(childDetailsObject.AttendAfterSchoolClub);
            dataRow[AfterSchoolClubName] = FormatHelper.GetString(childDetailsObject.AfterSchoolClubName);
            // Living arrangements are rendered as Yes/No pairs, one arrangement at a time, each
            // through all four stages.
            dataRow[LivingWithBothParentsZeroYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithBothParentsZero);
            dataRow[LivingWithBothParentsZeroNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithBothParentsZero);
            dataRow[LivingWithBothParentsFiveYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithBothParentsFive);
            dataRow[LivingWithBothParentsFiveNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithBothParentsFive);
            dataRow[LivingWithBothParentsPreSchoolYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithBothParentsPreSchool);
            dataRow[LivingWithBothParentsPreSchoolNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithBothParentsPreSchool);
            dataRow[LivingWithBothParentsPostSchoolYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithBothParentsPostSchool);
            dataRow[LivingWithBothParentsPostSchoolNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithBothParentsPostSchool);
            dataRow[LivingWithMotherZeroYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithMotherZero);
            dataRow[LivingWithMotherZeroNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithMotherZero);
            dataRow[LivingWithMotherFiveYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithMotherFive);
            dataRow[LivingWithMotherFiveNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithMotherFive);
            dataRow[LivingWithMotherPreSchoolYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithMotherPreSchool);
            dataRow[LivingWithMotherPreSchoolNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithMotherPreSchool);
            dataRow[LivingWithMotherPostSchoolYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithMotherPostSchool);
            dataRow[LivingWithMotherPostSchoolNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithMotherPostSchool);
            dataRow[LivingWithFatherZeroYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithFatherZero);
            dataRow[LivingWithFatherZeroNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithFatherZero);
            dataRow[LivingWithFatherFiveYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithFatherFive);
            dataRow[LivingWithFatherFiveNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithFatherFive);
            dataRow[LivingWithFatherPreSchoolYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithFatherPreSchool);
            dataRow[LivingWithFatherPreSchoolNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithFatherPreSchool);
            dataRow[LivingWithFatherPostSchoolYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithFatherPostSchool);
            dataRow[LivingWithFatherPostSchoolNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithFatherPostSchool);
            dataRow[LivingWithBothParentsPartTimeZeroYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithBothParentsPartTimeZero);
            dataRow[LivingWithBothParentsPartTimeZeroNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithBothParentsPartTimeZero);
            dataRow[LivingWithBothParentsPartTimeFiveYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithBothParentsPartTimeFive);
            dataRow[LivingWithBothParentsPartTimeFiveNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithBothParentsPartTimeFive);
            dataRow[LivingWithBothParentsPartTimePreSchoolYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithBothParentsPartTimePreSchool);
            dataRow[LivingWithBothParentsPartTimePreSchoolNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithBothParentsPartTimePreSchool);
            dataRow[LivingWithBothParentsPartTimePostSchoolYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithBothParentsPartTimePostSchool);
            dataRow[LivingWithBothParentsPartTimePostSchoolNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithBothParentsPartTimePostSchool);
            dataRow[LivingWithOthersZeroYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithOthersZero);
            dataRow[LivingWithOthersZeroNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithOthersZero);
            dataRow[LivingWithOthersFiveYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithOthersFive);
            dataRow[LivingWithOthersFiveNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithOthersFive);
            dataRow[LivingWithOthersPreSchoolYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithOthersPreSchool);
            dataRow[LivingWithOthersPreSchoolNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithOthersPreSchool);
            dataRow[LivingWithOthersPostSchoolYes] = FormatHelper.GetCheckYes(childDetailsObject.LivingWithOthersPostSchool);
            dataRow[LivingWithOthersPostSchoolNo] = FormatHelper.GetCheckNo(childDetailsObject.LivingWithOthersPostSchool);
            // The LivingWithOthers descriptions go through GetString, one per stage.
            dataRow[LivingWithOthersDescriptionZero] = FormatHelper.GetString(childDetailsObject.LivingWithOthersDescriptionZero);
            dataRow[LivingWithOthersDescriptionFive] = FormatHelper.GetString(childDetailsObject.LivingWithOthersDescriptionFive);
            dataRow[LivingWithOthersDescriptionPreSchool] = FormatHelper.GetString(childDetailsObject.LivingWithOthersDescriptionPreSchool);
            dataRow[LivingWithOthersDescriptionPostSchool] = FormatHelper.GetString(childDetailsObject.LivingWithOthersDescriptionPostSchool);
            // The ChildOfDifferentMarriage flags already rendered as text above are rendered again
            // here as Yes/No check pairs.
            dataRow[ChildOfDifferentMarriageZeroYes] = FormatHelper.GetCheckYes(childDetailsObject.ChildOfDifferentMarriageZero);
            dataRow[ChildOfDifferentMarriageZeroNo] = FormatHelper.GetCheckNo(childDetailsObject.ChildOfDifferentMarriageZero);
            dataRow[ChildOfDifferentMarriageFiveYes] = FormatHelper.GetCheckYes(childDetailsObject.ChildOfDifferentMarriageFive);
            dataRow[ChildOfDifferentMarriageFiveNo] = FormatHelper.GetCheckNo(childDetailsObject.ChildOfDifferentMarriageFive);
            dataRow[ChildOfDifferentMarriagePreSchoolYes] = FormatHelper.GetCheckYes(childDetailsObject.ChildOfDifferentMarriagePreSchool);
            dataRow[ChildOfDifferentMarriagePreSchoolNo] = FormatHelper.GetCheckNo(childDetailsObject.ChildOfDifferentMarriagePreSchool);
            dataRow[ChildOfDifferentMarriagePostSchoolYes] = FormatHelper.GetCheckYes(childDetailsObject.ChildOfDifferentMarriagePostSchool);
            dataRow[ChildOfDifferentMarriagePostSchoolNo] = FormatHelper.GetCheckNo(childDetailsObject.ChildOfDifferentMarriagePostSchool);
            // Parental authority for each stage is reduced to at most one mark, with null treated
            // as false. Mother and father both true marks Both; mother true with father false or
            // null marks Mother; mother false or null with father true marks Father; otherwise
            // nothing is marked. For example, AuthorityMotherZero = true with AuthorityFatherZero
            // = null sets only AuthorityZeroMother to "X".
            if (childDetailsObject.AuthorityMotherZero != null && childDetailsObject.AuthorityMotherZero == true && childDetailsObject.AuthorityFatherZero != null && childDetailsObject.AuthorityFatherZero == true)
            {
                dataRow[AuthorityZeroBoth] = "X";
            }
            else if (childDetailsObject.AuthorityMotherZero != null && childDetailsObject.AuthorityMotherZero == true && (childDetailsObject.AuthorityFatherZero == null || childDetailsObject.AuthorityFatherZero == false))
            {
                dataRow[AuthorityZeroMother] = "X";
            }
            else if ((childDetailsObject.AuthorityMotherZero == null || childDetailsObject.AuthorityMotherZero == false) && childDetailsObject.AuthorityFatherZero != null && childDetailsObject.AuthorityFatherZero == true)
            {
                dataRow[AuthorityZeroFather] = "X";
            }
            // Each stage is decided from its own pair of flags, independently of the other stages.
            // A child can therefore be marked Both at Zero and Mother at Five.
            if (childDetailsObject.AuthorityMotherFive != null && childDetailsObject.AuthorityMotherFive == true && childDetailsObject.AuthorityFatherFive != null && childDetailsObject.AuthorityFatherFive == true)
            {
                dataRow[AuthorityFiveBoth] = "X";
            }
            else if (childDetailsObject.AuthorityMotherFive != null && childDetailsObject.AuthorityMotherFive == true && (childDetailsObject.AuthorityFatherFive == null || childDetailsObject.AuthorityFatherFive == false))
            {
                dataRow[AuthorityFiveMother] = "X";
            }
            else if ((childDetailsObject.AuthorityMotherFive == null || childDetailsObject.AuthorityMotherFive == false) && childDetailsObject.AuthorityFatherFive != null && childDetailsObject.AuthorityFatherFive == true)
            {
                dataRow[AuthorityFiveFather] = "X";
            }
            if (childDetailsObject.AuthorityMotherPreSchool != null && childDetailsObject.AuthorityMotherPreSchool == true && childDetailsObject.AuthorityFatherPreSchool != null && childDetailsObject.AuthorityFatherPreSchool == true)
            {
                dataRow[AuthorityPreSchoolBoth] = "X";
            }
            else if (childDetailsObject.AuthorityMotherPreSchool != null && childDetailsObject.AuthorityMotherPreSchool == true && (childDetailsObject.AuthorityFatherPreSchool == null || childDetailsObject.AuthorityFatherPreSchool == false))
            {
                dataRow[AuthorityPreSchoolMother] = "X";
            }
            else if ((childDetailsObject.AuthorityMotherPreSchool == null || childDetailsObject.AuthorityMotherPreSchool == false) && childDetailsObject.AuthorityFatherPreSchool != null && childDetailsObject.AuthorityFatherPreSchool == true)
            {
                dataRow[AuthorityPreSchoolFather] = "X";
            }
            // PostSchool completes the set. Authority is recorded for all four stages, unlike the
            // alcohol and other-abuse risk factors, which stop at PreSchool.
            if (childDetailsObject.AuthorityMotherPostSchool != null && childDetailsObject.AuthorityMotherPostSchool == true && childDetailsObject.AuthorityFatherPostSchool != null && childDetailsObject.AuthorityFatherPostSchool == true)
            {
                dataRow[AuthorityPostSchoolBoth] = "X";
            }
            else if (childDetailsObject.AuthorityMotherPostSchool != null && childDetailsObject.AuthorityMotherPostSchool == true && (childDetailsObject.AuthorityFatherPostSchool == null || childDetailsObject.AuthorityFatherPostSchool == false))
            {
                dataRow[AuthorityPostSchoolMother] = "X";
            }
            else if ((childDetailsObject.AuthorityMotherPostSchool == null || childDetailsObject.AuthorityMotherPostSchool == false) && childDetailsObject.AuthorityFatherPostSchool != null && childDetailsObject.AuthorityFatherPostSchool == true)
            {
                dataRow[AuthorityPostSchoolFather] = "X";
            }
            // Passive smoking for each stage marks exactly one of Yes, No or DontKnow with "X",
            // according to the choices value. A null value, or any other member such as
            // choices.other, marks none. For example, RiskFactorPassiveSmokingFive =
            // choices.dontknow sets only RiskFactorPassiveSmokingFiveDontKnow.
            if (childDetailsObject.RiskFactorPassiveSmokingZero != null && childDetailsObject.RiskFactorPassiveSmokingZero.Value == choices.yes)
            {
                dataRow[RiskFactorPassiveSmokingZeroYes] = "X";
            }
            else if (childDetailsObject.RiskFactorPassiveSmokingZero != null && childDetailsObject.RiskFactorPassiveSmokingZero.Value == choices.no)
            {
                dataRow[RiskFactorPassiveSmokingZeroNo] = "X";
            }
            else if (childDetailsObject.RiskFactorPassiveSmokingZero != null && childDetailsObject.RiskFactorPassiveSmokingZero.Value == choices.dontknow)
            {
                dataRow[RiskFactorPassiveSmokingZeroDontKnow] = "X";
            }
            if (childDetailsObject.RiskFactorPassiveSmokingFive != null && childDetailsObject.RiskFactorPassiveSmokingFive.Value == choices.yes)
            {
                dataRow[RiskFactorPassiveSmokingFiveYes] = "X";
            }
            else if (childDetailsObject.RiskFactorPassiveSmokingFive != null && childDetailsObject.RiskFactorPassiveSmokingFive.Value == choices.no)
            {
                dataRow[RiskFactorPassiveSmokingFiveNo] = "X";
            }
            else if (childDetailsObject.RiskFactorPassiveSmokingFive != null && childDetailsObject.RiskFactorPassiveSmokingFive.Value == choices.dontknow)
            {
                dataRow[RiskFactorPassiveSmokingFiveDontKnow] = "X";
            }
            if (childDetailsObject.RiskFactorPassiveSmokingPreSchool != null && childDetailsObject.RiskFactorPassiveSmokingPreSchool.Value == choices.yes)
            {
                dataRow[RiskFactorPassiveSmokingPreSchoolYes] = "X";
            }
            else if (childDetailsObject.RiskFactorPassiveSmokingPreSchool != null && childDetailsObject.RiskFactorPassiveSmokingPreSchool.Value == choices.no)
            {
                dataRow[RiskFactorPassiveSmokingPreSchoolNo] = "X";
            }
            else if (childDetailsObject.RiskFactorPassiveSmokingPreSchool != null && childDetailsObject.RiskFactorPassiveSmokingPreSchool.Value == choices.dontknow)
            {
                dataRow[RiskFactorPassiveSmokingPreSchoolDontKnow] = "X";
            }
            if (childDetailsObject.RiskFactorPassiveSmokingPostSchool != null && childDetailsObject.RiskFactorPassiveSmokingPostSchool.Value == choices.yes)
            {
                dataRow[RiskFactorPassiveSmokingPostSchoolYes] = "X";
            }
            else if (childDetailsObject.RiskFactorPassiveSmokingPostSchool != null && childDetailsObject.RiskFactorPassiveSmokingPostSchool.Value == choices.no)
            {
                dataRow[RiskFactorPassiveSmokingPostSchoolNo] = "X";
            }
            else if (childDetailsObject.RiskFactorPassiveSmokingPostSchool != null && childDetailsObject.RiskFactorPassiveSmokingPostSchool.Value == choices.dontknow)
            {
                dataRow[RiskFactorPassiveSmokingPostSchoolDontKnow] = "X";
            }
            // Network follows the same one-of-three marking, but choices.dontknow goes into the
            // column named Unknown. For example, NetworkPreSchool = choices.dontknow marks
            // NetworkPreSchoolUnknown.
            if (childDetailsObject.NetworkZero != null && childDetailsObject.NetworkZero.Value == choices.yes)
            {
                dataRow[NetworkZeroYes] = "X";
            }
            else if (childDetailsObject.NetworkZero != null && childDetailsObject.NetworkZero.Value == choices.no)
            {
                dataRow[NetworkZeroNo] = "X";
            }
            else if (childDetailsObject.NetworkZero != null && childDetailsObject.NetworkZero.Value == choices.dontknow)
            {
                dataRow[NetworkZeroUnknown] = "X";
            }
            if (childDetailsObject.NetworkFive != null && childDetailsObject.NetworkFive.Value == choices.yes)
            {
                dataRow[NetworkFiveYes] = "X";
            }
            else if (childDetailsObject.NetworkFive != null && childDetailsObject.NetworkFive.Value == choices.no)
            {
                dataRow[NetworkFiveNo] = "X";
            }
            else if (childDetailsObject.NetworkFive != null && childDetailsObject.NetworkFive.Value == choices.dontknow)
            {
                dataRow[NetworkFiveUnknown] = "X";
            }
            if (childDetailsObject.NetworkPreSchool != null && childDetailsObject.NetworkPreSchool.Value == choices.yes)
            {
                dataRow[NetworkPreSchoolYes] = "X";
            }
            else if (childDetailsObject.NetworkPreSchool != null && childDetailsObject.NetworkPreSchool.Value == choices.no)
            {
                dataRow[NetworkPreSchoolNo] = "X";
            }
            else if (childDetailsObject.NetworkPreSchool != null && childDetailsObject.NetworkPreSchool.Value == choices.dontknow)
            {
                dataRow[NetworkPreSchoolUnknown] = "X";
            }
            if (childDetailsObject.NetworkPostSchool != null && childDetailsObject.NetworkPostSchool.Value == choices.yes)
            {
                dataRow[NetworkPostSchoolYes] = "X";
            }
            else if (childDetailsObject.NetworkPostSchool != null && childDetailsObject.NetworkPostSchool.Value == choices.no)
            {
                dataRow[NetworkPostSchoolNo] = "X";
            }
            else if (childDetailsObject.NetworkPostSchool != null && childDetailsObject.NetworkPostSchool.Value == choices.dontknow)
            {
                dataRow[NetworkPostSchoolUnknown] = "X";
            }
            // Alcohol abuse is marked for the Zero, Five and PreSchool stages only, mother first,
            // using the same one-of-three rule. A null or unmatched value leaves all three cells
            // of that stage DBNull.
            if (childDetailsObject.RiskFactorAlcoholAbuseMotherZero != null && childDetailsObject.RiskFactorAlcoholAbuseMotherZero.Value == choices.yes)
            {
                dataRow[RiskFactorAlcoholAbuseMotherZeroYes] = "X";
            }
            else if (childDetailsObject.RiskFactorAlcoholAbuseMotherZero != null && childDetailsObject.RiskFactorAlcoholAbuseMotherZero.Value == choices.no)
            {
                dataRow[RiskFactorAlcoholAbuseMotherZeroNo] = "X";
            }
            else if (childDetailsObject.RiskFactorAlcoholAbuseMotherZero != null && childDetailsObject.RiskFactorAlcoholAbuseMotherZero.Value == choices.dontknow)
            {
                dataRow[RiskFactorAlcoholAbuseMotherZeroDontKnow] = "X";
            }
            if (childDetailsObject.RiskFactorAlcoholAbuseMotherFive != null && childDetailsObject.RiskFactorAlcoholAbuseMotherFive.Value == choices.yes)
            {
                dataRow[RiskFactorAlcoholAbuseMotherFiveYes] = "X";
            }
            else if (childDetailsObject.RiskFactorAlcoholAbuseMotherFive != null && childDetailsObject.RiskFactorAlcoholAbuseMotherFive.Value == choices.no)
            {
                dataRow[RiskFactorAlcoholAbuseMotherFiveNo] = "X";
            }
            else if (childDetailsObject.RiskFactorAlcoholAbuseMotherFive != null && childDetailsObject.RiskFactorAlcoholAbuseMotherFive.Value == choices.dontknow)
            {
                dataRow[RiskFactorAlcoholAbuseMotherFiveDontKnow] = "X";
            }
            if (childDetailsObject.RiskFactorAlcoholAbuseMotherPreSchool != null && childDetailsObject.RiskFactorAlcoholAbuseMotherPreSchool.Value == choices.yes)
            {
                dataRow[RiskFactorAlcoholAbuseMotherPreSchoolYes] = "X";
            }
            else if (childDetailsObject.RiskFactorAlcoholAbuseMotherPreSchool != null && childDetailsObject.RiskFactorAlcoholAbuseMotherPreSchool.Value == choices.no)
            {
                dataRow[RiskFactorAlcoholAbuseMotherPreSchoolNo] = "X";
            }
            else if (childDetailsObject.RiskFactorAlcoholAbuseMotherPreSchool != null && childDetailsObject.RiskFactorAlcoholAbuseMotherPreSchool.Value == choices.dontknow)
            {
                dataRow[RiskFactorAlcoholAbuseMotherPreSchoolDontKnow] = "X";
            }
            // The father's alcohol-abuse stages repeat the mother's branches, each writing into
            // the father's cells.
            if (childDetailsObject.RiskFactorAlcoholAbuseFatherZero != null && childDetailsObject.RiskFactorAlcoholAbuseFatherZero.Value == choices.yes)
            {
                dataRow[RiskFactorAlcoholAbuseFatherZeroYes] = "X";
            }
            else if (childDetailsObject.RiskFactorAlcoholAbuseFatherZero != null && childDetailsObject.RiskFactorAlcoholAbuseFatherZero.Value == choices.no)
            {
                dataRow[RiskFactorAlcoholAbuseFatherZeroNo] = "X";
            }
            else if (childDetailsObject.RiskFactorAlcoholAbuseFatherZero != null && childDetailsObject.RiskFactorAlcoholAbuseFatherZero.Value == choices.dontknow)
            {
                dataRow[RiskFactorAlcoholAbuseFatherZeroDontKnow] = "X";
            }
            if (childDetailsObject.RiskFactorAlcoholAbuseFatherFive != null && childDetailsObject.RiskFactorAlcoholAbuseFatherFive.Value == choices.yes)
            {
                dataRow[RiskFactorAlcoholAbuseFatherFiveYes] = "X";
            }
            else if (childDetailsObject.RiskFactorAlcoholAbuseFatherFive != null && childDetailsObject.RiskFactorAlcoholAbuseFatherFive.Value == choices.no)
            {
                dataRow[RiskFactorAlcoholAbuseFatherFiveNo] = "X";
            }
            else if (childDetailsObject.RiskFactorAlcoholAbuseFatherFive != null && childDetailsObject.RiskFactorAlcoholAbuseFatherFive.Value == choices.dontknow)
            {
                dataRow[RiskFactorAlcoholAbuseFatherFiveDontKnow] = "X";
            }
            if (childDetailsObject.RiskFactorAlcoholAbuseFatherPreSchool != null && childDetailsObject.RiskFactorAlcoholAbuseFatherPreSchool.Value == choices.yes)
            {
                dataRow[RiskFactorAlcoholAbuseFatherPreSchoolYes] = "X";
            }
            else if (childDetailsObject.RiskFactorAlcoholAbuseFatherPreSchool != null && childDetailsObject.RiskFactorAlcoholAbuseFatherPreSchool.Value == choices.no)
            {
                dataRow[RiskFactorAlcoholAbuseFatherPreSchoolNo] = "X";
            }
            else if (childDetailsObject.RiskFactorAlcoholAbuseFatherPreSchool != null && childDetailsObject.RiskFactorAlcoholAbuseFatherPreSchool.Value == choices.dontknow)
            {
                dataRow[RiskFactorAlcoholAbuseFatherPreSchoolDontKnow] = "X";
            }
            // Other abuse is rendered through GetCheckYes, GetCheckNo and GetCheckDontKnow instead
            // of explicit branches. All three cells of each stage are therefore always assigned,
            // and their content for each value is decided inside FormatHelper.
            dataRow[RiskFactorOtherAbuseMotherZeroYes] = FormatHelper.GetCheckYes(childDetailsObject.RiskFactorOtherAbuseMotherZero);
            dataRow[RiskFactorOtherAbuseMotherZeroNo] = FormatHelper.GetCheckNo(childDetailsObject.RiskFactorOtherAbuseMotherZero);
            dataRow[RiskFactorOtherAbuseMotherZeroDontKnow] = FormatHelper.GetCheckDontKnow(childDetailsObject.RiskFactorOtherAbuseMotherZero);
            dataRow[RiskFactorOtherAbuseMotherFiveYes] = FormatHelper.GetCheckYes(childDetailsObject.RiskFactorOtherAbuseMotherFive);
            dataRow[RiskFactorOtherAbuseMotherFiveNo] = FormatHelper.GetCheckNo(childDetailsObject.RiskFactorOtherAbuseMotherFive);
            dataRow[RiskFactorOtherAbuseMotherFiveDontKnow] = FormatHelper.GetCheckDontKnow(childDetailsObject.RiskFactorOtherAbuseMotherFive);
            dataRow[RiskFactorOtherAbuseMotherPreSchoolYes] = FormatHelper.GetCheckYes(childDetailsObject.RiskFactorOtherAbuseMotherPreSchool);
            dataRow[RiskFactorOtherAbuseMotherPreSchoolNo] = FormatHelper.GetCheckNo(childDetailsObject.RiskFactorOtherAbuseMotherPreSchool);
            dataRow[RiskFactorOtherAbuseMotherPreSchoolDontKnow] = FormatHelper.GetCheckDontKnow(childDetailsObject.RiskFactorOtherAbuseMotherPreSchool);
            dataRow[RiskFactorOtherAbuseFatherZeroYes] = FormatHelper.GetCheckYes(childDetailsObject.RiskFactorOtherAbuseFatherZero);
            dataRow[RiskFactorOtherAbuseFatherZeroNo] = FormatHelper.GetCheckNo(childDetailsObject.RiskFactorOtherAbuseFatherZero);
            dataRow[RiskFactorOtherAbuseFatherZeroDontKnow] = FormatHelper.GetCheckDontKnow(childDetailsObject.RiskFactorOtherAbuseFatherZero);
            dataRow[RiskFactorOtherAbuseFatherFiveYes] = FormatHelper.GetCheckYes(childDetailsObject.RiskFactorOtherAbuseFatherFive);
            dataRow[RiskFactorOtherAbuseFatherFiveNo] = FormatHelper.GetCheckNo(childDetailsObject.RiskFactorOtherAbuseFatherFive);
            dataRow[RiskFactorOtherAbuseFatherFiveDontKnow] = FormatHelper.GetCheckDontKnow(childDetailsObject.RiskFactorOtherAbuseFatherFive);
            dataRow[RiskFactorOtherAbuseFatherPreSchoolYes] = FormatHelper.GetCheckYes(childDetailsObject.RiskFactorOtherAbuseFatherPreSchool);
            dataRow[RiskFactorOtherAbuseFatherPreSchoolNo] = FormatHelper.GetCheckNo(childDetailsObject.RiskFactorOtherAbuseFatherPreSchool);
            dataRow[RiskFactorOtherAbuseFatherPreSchoolDontKnow] = FormatHelper.GetCheckDontKnow(childDetailsObject.RiskFactorOtherAbuseFatherPreSchool);
            // The row joins the table only here, after every cell is set. An exception thrown by
            // any lookup or cast above leaves the table without a partial row.
            Rows.Add(dataRow);
        }

        /// <summary>
        /// A static log4net logger named after the declaring type. The type is taken through
        /// reflection on the current method, so the logger name follows whichever class contains
        /// this line.
        /// </summary>
        static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        

        /// <summary>
        /// Returns the diet data object for the child, or null when the child has no active course
        /// or the first active course has no headers. Only courses[0] is considered, even if
        /// getActiveCourses returns several, and within that course the last element of getHeaders
        /// is used. The data object must be a non-null JournalSchemaDietDataObject, because it is
        /// cast directly and Header is assigned on it without a check.
        /// </summary>
        private static JournalSchemaDietDataObject GetDietSchema(ChildObject co)
        {
            // The business manager is built anew on each call from the child id and the two
            // journal managers held by DataManagerFactory, so no state is kept between calls.
            DietBusinessManager businessManager = new DietBusinessManager(co.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
            JournalSchemaCourseObject[] courses = businessManager.getActiveCourses();
            JournalSchemaDataHeaderObject header = null;
            // Returning early here is what lets GenerateRow skip the whole diet block with a
            // single null check.
            if (courses.Length == 0)
                return null;
            var headers = businessManager.getHeaders(courses[0]);
            if (headers.Length == 0)
                return null;
            // headers.Length - 1 picks the final element; for example, with three headers the one
            // at index 2 is used.
            header = headers[headers.Length - 1];
            var schemaDataObject = (JournalSchemaDietDataObject)businessManager.getDataObject(header);
            // The header is attached to the returned object so the data and its header travel
            // together. GenerateRow itself reads only the data fields.
            schemaDataObject.Header = header;
            return schemaDataObject;
        }

        /// <summary>
        /// Takes the same path as GetDietSchema but through HealthChartBusinessManager: first
        /// active course, last header, then the data object cast to
        /// JournalSchemaHealthChartDataObject with its Header set. It returns null when the course
        /// list or the header list is empty, which GenerateRow treats as no health chart.
        /// </summary>
        private static JournalSchemaHealthChartDataObject GetHealthChart(ChildObject co)
        {
            HealthChartBusinessManager businessManager = new HealthChartBusinessManager(co.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
            JournalSchemaCourseObject[] courses = businessManager.getActiveCourses();
            JournalSchemaDataHeaderObject header = null;
            if (courses.Length == 0)
                return null;
            // Only the first active course's headers are read. Headers of later courses in the
            // array are never consulted.
            var headers = businessManager.getHeaders(courses[0]);
            if (headers.Length == 0)
                return null;
            header = headers[headers.Length - 1];
            var healthChart = (JournalSchemaHealthChartDataObject)businessManager.getDataObject(header);
            // The cast result is used without a null check, so getDataObject must return an object
            // for any header this method reaches.
            healthChart.Header = header;
            return healthChart;
        }


        #region Constants

        /// <summary>
        /// Column names shared by the constructor and GenerateRow. Each value equals its constant's
        /// name, except Passive, whose value is the lowercase "passive". Changing a value renames
        /// the column for every reader that looks it up by name.
        /// </summary>
        const string childId = "childId";
        const string childCpr = "childCpr";
        /// <summary>
        /// The name columns keep capitalised names, unlike most inline literal columns, which start
        /// with a lowercase letter.
        /// </summary>
        const string FirstName = "FirstName";
        const string LastName = "LastName";
        /// <summary>
        /// NativeLanguage is written through FormatHelper.GetLanguage.
        /// </summary>
        const string NativeLanguage = "NativeLanguage";
        /// <summary>
        /// The constant is capitalised but its column name is lowercase "passive"; code reading the
        /// table must use the lowercase form.
        /// </summary>
        const string Passive = "passive";
        /// <summary>
        /// Employment status names follow Subject, Stage, Answer; for example,
        /// EmploymentStatusFatherPreSchoolNo is the father's PreSchool No cell.
        /// </summary>
        const string EmploymentStatusMotherZeroYes = "EmploymentStatusMotherZeroYes";
        const string EmploymentStatusMotherZeroNo = "EmploymentStatusMotherZeroNo";
        const string EmploymentStatusMotherFiveYes = "EmploymentStatusMotherFiveYes";
        const string EmploymentStatusMotherFiveNo = "EmploymentStatusMotherFiveNo";
        const string EmploymentStatusMotherPreSchoolYes = "EmploymentStatusMotherPreSchoolYes";
        const string EmploymentStatusMotherPreSchoolNo = "EmploymentStatusMotherPreSchoolNo";
        const string EmploymentStatusMotherPostSchoolYes = "EmploymentStatusMotherPostSchoolYes";
        const string EmploymentStatusMotherPostSchoolNo = "EmploymentStatusMotherPostSchoolNo";
        const string EmploymentStatusFatherZeroYes = "EmploymentStatusFatherZeroYes";
        const string EmploymentStatusFatherZeroNo = "EmploymentStatusFatherZeroNo";
        const string EmploymentStatusFatherFiveYes = "EmploymentStatusFatherFiveYes";
        const string EmploymentStatusFatherFiveNo = "EmploymentStatusFatherFiveNo";
        const string EmploymentStatusFatherPreSchoolYes = "EmploymentStatusFatherPreSchoolYes";
        const string EmploymentStatusFatherPreSchoolNo = "EmploymentStatusFatherPreSchoolNo";
        const string EmploymentStatusFatherPostSchoolYes = "EmploymentStatusFatherPostSchoolYes";
        const string EmploymentStatusFatherPostSchoolNo = "EmploymentStatusFatherPostSchoolNo";
        /// <summary>
        /// The after-school names cover one Yes/No pair and a text column, with no stage suffix.
        /// </summary>
        const string AttendAfterSchoolClubYes = "AttendAfterSchoolClubYes";
        const string AttendAfterSchoolClubNo = "AttendAfterSchoolClubNo";
        const string AfterSchoolClubName = "AfterSchoolClubName";
        /// <summary>
        /// Living-arrangement names follow Arrangement, Stage, Answer, across five arrangements and
        /// four stages.
        /// </summary>
        const string LivingWithBothParentsZeroYes = "LivingWithBothParentsZeroYes";
        const string LivingWithBothParentsZeroNo = "LivingWithBothParentsZeroNo";
        const string LivingWithBothParentsFiveYes = "LivingWithBothParentsFiveYes";
        const string LivingWithBothParentsFiveNo = "LivingWithBothParentsFiveNo";
        const string LivingWithBothParentsPreSchoolYes = "LivingWithBothParentsPreSchoolYes";
        const string LivingWithBothParentsPreSchoolNo = "LivingWithBothParentsPreSchoolNo";
        const string LivingWithBothParentsPostSchoolYes = "LivingWithBothParentsPostSchoolYes";
        const string LivingWithBothParentsPostSchoolNo = "LivingWithBothParentsPostSchoolNo";
        const string LivingWithMotherZeroYes = "LivingWithMotherZeroYes";
        const string LivingWithMotherZeroNo = "LivingWithMotherZeroNo";
        const string LivingWithMotherFiveYes = "LivingWithMotherFiveYes";
        const string LivingWithMotherFiveNo = "LivingWithMotherFiveNo";
        const string LivingWithMotherPreSchoolYes = "LivingWithMotherPreSchoolYes";
        const string LivingWithMotherPreSchoolNo = "LivingWithMotherPreSchoolNo";
        const string LivingWithMotherPostSchoolYes = "LivingWithMotherPostSchoolYes";
        const string LivingWithMotherPostSchoolNo = "LivingWithMotherPostSchoolNo";
        const string LivingWithFatherZeroYes = "LivingWithFatherZeroYes";
        const string LivingWithFatherZeroNo = "LivingWithFatherZeroNo";
        const string LivingWithFatherFiveYes = "LivingWithFatherFiveYes";
        const string LivingWithFatherFiveNo = "LivingWithFatherFiveNo";
        const string LivingWithFatherPreSchoolYes = "LivingWithFatherPreSchoolYes";
        const string LivingWithFatherPreSchoolNo = "LivingWithFatherPreSchoolNo";
        const string LivingWithFatherPostSchoolYes = "LivingWithFatherPostSchoolYes";
        const string LivingWithFatherPostSchoolNo = "LivingWithFatherPostSchoolNo";
        const string LivingWithBothParentsPartTimeZeroYes = "LivingWithBothParentsPartTimeZeroYes";
        const string LivingWithBothParentsPartTimeZeroNo = "LivingWithBothParentsPartTimeZeroNo";
        const string LivingWithBothParentsPartTimeFiveYes = "LivingWithBothParentsPartTimeFiveYes";
        const string LivingWithBothParentsPartTimeFiveNo = "LivingWithBothParentsPartTimeFiveNo";
        const string LivingWithBothParentsPartTimePreSchoolYes = "LivingWithBothParentsPartTimePreSchoolYes";
        const string LivingWithBothParentsPartTimePreSchoolNo = "LivingWithBothParentsPartTimePreSchoolNo";
        const string LivingWithBothParentsPartTimePostSchoolYes = "LivingWithBothParentsPartTimePostSchoolYes";
        const string LivingWithBothParentsPartTimePostSchoolNo = "LivingWithBothParentsPartTimePostSchoolNo";
        const string LivingWithOthersZeroYes = "LivingWithOthersZeroYes";
        const string LivingWithOthersZeroNo = "LivingWithOthersZeroNo";
        const string LivingWithOthersFiveYes = "LivingWithOthersFiveYes";
        const string LivingWithOthersFiveNo = "LivingWithOthersFiveNo";
        const string LivingWithOthersPreSchoolYes = "LivingWithOthersPreSchoolYes";
        const string LivingWithOthersPreSchoolNo = "LivingWithOthersPreSchoolNo";
        const string LivingWithOthersPostSchoolYes = "LivingWithOthersPostSchoolYes";
        const string LivingWithOthersPostSchoolNo = "LivingWithOthersPostSchoolNo";
        /// <summary>
        /// The description names put the stage last, with no answer suffix.
        /// </summary>
        const string LivingWithOthersDescriptionZero = "LivingWithOthersDescriptionZero";
        const string LivingWithOthersDescriptionFive = "LivingWithOthersDescriptionFive";
        const string LivingWithOthersDescriptionPreSchool = "LivingWithOthersDescriptionPreSchool";
        const string LivingWithOthersDescriptionPostSchool = "LivingWithOthersDescriptionPostSchool";
        /// <summary>
        /// The ChildOfDifferentMarriage check names use the same stage order as the lowercase text
        /// columns.
        /// </summary>
        const string ChildOfDifferentMarriageZeroYes = "ChildOfDifferentMarriageZeroYes";
        const string ChildOfDifferentMarriageZeroNo = "ChildOfDifferentMarriageZeroNo";
        const string ChildOfDifferentMarriageFiveYes = "ChildOfDifferentMarriageFiveYes";
        const string ChildOfDifferentMarriageFiveNo = "ChildOfDifferentMarriageFiveNo";
        const string ChildOfDifferentMarriagePreSchoolYes = "ChildOfDifferentMarriagePreSchoolYes";
        const string ChildOfDifferentMarriagePreSchoolNo = "ChildOfDifferentMarriagePreSchoolNo";
        const string ChildOfDifferentMarriagePostSchoolYes = "ChildOfDifferentMarriagePostSchoolYes";
        const string ChildOfDifferentMarriagePostSchoolNo = "ChildOfDifferentMarriagePostSchoolNo";
        /// <summary>
        /// Authority names put the stage before the parent, AuthorityStageParent, unlike most sets,
        /// where the subject comes first and the answer last.
        /// </summary>
        const string AuthorityZeroMother = "AuthorityZeroMother";
        const string AuthorityZeroFather = "AuthorityZeroFather";
        const string AuthorityZeroBoth = "AuthorityZeroBoth";
        const string AuthorityFiveMother = "AuthorityFiveMother";
        const string AuthorityFiveFather = "AuthorityFiveFather";
        const string AuthorityFiveBoth = "AuthorityFiveBoth";
        const string AuthorityPreSchoolMother = "AuthorityPreSchoolMother";
        const string AuthorityPreSchoolFather = "AuthorityPreSchoolFather";
        const string AuthorityPreSchoolBoth = "AuthorityPreSchoolBoth";
        const string AuthorityPostSchoolMother = "AuthorityPostSchoolMother";
        const string AuthorityPostSchoolFather = "AuthorityPostSchoolFather";
        const string AuthorityPostSchoolBoth = "AuthorityPostSchoolBoth";
        /// <summary>
        /// Passive smoking names end in Yes, No or DontKnow for each of the four stages.
        /// </summary>
        const string RiskFactorPassiveSmokingZeroYes = "RiskFactorPassiveSmokingZeroYes";
        const string RiskFactorPassiveSmokingZeroNo = "RiskFactorPassiveSmokingZeroNo";
        const string RiskFactorPassiveSmokingZeroDontKnow = "RiskFactorPassiveSmokingZeroDontKnow";
        const string RiskFactorPassiveSmokingFiveYes = "RiskFactorPassiveSmokingFiveYes";
        const string RiskFactorPassiveSmokingFiveNo = "RiskFactorPassiveSmokingFiveNo";
        const string RiskFactorPassiveSmokingFiveDontKnow = "RiskFactorPassiveSmokingFiveDontKnow";
        const string RiskFactorPassiveSmokingPreSchoolYes = "RiskFactorPassiveSmokingPreSchoolYes";
        const string RiskFactorPassiveSmokingPreSchoolNo = "RiskFactorPassiveSmokingPreSchoolNo";
        const string RiskFactorPassiveSmokingPreSchoolDontKnow = "RiskFactorPassiveSmokingPreSchoolDontKnow";
        const string RiskFactorPassiveSmokingPostSchoolYes = "RiskFactorPassiveSmokingPostSchoolYes";
        const string RiskFactorPassiveSmokingPostSchoolNo = "RiskFactorPassiveSmokingPostSchoolNo";
        const string RiskFactorPassiveSmokingPostSchoolDontKnow = "RiskFactorPassiveSmokingPostSchoolDontKnow";
        /// <summary>
        /// Network names end in Unknown where the other three-way sets use DontKnow.
        /// </summary>
        const string NetworkZeroYes = "NetworkZeroYes";
        const string NetworkZeroNo = "NetworkZeroNo";
        const string NetworkZeroUnknown = "NetworkZeroUnknown";
        const string NetworkFiveYes = "NetworkFiveYes";
        const string NetworkFiveNo = "NetworkFiveNo";
        const string NetworkFiveUnknown = "NetworkFiveUnknown";
        const string NetworkPreSchoolYes = "NetworkPreSchoolYes";
        const string NetworkPreSchoolNo = "NetworkPreSchoolNo";
        const string NetworkPreSchoolUnknown = "NetworkPreSchoolUnknown";
        const string NetworkPostSchoolYes = "NetworkPostSchoolYes";
        const string NetworkPostSchoolNo = "NetworkPostSchoolNo";
        const string NetworkPostSchoolUnknown = "NetworkPostSchoolUnknown";
        /// <summary>
        /// Alcohol-abuse names cover the stages Zero, Five and PreSchool for mother and father,
        /// with three answers each.
        /// </summary>
        const string RiskFactorAlcoholAbuseMotherZeroYes = "RiskFactorAlcoholAbuseMotherZeroYes";
        const string RiskFactorAlcoholAbuseMotherZeroNo = "RiskFactorAlcoholAbuseMotherZeroNo";
        const string RiskFactorAlcoholAbuseMotherZeroDontKnow = "RiskFactorAlcoholAbuseMotherZeroDontKnow";
        const string RiskFactorAlcoholAbuseMotherFiveYes = "RiskFactorAlcoholAbuseMotherFiveYes";
        const string RiskFactorAlcoholAbuseMotherFiveNo = "RiskFactorAlcoholAbuseMotherFiveNo";
        const string RiskFactorAlcoholAbuseMotherFiveDontKnow = "RiskFactorAlcoholAbuseMotherFiveDontKnow";
        const string RiskFactorAlcoholAbuseMotherPreSchoolYes = "RiskFactorAlcoholAbuseMotherPreSchoolYes";
        const string RiskFactorAlcoholAbuseMotherPreSchoolNo = "RiskFactorAlcoholAbuseMotherPreSchoolNo";
        const string RiskFactorAlcoholAbuseMotherPreSchoolDontKnow = "RiskFactorAlcoholAbuseMotherPreSchoolDontKnow";
        const string RiskFactorAlcoholAbuseFatherZeroYes = "RiskFactorAlcoholAbuseFatherZeroYes";
        const string RiskFactorAlcoholAbuseFatherZeroNo = "RiskFactorAlcoholAbuseFatherZeroNo";
        const string RiskFactorAlcoholAbuseFatherZeroDontKnow = "RiskFactorAlcoholAbuseFatherZeroDontKnow";
        const string RiskFactorAlcoholAbuseFatherFiveYes = "RiskFactorAlcoholAbuseFatherFiveYes";
        const string RiskFactorAlcoholAbuseFatherFiveNo = "RiskFactorAlcoholAbuseFatherFiveNo";
        const string RiskFactorAlcoholAbuseFatherFiveDontKnow = "RiskFactorAlcoholAbuseFatherFiveDontKnow";
        const string RiskFactorAlcoholAbuseFatherPreSchoolYes = "RiskFactorAlcoholAbuseFatherPreSchoolYes";
        const string RiskFactorAlcoholAbuseFatherPreSchoolNo = "RiskFactorAlcoholAbuseFatherPreSchoolNo";
        const string RiskFactorAlcoholAbuseFatherPreSchoolDontKnow = "RiskFactorAlcoholAbuseFatherPreSchoolDontKnow";
        /// <summary>
        /// Other-abuse names mirror the alcohol-abuse layout exactly.
        /// </summary>
        const string RiskFactorOtherAbuseMotherZeroYes = "RiskFactorOtherAbuseMotherZeroYes";
        const string RiskFactorOtherAbuseMotherZeroNo = "RiskFactorOtherAbuseMotherZeroNo";
        const string RiskFactorOtherAbuseMotherZeroDontKnow = "RiskFactorOtherAbuseMotherZeroDontKnow";
        const string RiskFactorOtherAbuseMotherFiveYes = "RiskFactorOtherAbuseMotherFiveYes";
        const string RiskFactorOtherAbuseMotherFiveNo = "RiskFactorOtherAbuseMotherFiveNo";
        const string RiskFactorOtherAbuseMotherFiveDontKnow = "RiskFactorOtherAbuseMotherFiveDontKnow";
        const string RiskFactorOtherAbuseMotherPreSchoolYes = "RiskFactorOtherAbuseMotherPreSchoolYes";
        const string RiskFactorOtherAbuseMotherPreSchoolNo = "RiskFactorOtherAbuseMotherPreSchoolNo";
        const string RiskFactorOtherAbuseMotherPreSchoolDontKnow = "RiskFactorOtherAbuseMotherPreSchoolDontKnow";
        const string RiskFactorOtherAbuseFatherZeroYes = "RiskFactorOtherAbuseFatherZeroYes";
        const string RiskFactorOtherAbuseFatherZeroNo = "RiskFactorOtherAbuseFatherZeroNo";
        const string RiskFactorOtherAbuseFatherZeroDontKnow = "RiskFactorOtherAbuseFatherZeroDontKnow";
        const string RiskFactorOtherAbuseFatherFiveYes = "RiskFactorOtherAbuseFatherFiveYes";
        const string RiskFactorOtherAbuseFatherFiveNo = "RiskFactorOtherAbuseFatherFiveNo";
        const string RiskFactorOtherAbuseFatherFiveDontKnow = "RiskFactorOtherAbuseFatherFiveDontKnow";
        const string RiskFactorOtherAbuseFatherPreSchoolYes = "RiskFactorOtherAbuseFatherPreSchoolYes";
        const string RiskFactorOtherAbuseFatherPreSchoolNo = "RiskFactorOtherAbuseFatherPreSchoolNo";
        const string RiskFactorOtherAbuseFatherPreSchoolDontKnow = "RiskFactorOtherAbuseFatherPreSchoolDontKnow";
        /// <summary>
        /// These breastfeeding names carry no stage suffix, because the value comes from a single
        /// diet-schema field.
        /// </summary>
        const string BreastfeedingAt8MonthsYes = "BreastfeedingAt8MonthsYes";
        const string BreastfeedingAt8MonthsNo = "BreastfeedingAt8MonthsNo";
        /// <summary>
        /// Follow-program names use Zero, Five and Twelve as stages, each with Yes, No and a
        /// description.
        /// </summary>
        const string MedicalExaminationFollowProgramZeroYes = "MedicalExaminationFollowProgramZeroYes";
        const string MedicalExaminationFollowProgramZeroNo = "MedicalExaminationFollowProgramZeroNo";
        const string MedicalExaminationFollowProgramDescriptionZero = "MedicalExaminationFollowProgramDescriptionZero";
        const string MedicalExaminationFollowProgramFiveYes = "MedicalExaminationFollowProgramFiveYes";
        const string MedicalExaminationFollowProgramFiveNo = "MedicalExaminationFollowProgramFiveNo";
        const string MedicalExaminationFollowProgramDescriptionFive = "MedicalExaminationFollowProgramDescriptionFive";
        const string MedicalExaminationFollowProgramTwelveYes = "MedicalExaminationFollowProgramTwelveYes";
        const string MedicalExaminationFollowProgramTwelveNo = "MedicalExaminationFollowProgramTwelveNo";
        const string MedicalExaminationFollowProgramDescriptionTwelve = "MedicalExaminationFollowProgramDescriptionTwelve";
        /// <summary>
        /// The mother's eight-week examination pair has no stage suffix.
        /// </summary>
        const string MedicalExaminationsMother8WeeksAfterBirthYes = "MedicalExaminationsMother8WeeksAfterBirthYes";
        const string MedicalExaminationsMother8WeeksAfterBirthNo = "MedicalExaminationsMother8WeeksAfterBirthNo";
        /// <summary>
        /// VaccinationsOthers holds text, while PKU and Hearing hold single check marks.
        /// </summary>
        const string VaccinationsOthers = "VaccinationsOthers";
        const string MedicalExaminationPKU = "MedicalExaminationPKU";
        const string MedicalExaminationHearing = "MedicalExaminationHearing";
        /// <summary>
        /// ChildMedicine has a Yes/No pair and a description, with no stage.
        /// </summary>
        const string ChildMedicineYes = "ChildMedicineYes";
        const string ChildMedicineNo = "ChildMedicineNo";
        const string ChildMedicineDescription = "ChildMedicineDescription";
        /// <summary>
        /// The hospitalisation names are single check cells, with no Yes/No split.
        /// </summary>
        const string HospitalizedMaternityHall = "HospitalizedMaternityHall";
        const string HospitalizedNeonatal = "HospitalizedNeonatal";
        const string HospitalizedWithinTwoWeeks = "HospitalizedWithinTwoWeeks";
        /// <summary>
        /// Disability names follow Subject, Stage, Answer, and the reason texts use
        /// DisabilitiesAndMalformationReason followed by Subject and Stage.
        /// </summary>
        const string DisabilitiesAndMalformationChildZeroYes = "DisabilitiesAndMalformationChildZeroYes";
        const string DisabilitiesAndMalformationChildZeroNo = "DisabilitiesAndMalformationChildZeroNo";
        const string DisabilitiesAndMalformationReasonChildZero = "DisabilitiesAndMalformationReasonChildZero";
        const string DisabilitiesAndMalformationChildFiveYes = "DisabilitiesAndMalformationChildFiveYes";
        const string DisabilitiesAndMalformationChildFiveNo = "DisabilitiesAndMalformationChildFiveNo";
        const string DisabilitiesAndMalformationReasonChildFive = "DisabilitiesAndMalformationReasonChildFive";
        const string DisabilitiesAndMalformationChildPreSchoolYes = "DisabilitiesAndMalformationChildPreSchoolYes";
        const string DisabilitiesAndMalformationChildPreSchoolNo = "DisabilitiesAndMalformationChildPreSchoolNo";
        const string DisabilitiesAndMalformationReasonChildPreSchool = "DisabilitiesAndMalformationReasonChildPreSchool";
        const string DisabilitiesAndMalformationChildPostSchoolYes = "DisabilitiesAndMalformationChildPostSchoolYes";
        const string DisabilitiesAndMalformationChildPostSchoolNo = "DisabilitiesAndMalformationChildPostSchoolNo";
        const string DisabilitiesAndMalformationReasonChildPostSchool = "DisabilitiesAndMalformationReasonChildPostSchool";
        const string DisabilitiesAndMalformationMotherZeroYes = "DisabilitiesAndMalformationMotherZeroYes";
        const string DisabilitiesAndMalformationMotherZeroNo = "DisabilitiesAndMalformationMotherZeroNo";
        const string DisabilitiesAndMalformationReasonMotherZero = "DisabilitiesAndMalformationReasonMotherZero";
        const string DisabilitiesAndMalformationMotherFiveYes = "DisabilitiesAndMalformationMotherFiveYes";
        const string DisabilitiesAndMalformationMotherFiveNo = "DisabilitiesAndMalformationMotherFiveNo";
        const string DisabilitiesAndMalformationReasonMotherFive = "DisabilitiesAndMalformationReasonMotherFive";
        const string DisabilitiesAndMalformationMotherPreSchoolYes = "DisabilitiesAndMalformationMotherPreSchoolYes";
        const string DisabilitiesAndMalformationMotherPreSchoolNo = "DisabilitiesAndMalformationMotherPreSchoolNo";
        const string DisabilitiesAndMalformationReasonMotherPreSchool = "DisabilitiesAndMalformationReasonMotherPreSchool";
        const string DisabilitiesAndMalformationMotherPostSchoolYes = "DisabilitiesAndMalformationMotherPostSchoolYes";
        const string DisabilitiesAndMalformationMotherPostSchoolNo = "DisabilitiesAndMalformationMotherPostSchoolNo";
        const string DisabilitiesAndMalformationReasonMotherPostSchool = "DisabilitiesAndMalformationReasonMotherPostSchool";
        const string DisabilitiesAndMalformationFatherZeroYes = "DisabilitiesAndMalformationFatherZeroYes";
        const string DisabilitiesAndMalformationFatherZeroNo = "DisabilitiesAndMalformationFatherZeroNo";
        const string DisabilitiesAndMalformationReasonFatherZero = "DisabilitiesAndMalformationReasonFatherZero";
        const string DisabilitiesAndMalformationFatherFiveYes = "DisabilitiesAndMalformationFatherFiveYes";
        const string DisabilitiesAndMalformationFatherFiveNo = "DisabilitiesAndMalformationFatherFiveNo";
        const string DisabilitiesAndMalformationReasonFatherFive = "DisabilitiesAndMalformationReasonFatherFive";
        const string DisabilitiesAndMalformationFatherPreSchoolYes = "DisabilitiesAndMalformationFatherPreSchoolYes";
        const string DisabilitiesAndMalformationFatherPreSchoolNo = "DisabilitiesAndMalformationFatherPreSchoolNo";
        const string DisabilitiesAndMalformationReasonFatherPreSchool = "DisabilitiesAndMalformationReasonFatherPreSchool";
        const string DisabilitiesAndMalformationFatherPostSchoolYes = "DisabilitiesAndMalformationFatherPostSchoolYes";
        const string DisabilitiesAndMalformationFatherPostSchoolNo = "DisabilitiesAndMalformationFatherPostSchoolNo";
        const string DisabilitiesAndMalformationReasonFatherPostSchool = "DisabilitiesAndMalformationReasonFatherPostSchool";
        const string DisabilitiesAndMalformationSiblingsZeroYes = "DisabilitiesAndMalformationSiblingsZeroYes";
        const string DisabilitiesAndMalformationSiblingsZeroNo = "DisabilitiesAndMalformationSiblingsZeroNo";
        const string DisabilitiesAndMalformationReasonSiblingsZero = "DisabilitiesAndMalformationReasonSiblingsZero";
        const string DisabilitiesAndMalformationSiblingsFiveYes = "DisabilitiesAndMalformationSiblingsFiveYes";
        const string DisabilitiesAndMalformationSiblingsFiveNo = "DisabilitiesAndMalformationSiblingsFiveNo";
        const string DisabilitiesAndMalformationReasonSiblingsFive = "DisabilitiesAndMalformationReasonSiblingsFive";
        const string DisabilitiesAndMalformationSiblingsPreSchoolYes = "DisabilitiesAndMalformationSiblingsPreSchoolYes";
        const string DisabilitiesAndMalformationSiblingsPreSchoolNo = "DisabilitiesAndMalformationSiblingsPreSchoolNo";
        const string DisabilitiesAndMalformationReasonSiblingsPreSchool = "DisabilitiesAndMalformationReasonSiblingsPreSchool";
        const string DisabilitiesAndMalformationSiblingsPostSchoolYes = "DisabilitiesAndMalformationSiblingsPostSchoolYes";
        const string DisabilitiesAndMalformationSiblingsPostSchoolNo = "DisabilitiesAndMalformationSiblingsPostSchoolNo";
        const string DisabilitiesAndMalformationReasonSiblingsPostSchool = "DisabilitiesAndMalformationReasonSiblingsPostSchool";
        /// <summary>
        /// Allergy names mirror the disability layout, with AllergiesDescription in place of the
        /// reason prefix.
        /// </summary>
        const string AllergiesChildZeroYes = "AllergiesChildZeroYes";
        const string AllergiesChildZeroNo = "AllergiesChildZeroNo";
        const string AllergiesDescriptionChildZero = "AllergiesDescriptionChildZero";
        const string AllergiesChildFiveYes = "AllergiesChildFiveYes";
        const string AllergiesChildFiveNo = "AllergiesChildFiveNo";
        const string AllergiesDescriptionChildFive = "AllergiesDescriptionChildFive";
        const string AllergiesChildPreSchoolYes = "AllergiesChildPreSchoolYes";
        const string AllergiesChildPreSchoolNo = "AllergiesChildPreSchoolNo";
        const string AllergiesDescriptionChildPreSchool = "AllergiesDescriptionChildPreSchool";
        const string AllergiesChildPostSchoolYes = "AllergiesChildPostSchoolYes";
        const string AllergiesChildPostSchoolNo = "AllergiesChildPostSchoolNo";
        const string AllergiesDescriptionChildPostSchool = "AllergiesDescriptionChildPostSchool";
        const string AllergiesMotherZeroYes = "AllergiesMotherZeroYes";
        const string AllergiesMotherZeroNo = "AllergiesMotherZeroNo";
        const string AllergiesDescriptionMotherZero = "AllergiesDescriptionMotherZero";
        const string AllergiesMotherFiveYes = "AllergiesMotherFiveYes";
        const string AllergiesMotherFiveNo = "AllergiesMotherFiveNo";
        const string AllergiesDescriptionMotherFive = "AllergiesDescriptionMotherFive";
        const string AllergiesMotherPreSchoolYes = "AllergiesMotherPreSchoolYes";
        const string AllergiesMotherPreSchoolNo = "AllergiesMotherPreSchoolNo";
        const string AllergiesDescriptionMotherPreSchool = "AllergiesDescriptionMotherPreSchool";
        const string AllergiesMotherPostSchoolYes = "AllergiesMotherPostSchoolYes";
        const string AllergiesMotherPostSchoolNo = "AllergiesMotherPostSchoolNo";
        const string AllergiesDescriptionMotherPostSchool = "AllergiesDescriptionMotherPostSchool";
        const string AllergiesFatherZeroYes = "AllergiesFatherZeroYes";
        const string AllergiesFatherZeroNo = "AllergiesFatherZeroNo";
        const string AllergiesDescriptionFatherZero = "AllergiesDescriptionFatherZero";
        const string AllergiesFatherFiveYes = "AllergiesFatherFiveYes";
        const string AllergiesFatherFiveNo = "AllergiesFatherFiveNo";
        const string AllergiesDescriptionFatherFive = "AllergiesDescriptionFatherFive";
        const string AllergiesFatherPreSchoolYes = "AllergiesFatherPreSchoolYes";
        const string AllergiesFatherPreSchoolNo = "AllergiesFatherPreSchoolNo";
        const string AllergiesDescriptionFatherPreSchool = "AllergiesDescriptionFatherPreSchool";
        const string AllergiesFatherPostSchoolYes = "AllergiesFatherPostSchoolYes";
        const string AllergiesFatherPostSchoolNo = "AllergiesFatherPostSchoolNo";
        const string AllergiesDescriptionFatherPostSchool = "AllergiesDescriptionFatherPostSchool";
        const string AllergiesSiblingsZeroYes = "AllergiesSiblingsZeroYes";
        const string AllergiesSiblingsZeroNo = "AllergiesSiblingsZeroNo";
        const string AllergiesDescriptionSiblingsZero = "AllergiesDescriptionSiblingsZero";
        const string AllergiesSiblingsFiveYes = "AllergiesSiblingsFiveYes";
        const string AllergiesSiblingsFiveNo = "AllergiesSiblingsFiveNo";
        const string AllergiesDescriptionSiblingsFive = "AllergiesDescriptionSiblingsFive";
        const string AllergiesSiblingsPreSchoolYes = "AllergiesSiblingsPreSchoolYes";
        const string AllergiesSiblingsPreSchoolNo = "AllergiesSiblingsPreSchoolNo";
        const string AllergiesDescriptionSiblingsPreSchool = "AllergiesDescriptionSiblingsPreSchool";
        const string AllergiesSiblingsPostSchoolYes = "AllergiesSiblingsPostSchoolYes";
        const string AllergiesSiblingsPostSchoolNo = "AllergiesSiblingsPostSchoolNo";
        const string AllergiesDescriptionSiblingsPostSchool = "AllergiesDescriptionSiblingsPostSchool";
        #endregion
    }
}
