/*
 * Converts one visitation journal entry in both directions between typed properties and the
 * journal's nested result records. setFromResult takes the first record of an array, sorts its
 * sub-records and dispatches on each one's element code. Option codes become true flags, and
 * string or date payloads become property values; the change flag is cleared at the end.
 * getJournalInterventionResults works the other way: it builds a single head record under the
 * schema's type code, with one sub-record per true flag plus entries for the date, the hospital
 * name and each comment string. The string constants are the vocabulary both directions share, so
 * a code changed in one direction only stops that entry from being recognised when it is read
 * back.
 */
using System;
using System.Collections.Generic;
using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;

namespace PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema
{
    /// <summary>
    /// Holds one visitation form's answers as plain fields. Header, hasChanges and the conversion
    /// hooks overridden below come from the base class, since none of them is declared here.
    /// </summary>
    public class JournalSchemaEstablishingVisitationDataObject : JournalSchemaDataObject
    {
        #region const string
        //RESULT
        private const string RESULT_TYPE = "TMSAC";

        //SECTION1
        private const string ELEM_VISITATION_DATE = "TMSACA001";

        //SECTION2
        private const string ELEM_PRESENT_AT_VISITATION = "TMSACA002";
        private const string RESULT_PRESENT_AT_VISITATION_MOTHER = "TMSACB003A";
        private const string RESULT_PRESENT_AT_VISITATION_FATHER = "TMSACB003B";
        private const string RESULT_PRESENT_AT_VISITATION_OTHER = "TMSACB003C";

        //SECTION3
        private const string ELEM_PREGNANCY_COMPLICATIONS = "TMSACA004";
        private const string RESULT_PREGNANCY_COMPLICATIONS_IA = "TMSACB004A";
        private const string RESULT_PREGNANCY_COMPLICATIONS_COMPLICATIONS = "TMSACB004B";
        private const string RESULT_PREGNANCY_COMPLICATIONS_PARENTS_EXPERIENCE = "TMSACB004C";
        private const string RESULT_PREGNANCY_COMPLICATIONS_OTHER = "TMSACB004D";
        private const string ELEM_PREGNANCY_COMMENTS = "TMSACA005";

        //SECTION4
        private const string ELEM_BIRTH_COMPLICATIONS = "TMSACA006";
        private const string RESULT_BIRTH_COMPLICATIONS_IA = "TMSACB005A";
        private const string RESULT_BIRTH_COMPLICATIONS_COMPLICATIONS = "TMSACB005B";
        private const string RESULT_BIRTH_COMPLICATIONS_PARENTS_EXPERIENCE = "TMSACB005C";
        private const string RESULT_BIRTH_COMPLICATIONS_OTHER = "TMSACB005D";

        private const string ELEM_BIRTH_COMMENTS = "TMSACA007";

        //SECTION5
        private const string ELEM_PLACE_OF_BIRTH_TYPE = "TMSACA008";
        private const string RESULT_PLACE_OF_BIRTH_CLINIC = "TMSACB002A";
        private const string RESULT_PLACE_OF_BIRTH_MATERNITY_WARD = "TMSACB002B";
        private const string RESULT_PLACE_OF_BIRTH_HOME = "TMSACB002C";
        private const string ELEM_PLACE_OF_BIRTH_HOSPITAL = "TMSACA023";
        /// <summary>
        /// The five length brackets are declared as independent options. Nothing in this class
        /// keeps them mutually exclusive, so reading and writing both handle any combination of
        /// them.
        /// </summary>
        private const string ELEM_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL = "TMSACA009";
        private const string RESULT_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL_6_HOURS = "TMSACB001A";
        private const string RESULT_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL_24_HOURS = "TMSACB001B";
        private const string RESULT_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL_2_3_DAYS = "TMSACB001C";
        private const string RESULT_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL_4_6_DAYS = "TMSACB001D";
        private const string RESULT_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL_OVER_6_DAYS = "TMSACB001E";

        //SECTION6
        private const string ELEM_EXAMINATIONS_AND_OBSERVATIONS = "TMSACA010";
        private const string RESULT_EXAMINATIONS_AND_OBSERVATIONS_IA = "TMSACB006A";
        private const string RESULT_EXAMINATIONS_AND_OBSERVATIONS_REFERRED = "TMSACB006B";

        private const string ELEM_EXAMINATIONS_AND_OBSERVATIONS_COMMENTS = "TMSACA011";

        //SECTION7
        private const string ELEM_CHILDS_NUTRITION = "TMSACA012";
        private const string RESULT_CHILDS_NUTRITION_IA = "TMSACB007A";
        private const string RESULT_CHILDS_NUTRITION_PARTIAL_MME = "TMSACB007B";
        private const string RESULT_CHILDS_NUTRITION_ONLY_MME = "TMSACB007C";
        private const string RESULT_CHILDS_NUTRITION_PROBLEMS_WITH_EATING = "TMSACB007D";
        private const string RESULT_CHILDS_NUTRITION_OTHER = "TMSACB007E";
        private const string RESULT_CHILDS_NUTRITION_REFERRED = "TMSACB007F";

        private const string ELEM_CHILDS_NUTRITION_COMMENTS = "TMSACA013";



        //SECTION8 MOTHERS MENTAL CONDITION
        private const string ELEM_MOTHERS_MENTAL_CONDITION = "TMSACA014";
        private const string RESULT_MOTHERS_MENTAL_CONDITION_IA = "TMSACB009A";
        private const string RESULT_MOTHERS_MENTAL_CONDITION_SAD = "TMSACB009B";
        private const string RESULT_MOTHERS_MENTAL_CONDITION_ANXIETY = "TMSACB009C";
        private const string RESULT_MOTHERS_MENTAL_CONDITION_SLEEP = "TMSACB009D";
        private const string RESULT_MOTHERS_MENTAL_CONDITION_TROUBLEFREE = "TMSACB009E";
        private const string RESULT_MOTHERS_MENTAL_CONDITION_OTHER = "TMSACB009F";
        private const string RESULT_MOTHERS_MENTAL_CONDITION_REFERRED = "TMSACB009G";

        private const string ELEM_MOTHERS_MENTAL_CONDITION_COMMENTS = "TMSACA015";

        //SECTION8 FATHERS MENTAL CONDITION
        private const string ELEM_FATHERS_MENTAL_CONDITION = "TMSACA024";
        private const string RESULT_FATHERS_MENTAL_CONDITION_IA = "TMSACB012A";
        private const string RESULT_FATHERS_MENTAL_CONDITION_SAD = "TMSACB012B";
        private const string RESULT_FATHERS_MENTAL_CONDITION_ANXIETY = "TMSACB012C";
        private const string RESULT_FATHERS_MENTAL_CONDITION_SLEEP = "TMSACB012D";
        private const string RESULT_FATHERS_MENTAL_CONDITION_TROUBLEFREE = "TMSACB012E";
        private const string RESULT_FATHERS_MENTAL_CONDITION_OTHER = "TMSACB012F";
        private const string RESULT_FATHERS_MENTAL_CONDITION_REFERRED = "TMSACB012G";

        private const string ELEM_FATHERS_MENTAL_CONDITION_COMMENTS = "TMSACA025";

        //SECTION9
        private const string ELEM_PARENT_CHILD_CONTACT = "TMSACA016";
        private const string RESULT_PARENT_CHILD_CONTACT_IA = "TMSACB010A";
        private const string RESULT_PARENT_CHILD_CONTACT_CARE = "TMSACB010B";
        private const string RESULT_PARENT_CHILD_CONTACT_ACTIVITIES_AND_TENDING = "TMSACB010C";
        private const string RESULT_PARENT_CHILD_CONTACT_UNDERSTANDS_SIGNALS = "TMSACB010D";
        private const string RESULT_PARENT_CHILD_CONTACT_UNDERSTANDS_SIBLINGS = "TMSACB010E";
        private const string RESULT_PARENT_CHILD_CONTACT_OTHER = "TMSACB010F";
        private const string RESULT_PARENT_CHILD_CONTACT_REFERRED = "TMSACB010G";

        private const string ELEM_PARENT_CHILD_CONTACT_COMMENTS = "TMSACA017";

        //SECTION10
        private const string ELEM_CHILD_SIGNALS_AND_REACTIONS = "TMSACA018";
        private const string RESULT_CHILD_SIGNALS_AND_REACTIONS_IA = "TMSACB011A";
        private const string RESULT_CHILD_SIGNALS_AND_REACTIONS_DAYRYTHM = "TMSACB011B";
        private const string RESULT_CHILD_SIGNALS_AND_REACTIONS_SLEEP = "TMSACB011C";
        private const string RESULT_CHILD_SIGNALS_AND_REACTIONS_CRYING = "TMSACB011D";
        private const string RESULT_CHILD_SIGNALS_AND_REACTIONS_IRRITABLE = "TMSACB011E";
        private const string RESULT_CHILD_SIGNALS_AND_REACTIONS_SAD = "TMSACB011F";
        private const string RESULT_CHILD_SIGNALS_AND_REACTIONS_OTHER = "TMSACB011G";
        private const string RESULT_CHILD_SIGNALS_AND_REACTIONS_REFERRED = "TMSACB011H";

        private const string ELEM_CHILD_SIGNALS_AND_REACTIONS_COMMENTS = "TMSACA019";

        //Section11
        private const string ELEM_MOTHERS_PHYSICAL_CONDITION = "TMSACA021";
        private const string RESULT_MOTHERS_PHYSICAL_CONDITION_IA = "TMSACB008A";
        private const string RESULT_MOTHERS_PHYSICAL_CONDITION_BLEEDING = "TMSACB008B";
        private const string RESULT_MOTHERS_PHYSICAL_CONDITION_PELVIS = "TMSACB008C";
        private const string RESULT_MOTHERS_PHYSICAL_CONDITION_NIPPLES = "TMSACB008D";
        private const string RESULT_MOTHERS_PHYSICAL_CONDITION_OTHER = "TMSACB008E";
        private const string RESULT_MOTHERS_PHYSICAL_CONDITION_REFERRED = "TMSACB008F";

        private const string ELEM_MOTHERS_PHYSICAL_CONDITION_COMMENTS = "TMSACA022";
        #endregion

        #region Private properties
        /// <summary>
        /// Fields start at their defaults: DateTime.MinValue for the date, false for every flag and
        /// null for every comment. A date never read is written back as DateTime.MinValue and an
        /// unread comment as null, while a false flag produces no entry at all.
        /// </summary>
        private DateTime _visitationDate;

        /// <summary>
        /// Presence flags map one-to-one to the RESULT_PRESENT_AT_VISITATION_ codes. Any
        /// combination is allowed, including none.
        /// </summary>
        private bool _presentMother;
        private bool _presentFather;
        private bool _presentOther;

        /// <summary>
        /// One flag per pregnancy option code, set independently of each other.
        /// </summary>
        private bool _pregnancyIA;
        private bool _pregnancyComplications;
        private bool _pregnancyParentsExperience;
        private bool _pregnancyOther;
        /// <summary>
        /// Comment strings are free text copied as-is in both directions. No trimming or length
        /// check happens in this class.
        /// </summary>
        private string _pregnancyComments;

        /// <summary>
        /// One flag per birth option code, handled exactly like the pregnancy flags.
        /// </summary>
        private bool _birthIA;
        private bool _birthComplications;
        private bool _birthParentsExperience;
        private bool _birthOther;
        private string _birthComments;

        /// <summary>
        /// One flag per place-of-birth type. Several can be true at the same time, because each is
        /// read and written on its own.
        /// </summary>
        private bool _placeOfBirthClinic;
        private bool _placeOfBirthMaternityWard;
        private bool _placeOfBirthHome;
        /// <summary>
        /// Free-text hospital name, held separately from the place-of-birth type flags.
        /// </summary>
        private string _placeOfBirthHospital;
        /// <summary>
        /// One flag per hospitalisation-length option, with no exclusivity between them.
        /// </summary>
        private bool _hospitalised_6_hours;
        private bool _hospitalised_24_hours;
        private bool _hospitalised_2_3_days;
        private bool _hospitalised_4_6_days;
        private bool _hospitalised_over_6_days;


        /// <summary>
        /// Flags for the two examination options. The comment is stored in its own field.
        /// </summary>
        private bool _observationsIA;
        private bool _observationsReferred;
        private string _observationComments;

        /// <summary>
        /// One flag per nutrition option, plus the free-text nutrition comment.
        /// </summary>
        private bool _nutritionIA;
        private bool _nutritionPartialMME;
        private bool _nutritionOnlyMME;
        private bool _nutritionProblems;
        private bool _nutritionOther;
        private bool _nutritionReferred;
        private string _nutritionComments;

        /// <summary>
        /// Contact has no fields for the other and referred options; those two live in the
        /// auto-properties ContactOther and ContactReferred.
        /// </summary>
        private bool _contactIA;
        private bool _contactCare;
        private bool _contactActivitiesAndTending;
        private bool _contactUnderstandsSignals;
        private bool _contactUnderstandsSiblings;
        private string _contactComments;

        /// <summary>
        /// One flag per signal option, plus its free-text comment.
        /// </summary>
        private bool _signalIA;
        private bool _signalDayRythm;
        private bool _signalSleep;
        private bool _signalCrying;
        private bool _signalIrritable;
        private bool _signalSad;
        private bool _signalOther;
        private bool _signalReferred;
        private string _signalComments;
        #endregion

        /// <summary>
        /// Supplies the type code to the base class. It stays equal to the head record's ResultType
        /// because getJournalInterventionResults uses the same constant.
        /// </summary>
        protected override string GetResultType()
        {
            return RESULT_TYPE;
        }

        /// <summary>
        /// All state starts at field defaults and is filled later, either by setFromResult or
        /// through the setters.
        /// </summary>
        public JournalSchemaEstablishingVisitationDataObject()  : base(){ }

        /// <summary>
        /// Fixed display title. It is the same for every instance and does not depend on the stored
        /// data.
        /// </summary>
        public string SchemaTitel
        {
            get { return "Etableringsbesøg"; }
        }

        /// <summary>
        /// Reads through to the header. A schema object without a header throws instead of
        /// returning a default date, so a header must be attached before this is read.
        /// </summary>
        public DateTime Documented
        {
            get
            {
                if (Header == null)
                {
                    throw new Exception("The Establishing Visitation schema selected does not have a header associated.");
                }
                return Header.DocumentedDate;
            }
        }
        /// <summary>
        /// Has the same header requirement as Documented; the number comes straight from
        /// Header.DocumentedBy.
        /// </summary>
        public int DocumentedBy
        {
            get
            {
                if (Header == null)
                {
                    throw new Exception("The Establishing Visitation schema selected does not have a header associated.");
                }
                return Header.DocumentedBy;
            }
        }

        #region Properties
        /// <summary>
        /// Every property in this region is a plain pass-through to its field. None validates
        /// input, and no setter touches hasChanges, so only setFromResult changes that flag.
        /// </summary>
        public string BirthComments
        {
            get { return _birthComments; }
            set
            {
                _birthComments = value;
            }
        }

        /// <summary>
        /// Set true by setFromResult when the birth element carries the complications option. When
        /// true, it is written back under the same element and option pair.
        /// </summary>
        public bool BirthComplications
        {
            get { return _birthComplications; }
            set
            {
                _birthComplications = value;
            }
        }

        /// <summary>
        /// Birth option flag, read and written under ELEM_BIRTH_COMPLICATIONS like its three
        /// siblings.
        /// </summary>
        public bool BirthIA
        {
            get { return _birthIA; }
            set
            {
                _birthIA = value;
            }
        }

        public bool BirthOther
        {
            get { return _birthOther; }
            set
            {
                _birthOther = value;
            }
        }

        public bool BirthParentsExperience
        {
            get { return _birthParentsExperience; }
            set
            {
                _birthParentsExperience = value;
            }
        }

        /// <summary>
        /// Contact option flag; each of these can be true alongside the others.
        /// </summary>
        public bool ContactActivitiesAndTending
        {
            get { return _contactActivitiesAndTending; }
            set
            {
                _contactActivitiesAndTending = value;
            }
        }

        public bool ContactCare
        {
            get { return _contactCare; }
            set
            {
                _contactCare = value;
            }
        }

        /// <summary>
        /// Comment text for the contact section. It is overwritten only when a contact-comment
        /// sub-record is loaded.
        /// </summary>
        public string ContactComments
        {
            get { return _contactComments; }
            set
            {
                _contactComments = value;
            }
        }

        public bool ContactIA
        {
            get { return _contactIA; }
            set
            {
                _contactIA = value;
            }
        }

        /// <summary>
        /// Behaves like the field-backed flags: it defaults to false and is set by the contact
        /// element's other option.
        /// </summary>
        public bool ContactOther { get; set; }

        /// <summary>
        /// Set by the contact element's referred option and written back as its own sub-record when
        /// true.
        /// </summary>
        public bool ContactReferred { get; set; }

        public bool ContactUnderstandsSiblings
        {
            get { return _contactUnderstandsSiblings; }
            set
            {
                _contactUnderstandsSiblings = value;
            }
        }

        public bool ContactUnderstandsSignals
        {
            get { return _contactUnderstandsSignals; }
            set
            {
                _contactUnderstandsSignals = value;
            }
        }

        /// <summary>
        /// Example: a sub-record with element ELEM_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL and
        /// option RESULT_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL_2_3_DAYS sets this to true.
        /// getJournalInterventionResults then writes the same pair back.
        /// </summary>
        public bool Hospitalised_2_3_days
        {
            get { return _hospitalised_2_3_days; }
            set
            {
                _hospitalised_2_3_days = value;
            }
        }

        public bool Hospitalised_24_hours
        {
            get { return _hospitalised_24_hours; }
            set
            {
                _hospitalised_24_hours = value;
            }
        }

        public bool Hospitalised_4_6_days
        {
            get { return _hospitalised_4_6_days; }
            set
            {
                _hospitalised_4_6_days = value;
            }
        }

        public bool Hospitalised_6_hours
        {
            get { return _hospitalised_6_hours; }
            set
            {
                _hospitalised_6_hours = value;
            }
        }

        public bool Hospitalised_over_6_days
        {
            get { return _hospitalised_over_6_days; }
            set
            {
                _hospitalised_over_6_days = value;
            }
        }

        /// <summary>
        /// Nutrition comment text, replaced whenever a nutrition-comment sub-record is loaded.
        /// </summary>
        public string NutritionComments
        {
            get { return _nutritionComments; }
            set
            {
                _nutritionComments = value;
            }
        }

        /// <summary>
        /// Nutrition option flag, read and written under ELEM_CHILDS_NUTRITION.
        /// </summary>
        public bool NutritionIA
        {
            get { return _nutritionIA; }
            set
            {
                _nutritionIA = value;
            }
        }

        public bool NutritionOnlyMME
        {
            get { return _nutritionOnlyMME; }
            set
            {
                _nutritionOnlyMME = value;
            }
        }

        public bool NutritionOther
        {
            get { return _nutritionOther; }
            set
            {
                _nutritionOther = value;
            }
        }

        public bool NutritionPartialMME
        {
            get { return _nutritionPartialMME; }
            set
            {
                _nutritionPartialMME = value;
            }
        }

        public bool NutritionProblems
        {
            get { return _nutritionProblems; }
            set
            {
                _nutritionProblems = value;
            }
        }

        public bool NutritionReferred
        {
            get { return _nutritionReferred; }
            set
            {
                _nutritionReferred = value;
            }
        }

        /// <summary>
        /// Examination comment text, always written on save, even when null.
        /// </summary>
        public string ObservationComments
        {
            get { return _observationComments; }
            set
            {
                _observationComments = value;
            }
        }

        public bool ObservationsIA
        {
            get { return _observationsIA; }
            set
            {
                _observationsIA = value;
            }
        }

        public bool ObservationsReferred
        {
            get { return _observationsReferred; }
            set
            {
                _observationsReferred = value;
            }
        }

        /// <summary>
        /// Free-text hospital name, filled from the hospital element's string value on load.
        /// </summary>
        public string PlaceOfBirthHospital
        {
            get { return _placeOfBirthHospital; }
            set
            {
                _placeOfBirthHospital = value;
            }
        }

        /// <summary>
        /// Place-of-birth type flag. Clinic, maternity ward and home can each be true
        /// independently.
        /// </summary>
        public bool PlaceOfBirthClinic
        {
            get { return _placeOfBirthClinic; }
            set
            {
                _placeOfBirthClinic = value;
            }
        }

        public bool PlaceOfBirthHome
        {
            get { return _placeOfBirthHome; }
            set
            {
                _placeOfBirthHome = value;
            }
        }

        public bool PlaceOfBirthMaternityWard
        {
            get { return _placeOfBirthMaternityWard; }
            set
            {
                _placeOfBirthMaternityWard = value;
            }
        }

        /// <summary>
        /// Pregnancy comment text, written under ELEM_PREGNANCY_COMMENTS on every save.
        /// </summary>
        public string PregnancyComments
        {
            get { return _pregnancyComments; }
            set
            {
                _pregnancyComments = value;
            }
        }

        public bool PregnancyComplications
        {
            get { return _pregnancyComplications; }
            set
            {
                _pregnancyComplications = value;
            }
        }

        public bool PregnancyIA
        {
            get { return _pregnancyIA; }
            set
            {
                _pregnancyIA = value;
            }
        }

        public bool PregnancyOther
        {
            get { return _pregnancyOther; }
            set
            {
                _pregnancyOther = value;
            }
        }

        public bool PregnancyParentsExperience
        {
            get { return _pregnancyParentsExperience; }
            set
            {
                _pregnancyParentsExperience = value;
            }
        }

        public bool PresentFather
        {
            get { return _presentFather; }
            set
            {
                _presentFather = value;
            }
        }

        public bool PresentMother
        {
            get { return _presentMother; }
            set
            {
                _presentMother = value;
            }
        }

        public bool PresentOther
        {
            get { return _presentOther; }
            set
            {
                _presentOther = value;
            }
        }

        /// <summary>
        /// Signals comment text, the last entry that getJournalInterventionResults writes.
        /// </summary>
        public string SignalComments
        {
            get { return _signalComments; }
            set
            {
                _signalComments = value;
            }
        }

        public bool SignalCrying
        {
            get { return _signalCrying; }
            set
            {
                _signalCrying = value;
            }
        }

        public bool SignalDayRythm
        {
            get { return _signalDayRythm; }
            set
            {
                _signalDayRythm = value;
            }
        }

        /// <summary>
        /// Signals option flag; up to eight of these can be true together.
        /// </summary>
        public bool SignalIA
        {
            get { return _signalIA; }
            set
            {
                _signalIA = value;
            }
        }

        public bool SignalIrritable
        {
            get { return _signalIrritable; }
            set
            {
                _signalIrritable = value;
            }
        }

        public bool SignalOther
        {
            get { return _signalOther; }
            set
            {
                _signalOther = value;
            }
        }

        public bool SignalReferred
        {
            get { return _signalReferred; }
            set
            {
                _signalReferred = value;
            }
        }

        public bool SignalSad
        {
            get { return _signalSad; }
            set
            {
                _signalSad = value;
            }
        }

        public bool SignalSleep
        {
            get { return _signalSleep; }
            set
            {
                _signalSleep = value;
            }
        }

        /// <summary>
        /// Filled from the date element. It stays DateTime.MinValue if the loaded record had no
        /// date, and it is written on every save.
        /// </summary>
        public DateTime VisitationDate
        {
            get { return _visitationDate; }
            set
            {
                _visitationDate = value;
            }
        }

        #endregion

        #region ISchemaHandler Members

        /// <summary>
        /// Loads state from the first record in JIRO; any further records are not read. Flags are
        /// only ever switched on here, never off, so loading into an object that already holds
        /// answers keeps its earlier true flags. Strings and the date are replaced only when their
        /// element appears.
        /// </summary>
        public override void setFromResult(JournalInterventionResultObject[] JIRO)
        {
            // An empty array throws here before anything is read, because index 0 is taken without
            // a length check.
            JournalInterventionResultObject jiro = JIRO[0];
            // Scratch variable for option codes. Each option element assigns it before its inner
            // switch, so a value left over from an earlier sub-record is never consulted.
            string klassId = "";

            List<JournalInterventionResultObject> lll = jiro.SubResults;
            // Sorted with InterventionResultSorter before dispatch. Because flags only accumulate,
            // order matters where a string or date element appears more than once: the last one in
            // sorted order wins.
            lll.Sort(new InterventionResultSorter());

            // Each sub-record is handled independently by its ResultType. Nothing is carried
            // between iterations apart from the properties being set.
            foreach (JournalInterventionResultObject jiro2 in lll) //subresult1 med resultatelementerne
            {
                // The element code picks the branch. Option elements then switch again on the
                // KlassSimple id, while date and text elements take their value directly.
                switch (jiro2.ResultType)
                {
                    #region Section1
                    case ELEM_VISITATION_DATE: //Establishing Visitation date
                        // DateSimple wraps the sub-record and exposes its date payload. A second
                        // date element later in the list would overwrite this value.
                        VisitationDate = new PrireRel.Journal.ArcheTypes.DateSimple(jiro2).DateValue;
                        break;
                    #endregion
                    #region Section2
                    case ELEM_PRESENT_AT_VISITATION:
                        // Example: a sub-record with ResultType ELEM_PRESENT_AT_VISITATION and
                        // klass id RESULT_PRESENT_AT_VISITATION_FATHER sets PresentFather. A
                        // second sub-record with the MOTHER code sets PresentMother, leaving both
                        // true.
                        klassId = new PrireRel.Journal.ArcheTypes.KlassSimple(jiro2).KlassIdValue;
                        // An option code with no matching case drops through the inner switch and
                        // sets nothing, without raising an error.
                        switch (klassId)
                        {
                            case RESULT_PRESENT_AT_VISITATION_MOTHER:
                                PresentMother = true;
                                break;
                            case RESULT_PRESENT_AT_VISITATION_FATHER:
                                PresentFather = true;
                                break;
                            case RESULT_PRESENT_AT_VISITATION_OTHER:
                                PresentOther = true;
                                break;
                        }
                        break;
                    #endregion
                    #region Section3
                    // Same two-level dispatch for pregnancy: the element code here, then one of
                    // four option codes.
                    case ELEM_PREGNANCY_COMPLICATIONS:
                        klassId = new PrireRel.Journal.ArcheTypes.KlassSimple(jiro2).KlassIdValue;
                        switch (klassId)
                        {
                            case RESULT_PREGNANCY_COMPLICATIONS_IA:
                                PregnancyIA = true;
                                break;
                            case RESULT_PREGNANCY_COMPLICATIONS_COMPLICATIONS:
                                PregnancyComplications = true;
                                break;
                            case RESULT_PREGNANCY_COMPLICATIONS_PARENTS_EXPERIENCE:
                                PregnancyParentsExperience = true;
                                break;
                            case RESULT_PREGNANCY_COMPLICATIONS_OTHER:
                                PregnancyOther = true;
                                break;
                        }
                        break;

                    case ELEM_PREGNANCY_COMMENTS: //Pregnancy comments
                        // StrSimple exposes the text payload. Whatever it returns replaces any
                        // earlier comment, including null or empty.
                        PregnancyComments = new PrireRel.Journal.ArcheTypes.StrSimple(jiro2).StringValue;
                        break;
                    #endregion
                    #region Section4
                    // Birth options use their own element code, so they never collide with the
                    // pregnancy cases above.
                    case ELEM_BIRTH_COMPLICATIONS:
                        klassId = new PrireRel.Journal.ArcheTypes.KlassSimple(jiro2).KlassIdValue;
                        switch (klassId)
                        {
                            case RESULT_BIRTH_COMPLICATIONS_IA:
                                BirthIA = true;
                                break;
                            case RESULT_BIRTH_COMPLICATIONS_COMPLICATIONS:
                                BirthComplications = true;
                                break;
                            case RESULT_BIRTH_COMPLICATIONS_PARENTS_EXPERIENCE:
                                BirthParentsExperience = true;
                                break;
                            case RESULT_BIRTH_COMPLICATIONS_OTHER:
                                BirthOther = true;
                                break;
                        }
                        break;

                    case ELEM_BIRTH_COMMENTS: //Birth comments
                        BirthComments = new PrireRel.Journal.ArcheTypes.StrSimple(jiro2).StringValue;
                        break;
                    #endregion
                    #region Section5
                    // The hospital name is taken as free text through StrSimple, not as an option
                    // code.
                    case ELEM_PLACE_OF_BIRTH_HOSPITAL:
                        PlaceOfBirthHospital = new PrireRel.Journal.ArcheTypes.StrSimple(jiro2).StringValue;
                        break;

                    // Place-of-birth type uses three option codes. An unknown code leaves all
                    // three flags as they were.
                    case ELEM_PLACE_OF_BIRTH_TYPE:
                        klassId = new PrireRel.Journal.ArcheTypes.KlassSimple(jiro2).KlassIdValue;
                        switch (klassId)
                        {
                            case RESULT_PLACE_OF_BIRTH_CLINIC:
                                PlaceOfBirthClinic = true;
                                break;
                            case RESULT_PLACE_OF_BIRTH_MATERNITY_WARD:
                                PlaceOfBirthMaternityWard = true;
                                break;
                            case RESULT_PLACE_OF_BIRTH_HOME:
                                PlaceOfBirthHome = true;
                                break;
                        }
                        break;

                    // Example: a klass id of
                    // RESULT_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL_24_HOURS sets
                    // Hospitalised_24_hours. If the record also held the 4_6_DAYS code, both flags
                    // end up true, because nothing clears the others.
                    case ELEM_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL:
                        klassId = new PrireRel.Journal.ArcheTypes.KlassSimple(jiro2).KlassIdValue;
                        switch (klassId)
                        {
                            case RESULT_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL_6_HOURS:
                                Hospitalised_6_hours = true;
                                break;
                            case RESULT_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL_24_HOURS:
                                Hospitalised_24_hours = true;
                                break;
                            case RESULT_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL_2_3_DAYS:
                                Hospitalised_2_3_days = true;
                                break;
                            case RESULT_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL_4_6_DAYS:
                                Hospitalised_4_6_days = true;
                                break;
                            case RESULT_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL_OVER_6_DAYS:
                                Hospitalised_over_6_days = true;
                                break;
                        }
                        break;
                    #endregion
                    #region Section6
                    // Examinations have two options. The comment arrives as a separate element and
                    // is handled in the next case.
                    case ELEM_EXAMINATIONS_AND_OBSERVATIONS:
                        klassId = new PrireRel.Journal.ArcheTypes.KlassSimple(jiro2).KlassIdValue;
                        switch (klassId)
                        {
                            case RESULT_EXAMINATIONS_AND_OBSERVATIONS_IA:
                                ObservationsIA = true;
                                break;
                            case RESULT_EXAMINATIONS_AND_OBSERVATIONS_REFERRED:
                                ObservationsReferred = true;
                                break;
                        }
                        break;

                    case ELEM_EXAMINATIONS_AND_OBSERVATIONS_COMMENTS:
                        ObservationComments = new PrireRel.Journal.ArcheTypes.StrSimple(jiro2).StringValue;
                        break;
                    #endregion
                    #region Section7
                    // Nutrition dispatches among six option codes, each setting its own flag.
                    case ELEM_CHILDS_NUTRITION: //Childs Nutrition
                        klassId = new PrireRel.Journal.ArcheTypes.KlassSimple(jiro2).KlassIdValue;
                        switch (klassId)
                        {
                            case RESULT_CHILDS_NUTRITION_IA:
                                NutritionIA = true;
                                break;
                            case RESULT_CHILDS_NUTRITION_PARTIAL_MME:
                                NutritionPartialMME = true;
                                break;
                            case RESULT_CHILDS_NUTRITION_ONLY_MME:
                                NutritionOnlyMME = true;
                                break;
                            case RESULT_CHILDS_NUTRITION_PROBLEMS_WITH_EATING:
                                NutritionProblems = true;
                                break;
                            case RESULT_CHILDS_NUTRITION_OTHER:
                                NutritionOther = true;
                                break;
                            case RESULT_CHILDS_NUTRITION_REFERRED:
                                NutritionReferred = true;
                                break;
                        }
                        break;

                    case ELEM_CHILDS_NUTRITION_COMMENTS:
                        NutritionComments = new PrireRel.Journal.ArcheTypes.StrSimple(jiro2).StringValue;
                        break;
                    #endregion
                    #region Section9
                    // Contact options include the two stored in auto-properties, so all seven are
                    // restored on load.
                    case ELEM_PARENT_CHILD_CONTACT: //Parent-child contact
                        klassId = new PrireRel.Journal.ArcheTypes.KlassSimple(jiro2).KlassIdValue;
                        switch (klassId)
                        {
                            case RESULT_PARENT_CHILD_CONTACT_IA:
                                ContactIA = true;
                                break;
                            case RESULT_PARENT_CHILD_CONTACT_CARE:
                                ContactCare = true;
                                break;
                            case RESULT_PARENT_CHILD_CONTACT_ACTIVITIES_AND_TENDING:
                                ContactActivitiesAndTending = true;
                                break;
                            case RESULT_PARENT_CHILD_CONTACT_UNDERSTANDS_SIGNALS:
                                ContactUnderstandsSignals = true;
                                break;
                            case RESULT_PARENT_CHILD_CONTACT_UNDERSTANDS_SIBLINGS:
                                ContactUnderstandsSiblings = true;
                                break;
                            case RESULT_PARENT_CHILD_CONTACT_OTHER:
                                ContactOther = true;
                                break;
                            case RESULT_PARENT_CHILD_CONTACT_REFERRED:
                                ContactReferred = true;
                                break;
                        }
                        break;

                    case ELEM_PARENT_CHILD_CONTACT_COMMENTS:
                        ContactComments = new PrireRel.Journal.ArcheTypes.StrSimple(jiro2).StringValue;
                        break;
                    #endregion
                    #region Section10
                    // Signals dispatch among eight option codes, the largest inner switch in this
                    // method.
                    case ELEM_CHILD_SIGNALS_AND_REACTIONS: //Child signals and reactions
                        klassId = new PrireRel.Journal.ArcheTypes.KlassSimple(jiro2).KlassIdValue;
                        switch (klassId)
                        {
                            case RESULT_CHILD_SIGNALS_AND_REACTIONS_IA:
                                SignalIA = true;
                                break;
                            case RESULT_CHILD_SIGNALS_AND_REACTIONS_DAYRYTHM:
                                SignalDayRythm = true;
                                break;
                            case RESULT_CHILD_SIGNALS_AND_REACTIONS_SLEEP:
                                SignalSleep = true;
                                break;
                            case RESULT_CHILD_SIGNALS_AND_REACTIONS_CRYING:
                                SignalCrying = true;
                                break;
                            case RESULT_CHILD_SIGNALS_AND_REACTIONS_IRRITABLE:
                                SignalIrritable = true;
                                break;
                            case RESULT_CHILD_SIGNALS_AND_REACTIONS_SAD:
                                SignalSad = true;
                                break;
                            case RESULT_CHILD_SIGNALS_AND_REACTIONS_OTHER:
                                SignalOther = true;
                                break;
                            case RESULT_CHILD_SIGNALS_AND_REACTIONS_REFERRED:
                                SignalReferred = true;
                                break;
                        }
                        break;

                    case ELEM_CHILD_SIGNALS_AND_REACTIONS_COMMENTS:
                        SignalComments = new PrireRel.Journal.ArcheTypes.StrSimple(jiro2).StringValue;
                        break;
                    #endregion

                    // Any element code without a case here is skipped silently. Supporting another
                    // element needs both a case here and a matching Add in
                    // getJournalInterventionResults.
                    default:
                        break;
                }
            }

            //Reset any registered changes
            hasChanges = false;

        }



        /// <summary>
        /// Builds a fresh record tree from the current property values on every call. It returns an
        /// array holding exactly one head record.
        /// </summary>
        public override JournalInterventionResultObject[] getJournalInterventionResults()
        {
            JournalInterventionResultObject JIROHead = new JournalInterventionResultObject();
            // The head is tagged with RESULT_TYPE, the same code GetResultType reports.
            JIROHead.ResultType = RESULT_TYPE;
            // A new list is assigned before any Add, because the Adds below append to it.
            JIROHead.SubResults = new List<JournalInterventionResultObject>();

            #region Section1
            // The date is written unconditionally; if it was never set, the value is
            // DateTime.MinValue.
            JIROHead.SubResults.Add(new DateSimple(ELEM_VISITATION_DATE, VisitationDate).Result);
            #endregion
            #region Section2
            // Each true flag becomes one KlassSimple pair of element and option code. With
            // PresentMother and PresentOther true and PresentFather false, two sub-records are
            // added, both under ELEM_PRESENT_AT_VISITATION.
            if (PresentMother) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PRESENT_AT_VISITATION, RESULT_PRESENT_AT_VISITATION_MOTHER).Result); }
            if (PresentFather) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PRESENT_AT_VISITATION, RESULT_PRESENT_AT_VISITATION_FATHER).Result); }
            if (PresentOther) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PRESENT_AT_VISITATION, RESULT_PRESENT_AT_VISITATION_OTHER).Result); }
            #endregion
            #region Section3
            // Add order follows the property groups. setFromResult sorts before reading, so
            // reading does not depend on this order.
            if (PregnancyIA) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PREGNANCY_COMPLICATIONS, RESULT_PREGNANCY_COMPLICATIONS_IA).Result); }
            if (PregnancyComplications) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PREGNANCY_COMPLICATIONS, RESULT_PREGNANCY_COMPLICATIONS_COMPLICATIONS).Result); }
            if (PregnancyParentsExperience) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PREGNANCY_COMPLICATIONS, RESULT_PREGNANCY_COMPLICATIONS_PARENTS_EXPERIENCE).Result); }
            if (PregnancyOther) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PREGNANCY_COMPLICATIONS, RESULT_PREGNANCY_COMPLICATIONS_OTHER).Result); }
            // Comment entries are added unconditionally, so a null PregnancyComments still
            // produces a sub-record under ELEM_PREGNANCY_COMMENTS.
            JIROHead.SubResults.Add(new StrSimple(ELEM_PREGNANCY_COMMENTS, PregnancyComments).Result);
            #endregion
            #region Section4
            // Birth options use the same pattern as pregnancy: up to four option sub-records, then
            // the comment.
            if (BirthIA) { JIROHead.SubResults.Add(new KlassSimple(ELEM_BIRTH_COMPLICATIONS, RESULT_BIRTH_COMPLICATIONS_IA).Result); }
            if (BirthComplications) { JIROHead.SubResults.Add(new KlassSimple(ELEM_BIRTH_COMPLICATIONS, RESULT_BIRTH_COMPLICATIONS_COMPLICATIONS).Result); }
            if (BirthParentsExperience) { JIROHead.SubResults.Add(new KlassSimple(ELEM_BIRTH_COMPLICATIONS, RESULT_BIRTH_COMPLICATIONS_PARENTS_EXPERIENCE).Result); }
            if (BirthOther) { JIROHead.SubResults.Add(new KlassSimple(ELEM_BIRTH_COMPLICATIONS, RESULT_BIRTH_COMPLICATIONS_OTHER).Result); }
            JIROHead.SubResults.Add(new StrSimple(ELEM_BIRTH_COMMENTS, BirthComments).Result);
            #endregion
            #region Section5
            JIROHead.SubResults.Add(new KlassSimple(ELEM_PLACE_OF_BIRTH_HOSPITAL, PlaceOfBirthHospital).Result);
            // Each true place-of-birth type flag is written as its own sub-record under
            // ELEM_PLACE_OF_BIRTH_TYPE.
            if (PlaceOfBirthClinic) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PLACE_OF_BIRTH_TYPE, RESULT_PLACE_OF_BIRTH_CLINIC).Result); }
            if (PlaceOfBirthMaternityWard) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PLACE_OF_BIRTH_TYPE, RESULT_PLACE_OF_BIRTH_MATERNITY_WARD).Result); }
            if (PlaceOfBirthHome) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PLACE_OF_BIRTH_TYPE, RESULT_PLACE_OF_BIRTH_HOME).Result); }

            // Every true hospitalisation flag is written separately, so two true flags give two
            // sub-records under the same element.
            if (Hospitalised_6_hours) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL, RESULT_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL_6_HOURS).Result); }
            if (Hospitalised_24_hours) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL, RESULT_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL_24_HOURS).Result); }
            if (Hospitalised_2_3_days) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL, RESULT_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL_2_3_DAYS).Result); }
            if (Hospitalised_4_6_days) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL, RESULT_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL_4_6_DAYS).Result); }
            if (Hospitalised_over_6_days) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL, RESULT_PLACE_OF_BIRTH_HOSPITALISATION_INTERVAL_OVER_6_DAYS).Result); }
            #endregion
            #region Section6
            // Zero, one or two examination option sub-records, depending on the two flags.
            if (ObservationsIA) { JIROHead.SubResults.Add(new KlassSimple(ELEM_EXAMINATIONS_AND_OBSERVATIONS, RESULT_EXAMINATIONS_AND_OBSERVATIONS_IA).Result); }
            if (ObservationsReferred) { JIROHead.SubResults.Add(new KlassSimple(ELEM_EXAMINATIONS_AND_OBSERVATIONS, RESULT_EXAMINATIONS_AND_OBSERVATIONS_REFERRED).Result); }
            // The examination comment is written even when empty or null.
            JIROHead.SubResults.Add(new StrSimple(ELEM_EXAMINATIONS_AND_OBSERVATIONS_COMMENTS, ObservationComments).Result);
            #endregion
            #region Section7
            // Up to six nutrition sub-records, one per true option, followed by the comment entry
            // that is always written.
            if (NutritionIA) { JIROHead.SubResults.Add(new KlassSimple(ELEM_CHILDS_NUTRITION, RESULT_CHILDS_NUTRITION_IA).Result); }
            if (NutritionPartialMME) { JIROHead.SubResults.Add(new KlassSimple(ELEM_CHILDS_NUTRITION, RESULT_CHILDS_NUTRITION_PARTIAL_MME).Result); }
            if (NutritionOnlyMME) { JIROHead.SubResults.Add(new KlassSimple(ELEM_CHILDS_NUTRITION, RESULT_CHILDS_NUTRITION_ONLY_MME).Result); }
            if (NutritionProblems) { JIROHead.SubResults.Add(new KlassSimple(ELEM_CHILDS_NUTRITION, RESULT_CHILDS_NUTRITION_PROBLEMS_WITH_EATING).Result); }
            if (NutritionOther) { JIROHead.SubResults.Add(new KlassSimple(ELEM_CHILDS_NUTRITION, RESULT_CHILDS_NUTRITION_OTHER).Result); }
            if (NutritionReferred) { JIROHead.SubResults.Add(new KlassSimple(ELEM_CHILDS_NUTRITION, RESULT_CHILDS_NUTRITION_REFERRED).Result); }
            JIROHead.SubResults.Add(new StrSimple(ELEM_CHILDS_NUTRITION_COMMENTS, NutritionComments).Result);
            #endregion
            #region Section9
            // Includes ContactOther and ContactReferred from the auto-properties, so all seven
            // contact options are written.
            if (ContactIA) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PARENT_CHILD_CONTACT, RESULT_PARENT_CHILD_CONTACT_IA).Result); }
            if (ContactCare) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PARENT_CHILD_CONTACT, RESULT_PARENT_CHILD_CONTACT_CARE).Result); }
            if (ContactActivitiesAndTending) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PARENT_CHILD_CONTACT, RESULT_PARENT_CHILD_CONTACT_ACTIVITIES_AND_TENDING).Result); }
            if (ContactUnderstandsSignals) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PARENT_CHILD_CONTACT, RESULT_PARENT_CHILD_CONTACT_UNDERSTANDS_SIGNALS).Result); }
            if (ContactUnderstandsSiblings) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PARENT_CHILD_CONTACT, RESULT_PARENT_CHILD_CONTACT_UNDERSTANDS_SIBLINGS).Result); }
            if (ContactOther) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PARENT_CHILD_CONTACT, RESULT_PARENT_CHILD_CONTACT_OTHER).Result); }
            if (ContactReferred) { JIROHead.SubResults.Add(new KlassSimple(ELEM_PARENT_CHILD_CONTACT, RESULT_PARENT_CHILD_CONTACT_REFERRED).Result); }
            // The contact comment is always written, matching the case that reads it back.
            JIROHead.SubResults.Add(new StrSimple(ELEM_PARENT_CHILD_CONTACT_COMMENTS, ContactComments).Result);
            #endregion
            #region Section10
            // Up to eight signal sub-records, one per true flag.
            if (SignalIA) { JIROHead.SubResults.Add(new KlassSimple(ELEM_CHILD_SIGNALS_AND_REACTIONS, RESULT_CHILD_SIGNALS_AND_REACTIONS_IA).Result); }
            if (SignalDayRythm) { JIROHead.SubResults.Add(new KlassSimple(ELEM_CHILD_SIGNALS_AND_REACTIONS, RESULT_CHILD_SIGNALS_AND_REACTIONS_DAYRYTHM).Result); }
            if (SignalSleep) { JIROHead.SubResults.Add(new KlassSimple(ELEM_CHILD_SIGNALS_AND_REACTIONS, RESULT_CHILD_SIGNALS_AND_REACTIONS_SLEEP).Result); }
            if (SignalCrying) { JIROHead.SubResults.Add(new KlassSimple(ELEM_CHILD_SIGNALS_AND_REACTIONS, RESULT_CHILD_SIGNALS_AND_REACTIONS_CRYING).Result); }
            if (SignalIrritable) { JIROHead.SubResults.Add(new KlassSimple(ELEM_CHILD_SIGNALS_AND_REACTIONS, RESULT_CHILD_SIGNALS_AND_REACTIONS_IRRITABLE).Result); }
            if (SignalSad) { JIROHead.SubResults.Add(new KlassSimple(ELEM_CHILD_SIGNALS_AND_REACTIONS, RESULT_CHILD_SIGNALS_AND_REACTIONS_SAD).Result); }
            if (SignalOther) { JIROHead.SubResults.Add(new KlassSimple(ELEM_CHILD_SIGNALS_AND_REACTIONS, RESULT_CHILD_SIGNALS_AND_REACTIONS_OTHER).Result); }
            if (SignalReferred) { JIROHead.SubResults.Add(new KlassSimple(ELEM_CHILD_SIGNALS_AND_REACTIONS, RESULT_CHILD_SIGNALS_AND_REACTIONS_REFERRED).Result); }
            // The signals comment closes the list and is added unconditionally, like the other
            // comments.
            JIROHead.SubResults.Add(new StrSimple(ELEM_CHILD_SIGNALS_AND_REACTIONS_COMMENTS, SignalComments).Result);
            #endregion

            // The one-element array matches the single record that setFromResult reads from index
            // 0.
            return new JournalInterventionResultObject[1] { JIROHead };
        }
        #endregion
    }
}
