/*
 * Holds one filled-in journal schema as typed properties and exposes a few values derived from the
 * inherited header and course. Each answer property and each enum member carries an
 * SKSCodeAttribute with a code string built from the result type, "TMSCC". Element codes add "A"
 * and a three-digit number, and enum value codes add "B", a group number and a letter.
 * GetResultType hands the base class that result type. Documented and DocumentedBy read the
 * inherited Header, and Cpr looks up the child once through the course's journal entry and then
 * caches the result.
 */
using System;
using System.Text;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Child.BM.NBOSchema
{
    /// <summary>
    /// Data object for the NBO schema.
    /// </summary>
    public class NBOSchemaDataObject : JournalSchemaDataObject
    {
        // The schema result type
        private const string RESULT_TYPE = "TMSCC";

        // The schema prefix
        private const string PREFIX_RESULTS = "TMSCCA";

        /// <summary>
        /// Element codes run without gaps from TMSCCA001 to TMSCCA043 in declaration order: four
        /// visit fields, eighteen sections, four Amor texts, recommendations, comments and fifteen
        /// guide texts.
        /// </summary>
        private const string ELEM_NBO_VISITATION_DATE = "TMSCCA001";

        private const string ELEM_NBO_MOTHER_PRESENT = "TMSCCA002";

        private const string ELEM_NBO_FATHER_PRESENT = "TMSCCA003";

        private const string ELEM_NBO_PRESENT_OTHERS = "TMSCCA004";

        // ELEM_NBO_SECTION_x starts here
        private const string ELEM_NBO_SECTION_1  = "TMSCCA005";
        /// <summary>
        /// Section n has code 004 + n, so ELEM_NBO_SECTION_10 is TMSCCA014 and ELEM_NBO_SECTION_18
        /// is TMSCCA022.
        /// </summary>
        private const string ELEM_NBO_SECTION_2  = "TMSCCA006";
        private const string ELEM_NBO_SECTION_3  = "TMSCCA007";
        private const string ELEM_NBO_SECTION_4  = "TMSCCA008";
        private const string ELEM_NBO_SECTION_5  = "TMSCCA009";
        private const string ELEM_NBO_SECTION_6  = "TMSCCA010";
        private const string ELEM_NBO_SECTION_7  = "TMSCCA011";
        private const string ELEM_NBO_SECTION_8  = "TMSCCA012";
        private const string ELEM_NBO_SECTION_9  = "TMSCCA013";
        private const string ELEM_NBO_SECTION_10 = "TMSCCA014";
        private const string ELEM_NBO_SECTION_11 = "TMSCCA015";
        private const string ELEM_NBO_SECTION_12 = "TMSCCA016";
        private const string ELEM_NBO_SECTION_13 = "TMSCCA017";
        private const string ELEM_NBO_SECTION_14 = "TMSCCA018";
        private const string ELEM_NBO_SECTION_15 = "TMSCCA019";
        private const string ELEM_NBO_SECTION_16 = "TMSCCA020";
        private const string ELEM_NBO_SECTION_17 = "TMSCCA021";
        private const string ELEM_NBO_SECTION_18 = "TMSCCA022";
        // ELEM_NBO_SECTION_x ends here

        private const string ELEM_NBO_AMOR_A = "TMSCCA023";

        private const string ELEM_NBO_AMOR_M = "TMSCCA024";

        private const string ELEM_NBO_AMOR_O = "TMSCCA025";

        private const string ELEM_NBO_AMOR_R = "TMSCCA026";

        /// <summary>
        /// From here on, each element code tags a plain string property, so these answers are free
        /// text rather than enum values.
        /// </summary>
        private const string ELEM_NBO_RECOMENDATIONS = "TMSCCA027";

        private const string ELEM_NBO_COMMENTS = "TMSCCA028";

        private const string ELEM_NBO_GUIDE_SLEEP_PATTERNS = "TMSCCA029";

        private const string ELEM_NBO_GUIDE_SLEEP_PROTECTION = "TMSCCA030";

        private const string ELEM_NBO_GUIDE_MUSCLE_TONUS = "TMSCCA031";

        private const string ELEM_NBO_GUIDE_SIGNS_OF_HUNGER = "TMSCCA032";

        private const string ELEM_NBO_GUIDE_TOUCH_CONTACT = "TMSCCA033";

        private const string ELEM_NBO_GUIDE_SLEEP_POSITION = "TMSCCA034";

        private const string ELEM_NBO_GUIDE_SOCIAL_RECIPROCITY = "TMSCCA035";

        private const string ELEM_NBO_GUIDE_SIGHT = "TMSCCA036";

        private const string ELEM_NBO_GUIDE_HEARING = "TMSCCA037";

        private const string ELEM_NBO_GUIDE_COMMUNICATION_SIGNALS = "TMSCCA038";

        private const string ELEM_NBO_GUIDE_GUIDE_CRYING_AND_COMFORT = "TMSCCA039";

        private const string ELEM_NBO_GUIDE_SELF_CALMING = "TMSCCA040";

        private const string ELEM_NBO_GUIDE_ORGANIZATION_OF_STAGES = "TMSCCA041";

        private const string ELEM_NBO_GUIDE_LIMITATION_OF_STIMULATION = "TMSCCA042";

        private const string ELEM_NBO_GUIDE_SUPPORT = "TMSCCA043";

        /// <summary>
        /// Enum value codes are PREFIX_ENUM, then a three-digit group (001 for Present, 002 for
        /// Answers), then a letter assigned A, B, C, D in member order.
        /// </summary>
        private const string PREFIX_ENUM = "TMSCCB";

        /// <summary>
        /// Unlike the private element codes, these value codes are public, so they can be
        /// referenced outside this class.
        /// </summary>
        public const string CONST_PUF_PRESENT_NO = "TMSCCB001A";
        public const string CONST_PUF_PRESENT_YES = "TMSCCB001B";

        public const string CONST_PUF_ANSWER_NO_ANSWER  = "TMSCCB002A";
        public const string CONST_PUF_ANSWER_LOW        = "TMSCCB002B";
        public const string CONST_PUF_ANSWER_MID        = "TMSCCB002C";
        public const string CONST_PUF_ANSWER_HIGH       = "TMSCCB002D";


        /// <summary>
        /// No is the first member, so default(Present) is No, and a newly constructed object
        /// reports every presence field as No until it is set.
        /// </summary>
        public enum Present
        {
            [SKSCodeAttribute(CONST_PUF_PRESENT_NO)]  No,
            [SKSCodeAttribute(CONST_PUF_PRESENT_YES)] Yes
        }

       /// <summary>
       /// Because the Section properties are Answers?, null means no value has been set, while
       /// NotDetermined is an explicit answer with its own code, TMSCCB002A.
       /// </summary>
       public enum Answers
       {
            [SKSCodeAttribute(CONST_PUF_ANSWER_NO_ANSWER)]  NotDetermined,
            [SKSCodeAttribute(CONST_PUF_ANSWER_LOW)]  Low,
            [SKSCodeAttribute(CONST_PUF_ANSWER_MID)]  Mid,
            [SKSCodeAttribute(CONST_PUF_ANSWER_HIGH)] High
       }

        /// <summary>
        /// These fields cache the Cpr getter's result. Once cprFetched is true, the stored cpr is
        /// returned even when it is null, and the lookup is not repeated.
        /// </summary>
        bool cprFetched;
        string cpr;

        /// <summary>
        /// Sets nothing, so VisitationDate starts as DateTime.MinValue, the presence fields as No,
        /// the sections as null and all text fields as null.
        /// </summary>
        public NBOSchemaDataObject()
        {
        }

        /// <summary>
        /// This denotes if the schema was first saved (true) or just loaded from the database (false)
        /// </summary>
        public bool HasNotBeenSaved { get; set;}

        /// <summary>
        /// The returned "TMSCC" is the leading part of every element code and every enum value code
        /// declared above.
        /// </summary>
        protected override String GetResultType()
        {
            return RESULT_TYPE;
        }

        /// <summary>
        /// DateTime is not nullable here, so an unset visitation date shows up as DateTime.MinValue
        /// rather than null.
        /// </summary>
        [SKSCodeAttribute(ELEM_NBO_VISITATION_DATE)]
        public DateTime VisitationDate { get; set;}

        [SKSCodeAttribute(ELEM_NBO_MOTHER_PRESENT)]
        public Present MotherPresent { get; set; }

        [SKSCodeAttribute(ELEM_NBO_FATHER_PRESENT)]
        public Present FatherPresent { get; set; }

        [SKSCodeAttribute(ELEM_NBO_PRESENT_OTHERS)]
        public Present OthersPresent { get; set; }

        /// <summary>
        /// Section1 to Section18 all use the same four-level Answers scale, and each stays null
        /// until a value is assigned.
        /// </summary>
        [SKSCodeAttribute(ELEM_NBO_SECTION_1)]
        public Answers? Section1 { get; set; }

        [SKSCodeAttribute(ELEM_NBO_SECTION_2)]
        public Answers? Section2 { get; set; }

        [SKSCodeAttribute(ELEM_NBO_SECTION_3)]
        public Answers? Section3 { get; set; }

        [SKSCodeAttribute(ELEM_NBO_SECTION_4)]
        public Answers? Section4 { get; set; }

        [SKSCodeAttribute(ELEM_NBO_SECTION_5)]
        public Answers? Section5 { get; set; }

        [SKSCodeAttribute(ELEM_NBO_SECTION_6)]
        public Answers? Section6 { get; set; }

        [SKSCodeAttribute(ELEM_NBO_SECTION_7)]
        public Answers? Section7 { get; set; }

        [SKSCodeAttribute(ELEM_NBO_SECTION_8)]
        public Answers? Section8 { get; set; }

        [SKSCodeAttribute(ELEM_NBO_SECTION_9)]
        public Answers? Section9 { get; set; }

        [SKSCodeAttribute(ELEM_NBO_SECTION_10)]
        public Answers? Section10 { get; set; }

        [SKSCodeAttribute(ELEM_NBO_SECTION_11)]
        public Answers? Section11 { get; set; }

        [SKSCodeAttribute(ELEM_NBO_SECTION_12)]
        public Answers? Section12 { get; set; }

        [SKSCodeAttribute(ELEM_NBO_SECTION_13)]
        public Answers? Section13 { get; set; }

        [SKSCodeAttribute(ELEM_NBO_SECTION_14)]
        public Answers? Section14 { get; set; }

        [SKSCodeAttribute(ELEM_NBO_SECTION_15)]
        public Answers? Section15 { get; set; }

        [SKSCodeAttribute(ELEM_NBO_SECTION_16)]
        public Answers? Section16 { get; set; }

        [SKSCodeAttribute(ELEM_NBO_SECTION_17)]
        public Answers? Section17 { get; set; }

        [SKSCodeAttribute(ELEM_NBO_SECTION_18)]
        public Answers? Section18 { get; set; }

        /// <summary>
        /// AmorA to AmorR are stored as free text, with no enum restricting their values.
        /// </summary>
        [SKSCodeAttribute(ELEM_NBO_AMOR_A)]
        public string AmorA { get; set; }

        [SKSCodeAttribute(ELEM_NBO_AMOR_M)]
        public string AmorM { get; set; }

        [SKSCodeAttribute(ELEM_NBO_AMOR_O)]
        public string AmorO { get; set; }

        [SKSCodeAttribute(ELEM_NBO_AMOR_R)]
        public string AmorR { get; set; }

        [SKSCodeAttribute(ELEM_NBO_RECOMENDATIONS)]
        public string Recomendations { get; set; }

        [SKSCodeAttribute(ELEM_NBO_COMMENTS)]
        public string Comments { get; set; }

        /// <summary>
        /// The guide fields, TMSCCA029 to TMSCCA043, are all free-text strings with no validation
        /// in this class.
        /// </summary>
        [SKSCodeAttribute(ELEM_NBO_GUIDE_SLEEP_PATTERNS)]
        public string GuideSleepPatterns { get; set; }
 
        [SKSCodeAttribute(ELEM_NBO_GUIDE_SLEEP_PROTECTION)]
        public string GuideSleepProtection { get; set; }
        
        [SKSCodeAttribute(ELEM_NBO_GUIDE_MUSCLE_TONUS)]
        public string GuideMuscleTonus { get; set; }

        [SKSCodeAttribute(ELEM_NBO_GUIDE_SIGNS_OF_HUNGER)]
        public string GuideSignsOfHunger { get; set; }
       
        [SKSCodeAttribute(ELEM_NBO_GUIDE_TOUCH_CONTACT)]
        public string GuideTouchContact { get; set; }
       
        [SKSCodeAttribute(ELEM_NBO_GUIDE_SLEEP_POSITION)]
        public string GuideSleepPosition { get; set; }
       
        [SKSCodeAttribute(ELEM_NBO_GUIDE_SOCIAL_RECIPROCITY)]
        public string GuideSocialReciprocity { get; set; }
       
        [SKSCodeAttribute(ELEM_NBO_GUIDE_SIGHT)]
        public string GuideSight { get; set; }
       
        [SKSCodeAttribute(ELEM_NBO_GUIDE_HEARING)]
        public string GuideHearing { get; set; }
       
        [SKSCodeAttribute(ELEM_NBO_GUIDE_COMMUNICATION_SIGNALS)]
        public string GuideCommunicationSignals { get; set; }
        
        [SKSCodeAttribute(ELEM_NBO_GUIDE_GUIDE_CRYING_AND_COMFORT)]
        public string GuideCryingAndComfort { get; set; }

        [SKSCodeAttribute(ELEM_NBO_GUIDE_SELF_CALMING)]
        public string GuideSelfCalming { get; set; }

        [SKSCodeAttribute(ELEM_NBO_GUIDE_ORGANIZATION_OF_STAGES)]
        public string GuideOrganizationOfStages { get; set; }

        [SKSCodeAttribute(ELEM_NBO_GUIDE_LIMITATION_OF_STIMULATION)]
        public string GuideLimitationOfStimulation { get; set; }

        [SKSCodeAttribute(ELEM_NBO_GUIDE_SUPPORT)]
        public string GuideSupport { get; set; }


        /// <summary>
        /// The getter always returns the fixed text "NBO", whatever the object holds.
        /// </summary>
        public string SchemaTitle
        {
            get { return new StringBuilder("NBO").ToString(); }
        }

        /// <summary>
        /// Header comes from the base class. If it is missing, the getter throws instead of
        /// returning a default date.
        /// </summary>
        public DateTime Documented
        {
            get
            {
                if (Header == null)
                    throw new Exception("The NBO schema selected does not have a header associated.");

                return Header.DocumentedDate;
            }
        }

        /// <summary>
        /// The same header check applies here, and the getter returns the text form of
        /// Header.DocumentedBy.
        /// </summary>
        public string DocumentedBy
        {
            get
            {
                if (Header == null)
                    throw new Exception("The NBO schema selected does not have a header associated.");

                return Header.DocumentedBy.ToString();
            }
        }

        /// <summary>
        /// Resolved lazily: the first successful read goes from the course to its journal entry,
        /// then to the patient, then to the child record, and the result is kept in cpr.
        /// </summary>
        public string Cpr
        {
            get
            {
                if (!cprFetched)
                {
                    // If the course has no journal entry, the getter throws before cprFetched is
                    // set, so the next read tries the lookup again.
                    JournalEntryObject journal = Course.getJournalEntryObject();

                    if (journal == null)
                        throw new Exception("The NBO schema selected is not associated with a course.");

                    // The patient id is passed as a string. The cast to ChildObject throws
                    // InvalidCastException if the manager returns an object of another type.
                    ChildObject child = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(journal.PatientId.ToString());

                    // The flag is set before cpr is assigned, so a missing child is cached as a
                    // null Cpr and the data manager is not queried again.
                    cprFetched = true;

                    // A missing child record gives a null Cpr rather than an exception; otherwise
                    // the child's CprMassaged value is cached.
                    if (child != null)
                        cpr = child.CprMassaged;
                    else
                        cpr = null;
                }

                return cpr;
            }
        }
    }
}
