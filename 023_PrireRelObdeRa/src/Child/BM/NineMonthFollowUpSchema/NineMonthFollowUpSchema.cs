/*
 * Maps a nine-to-ten-month follow-up journal schema between nullable flags and the journal's coded
 * result tree, and plugs that mapping into a one-item business manager.
 * JournalSchemaNineMonthFollowUpDataObject turns a visitation date, the people present and six
 * areas of five answer flags each into a single result whose sub-results carry element and answer
 * codes. setFromResult reads such a result back. NineMonthFollowUpBusinessManager supplies that
 * data object, the diagnose and intervention codes, a save hook and a text note builder. Writing
 * depends on hasChanges, which reading clears, so a freshly loaded object writes nothing until
 * hasChanges is set again.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.Journal.ArcheTypes;

namespace PrireRel.ObdeRa.Child.BM.NineMonthFollowUpSchema
{
    /// <summary>
    /// Holds one filled-in schema as nullable flags. On write, a flag that is null and a flag that
    /// is false are treated the same, and only true is ever stored or restored.
    /// </summary>
    public class JournalSchemaNineMonthFollowUpDataObject : JournalSchemaDataObject
    {
        /// <summary>
        /// Result type of the top-level result. GetResultType hands it to the base class, and
        /// getJournalInterventionResults stamps it on the outer result, so both always agree.
        /// </summary>
        private const string RESULT_TYPE = "TMSAX";

        /// <summary>
        /// Element code of the date sub-result. On read, any sub-result with this type sets
        /// VisitationDate.
        /// </summary>
        private const string ELEM_VISITATION_DATE = "TMSAXA001";
        /// <summary>
        /// Element code shared by all three presence sub-results. Which person was present is told
        /// apart only by the answer code attached through KlassSimple.
        /// </summary>
        private const string ELEM_PRESENT_AT_VISITATION = "TMSAXA002";

        /// <summary>
        /// Element codes for the six areas. Each area is written as zero or more sub-results with
        /// the same element code and differing answer codes.
        /// </summary>
        private const string ELEM_EMPATHY = "TMSAXB002";
        private const string ELEM_ATTACHMENT = "TMSAXB003";
        private const string ELEM_COORDINATE = "TMSAXB004";
        private const string ELEM_SENSES = "TMSAXB005";
        private const string ELEM_LANGUAGE = "TMSAXB006";
        private const string ELEM_COMMUNICATE = "TMSAXB007";

        /// <summary>
        /// Answer codes for who was present. They are paired with ELEM_PRESENT_AT_VISITATION, not
        /// with an element of their own.
        /// </summary>
        private const string ELEM_PRESENT_AT_VISITATION_OTHERS = "TMSAXB001C";
        private const string ELEM_PRESENT_AT_VISITATION_FATHER = "TMSAXB001B";
        private const string ELEM_PRESENT_AT_VISITATION_MOTHER = "TMSAXB001A";

        /// <summary>
        /// Five answer codes per area, from no comments to can. Adding an area needs an ELEM_
        /// constant, five RESULT_ constants, five properties and matching blocks in both
        /// getJournalInterventionResults and setFromResult, kept in step.
        /// </summary>
        private const string RESULT_EMP_NO_COMMENTS = "TMSAXB002A";
        private const string RESULT_EMP_CANNOT_YET = "TMSAXB002B";
        private const string RESULT_EMP_CAN_WITH_HELP = "TMSAXB002C";
        private const string RESULT_EMP_CAN_ALMOST = "TMSAXB002D";
        private const string RESULT_EMP_CAN = "TMSAXB002E";
        private const string RESULT_ATT_NO_COMMENTS = "TMSAXB003A";
        private const string RESULT_ATT_CANNOT_YET = "TMSAXB003B";
        private const string RESULT_ATT_CAN_WITH_HELP = "TMSAXB003C";
        private const string RESULT_ATT_CAN_ALMOST = "TMSAXB003D";
        private const string RESULT_ATT_CAN = "TMSAXB003E";
        private const string RESULT_COO_NO_COMMENTS = "TMSAXB004A";
        private const string RESULT_COO_CANNOT_YET = "TMSAXB004B";
        private const string RESULT_COO_CAN_WITH_HELP = "TMSAXB004C";
        private const string RESULT_COO_CAN_ALMOST = "TMSAXB004D";
        private const string RESULT_COO_CAN = "TMSAXB004E";
        private const string RESULT_SENS_NO_COMMENTS = "TMSAXB005A";
        private const string RESULT_SENS_CANNOT_YET = "TMSAXB005B";
        private const string RESULT_SENS_CAN_WITH_HELP = "TMSAXB005C";
        private const string RESULT_SENS_CAN_ALMOST = "TMSAXB005D";
        private const string RESULT_SENS_CAN = "TMSAXB005E";
        private const string RESULT_LAN_NO_COMMENTS = "TMSAXB006A";
        private const string RESULT_LAN_CANNOT_YET = "TMSAXB006B";
        private const string RESULT_LAN_CAN_WITH_HELP = "TMSAXB006C";
        private const string RESULT_LAN_CAN_ALMOST = "TMSAXB006D";
        private const string RESULT_LAN_CAN = "TMSAXB006E";
        private const string RESULT_COMM_NO_COMMENTS = "TMSAXB007A";
        private const string RESULT_COMM_CANNOT_YET = "TMSAXB007B";
        private const string RESULT_COMM_CAN_WITH_HELP = "TMSAXB007C";
        private const string RESULT_COMM_CAN_ALMOST = "TMSAXB007D";
        private const string RESULT_COMM_CAN = "TMSAXB007E";


        // Service methods
        protected override string GetResultType(){
            // Same constant the outer result is written with.
            return RESULT_TYPE;
        }
        /// <summary>
        /// Fixed title. GenerateContinuationNote passes it, together with VisitationDate, to
        /// ContinuationNoteBuilder.
        /// </summary>
        public string SchemaTitel { get { return "9-10 måneders overgangsskema"; } }
        /// <summary>
        /// Reading Documented or DocumentedBy on an object without a Header throws a plain
        /// Exception rather than returning a default, so a header must be attached before either is
        /// read.
        /// </summary>
        public DateTime Documented { get { 
            if (this.Header == null) { throw new Exception("The 9-10 Month Interview schema selected does not have a header associated."); }
            return this.Header.DocumentedDate; } }
        public int DocumentedBy { get { 
            if (this.Header == null) { throw new Exception("The 9-10 Month Interview schema selected does not have a header associated."); }
            return this.Header.DocumentedBy; } }
        

        //Interne properties
        public DateTime VisitationDate { get; set; }
        /// <summary>
        /// Presence flags are independent: any combination of the three may be true, and each true
        /// flag yields its own sub-result.
        /// </summary>
        public bool? PresentOthers { get; set; }
        public bool? PresentFather { get; set; }
        public bool? PresentMother { get; set; }
        /// <summary>
        /// Five flags per area, one per answer code. Nothing here keeps them mutually exclusive. If
        /// two are true, both answers are written under the same element code, and a read that
        /// finds both sets both.
        /// </summary>
        public bool? EmpathyNoComments { get; set; }
        public bool? EmpathyCannotYet { get; set; }
        public bool? EmpathyCanWithHelp { get; set; }
        public bool? EmpathyCanAlmost { get; set; }
        public bool? EmpathyCan { get; set; }
        public bool? AttachmentNoComments { get; set; }
        public bool? AttachmentCannotYet { get; set; }
        public bool? AttachmentCanWithHelp { get; set; }
        public bool? AttachmentCanAlmost { get; set; }
        public bool? AttachmentCan { get; set; }
        public bool? CoordinateNoComments { get; set; }
        public bool? CoordinateCannotYet { get; set; }
        public bool? CoordinateCanWithHelp { get; set; }
        public bool? CoordinateCanAlmost { get; set; }
        public bool? CoordinateCan { get; set; }
        public bool? SensesNoComments { get; set; }
        public bool? SensesCannotYet { get; set; }
        public bool? SensesCanWithHelp { get; set; }
        public bool? SensesCanAlmost { get; set; }
        public bool? SensesCan { get; set; }
        public bool? LanguageNoComments { get; set; }
        public bool? LanguageCannotYet { get; set; }
        public bool? LanguageCanWithHelp { get; set; }
        public bool? LanguageCanAlmost { get; set; }
        public bool? LanguageCan { get; set; }
        public bool? CommunicateNoComments { get; set; }
        public bool? CommunicateCannotYet { get; set; }
        public bool? CommunicateCanWithHelp { get; set; }
        public bool? CommunicateCanAlmost { get; set; }
        public bool? CommunicateCan { get; set; }
      
        /// <summary>
        /// Builds one result of type RESULT_TYPE whose SubResults hold the visitation date,
        /// followed by one KlassSimple result for each true flag, in the order presence, empathy,
        /// attachment, coordinate, senses, language, communicate. Example: with PresentMother true,
        /// EmpathyCan true and all else null, it gives three sub-results: the date,
        /// (ELEM_PRESENT_AT_VISITATION, mother code) and (ELEM_EMPATHY, RESULT_EMP_CAN).
        /// </summary>
        public override JournalInterventionResultObject[] getJournalInterventionResults()
        {
            // With no pending changes an empty array is returned instead of a result, so an
            // untouched or just-loaded schema writes nothing.
            if (this.hasChanges == false)
                return new JournalInterventionResultObject[0];

            JournalInterventionResultObject result = new JournalInterventionResultObject();
            result.ResultType = RESULT_TYPE;
            result.SubResults = new List<JournalInterventionResultObject>();

            // The date is always added, even when VisitationDate was never set and still holds
            // DateTime's default value.
            result.SubResults.Add(new DateSimple(ELEM_VISITATION_DATE, this.VisitationDate).Result);

            // The null check comes before the cast because casting a null bool? to bool throws.
            // Null and false both add nothing.
            if (this.PresentOthers != null)
            {
                if ((bool)this.PresentOthers)
                    result.SubResults.Add(new KlassSimple(ELEM_PRESENT_AT_VISITATION, ELEM_PRESENT_AT_VISITATION_OTHERS).Result);
            }
            if (this.PresentFather != null)
            {
                if ((bool)this.PresentFather)
                    result.SubResults.Add(new KlassSimple(ELEM_PRESENT_AT_VISITATION, ELEM_PRESENT_AT_VISITATION_FATHER).Result);
            }
            if (this.PresentMother != null)
            {
                if ((bool)this.PresentMother)
                    result.SubResults.Add(new KlassSimple(ELEM_PRESENT_AT_VISITATION, ELEM_PRESENT_AT_VISITATION_MOTHER).Result);
            }

            // Each empathy flag maps to one answer code under ELEM_EMPATHY. Every area below
            // repeats this pattern, so a change to one block usually needs the matching change in
            // setFromResult.
            if (this.EmpathyNoComments != null)
            {
                if ((bool)this.EmpathyNoComments)
                    result.SubResults.Add(new KlassSimple(ELEM_EMPATHY, RESULT_EMP_NO_COMMENTS).Result);
            }
            if (this.EmpathyCannotYet != null)
            {
                if ((bool)this.EmpathyCannotYet) 
                    result.SubResults.Add(new KlassSimple(ELEM_EMPATHY, RESULT_EMP_CANNOT_YET).Result);
            }
            if (this.EmpathyCanWithHelp != null)
            {
                if ((bool)this.EmpathyCanWithHelp)
                    result.SubResults.Add(new KlassSimple(ELEM_EMPATHY, RESULT_EMP_CAN_WITH_HELP).Result);
            }
            if (this.EmpathyCanAlmost != null)
            {
                if ((bool)this.EmpathyCanAlmost)
                    result.SubResults.Add(new KlassSimple(ELEM_EMPATHY, RESULT_EMP_CAN_ALMOST).Result);
            }
            if (this.EmpathyCan != null)
            {
                if ((bool)this.EmpathyCan)
                    result.SubResults.Add(new KlassSimple(ELEM_EMPATHY, RESULT_EMP_CAN).Result);
            }

            // Attachment answers, same scheme as empathy, under ELEM_ATTACHMENT.
            if (this.AttachmentNoComments != null)
            {
                if ((bool)this.AttachmentNoComments)
                    result.SubResults.Add(new KlassSimple(ELEM_ATTACHMENT, RESULT_ATT_NO_COMMENTS).Result);
            }
            if (this.AttachmentCannotYet != null)
            {
                if ((bool)this.AttachmentCannotYet)
                    result.SubResults.Add(new KlassSimple(ELEM_ATTACHMENT, RESULT_ATT_CANNOT_YET).Result);
            }
            if (this.AttachmentCanWithHelp != null)
            {
                if ((bool)this.AttachmentCanWithHelp)
                    result.SubResults.Add(new KlassSimple(ELEM_ATTACHMENT, RESULT_ATT_CAN_WITH_HELP).Result);
            }
            if (this.AttachmentCanAlmost != null)
            {
                if ((bool)this.AttachmentCanAlmost)
                    result.SubResults.Add(new KlassSimple(ELEM_ATTACHMENT, RESULT_ATT_CAN_ALMOST).Result);
            }
            if (this.AttachmentCan != null)
            {
                if ((bool)this.AttachmentCan)
                    result.SubResults.Add(new KlassSimple(ELEM_ATTACHMENT, RESULT_ATT_CAN).Result);
            }

            // Coordinate answers, same scheme, under ELEM_COORDINATE.
            if (this.CoordinateNoComments != null)
            {
                if ((bool)this.CoordinateNoComments)
                    result.SubResults.Add(new KlassSimple(ELEM_COORDINATE, RESULT_COO_NO_COMMENTS).Result);
            }
            if (this.CoordinateCannotYet != null)
            {
                if ((bool)this.CoordinateCannotYet)
                    result.SubResults.Add(new KlassSimple(ELEM_COORDINATE, RESULT_COO_CANNOT_YET).Result);
            }
            if (this.CoordinateCanWithHelp != null)
            {
                if ((bool)this.CoordinateCanWithHelp)
                    result.SubResults.Add(new KlassSimple(ELEM_COORDINATE, RESULT_COO_CAN_WITH_HELP).Result);
            }
            if (this.CoordinateCanAlmost != null)
            {
                if ((bool)this.CoordinateCanAlmost)
                    result.SubResults.Add(new KlassSimple(ELEM_COORDINATE, RESULT_COO_CAN_ALMOST).Result);
            }
            if (this.CoordinateCan != null)
            {
                if ((bool)this.CoordinateCan)
                    result.SubResults.Add(new KlassSimple(ELEM_COORDINATE, RESULT_COO_CAN).Result);
            }

            // Senses answers, same scheme, under ELEM_SENSES.
            if (this.SensesNoComments != null)
            {
                if ((bool)this.SensesNoComments)
                    result.SubResults.Add(new KlassSimple(ELEM_SENSES, RESULT_SENS_NO_COMMENTS).Result);
            }
            if (this.SensesCannotYet != null)
            {
                if ((bool)this.SensesCannotYet)
                    result.SubResults.Add(new KlassSimple(ELEM_SENSES, RESULT_SENS_CANNOT_YET).Result);
            }
            if (this.SensesCanWithHelp != null)
            {
                if ((bool)this.SensesCanWithHelp)
                    result.SubResults.Add(new KlassSimple(ELEM_SENSES, RESULT_SENS_CAN_WITH_HELP).Result);
            }
            if (this.SensesCanAlmost != null)
            {
                if ((bool)this.SensesCanAlmost)
                    result.SubResults.Add(new KlassSimple(ELEM_SENSES, RESULT_SENS_CAN_ALMOST).Result);
            }
            if (this.SensesCan != null)
            {
                if ((bool)this.SensesCan)
                    result.SubResults.Add(new KlassSimple(ELEM_SENSES, RESULT_SENS_CAN).Result);
            }

            // Language answers, same scheme, under ELEM_LANGUAGE.
            if (this.LanguageNoComments != null)
            {
                if ((bool)this.LanguageNoComments)
                    result.SubResults.Add(new KlassSimple(ELEM_LANGUAGE, RESULT_LAN_NO_COMMENTS).Result);
            }
            if (this.LanguageCannotYet != null)
            {
                if ((bool)this.LanguageCannotYet)
                    result.SubResults.Add(new KlassSimple(ELEM_LANGUAGE, RESULT_LAN_CANNOT_YET).Result);
            }
            if (this.LanguageCanWithHelp != null)
            {
                if ((bool)this.LanguageCanWithHelp)
                    result.SubResults.Add(new KlassSimple(ELEM_LANGUAGE, RESULT_LAN_CAN_WITH_HELP).Result);
            }
            if (this.LanguageCanAlmost != null)
            {
                if ((bool)this.LanguageCanAlmost)
                    result.SubResults.Add(new KlassSimple(ELEM_LANGUAGE, RESULT_LAN_CAN_ALMOST).Result);
            }
            if (this.LanguageCan != null)
            {
                if ((bool)this.LanguageCan)
                    result.SubResults.Add(new KlassSimple(ELEM_LANGUAGE, RESULT_LAN_CAN).Result);
            }

            // Communicate answers, same scheme, under ELEM_COMMUNICATE; this is the last group
            // before the result is returned.
            if (this.CommunicateNoComments != null)
            {
                if ((bool)this.CommunicateNoComments)
                    result.SubResults.Add(new KlassSimple(ELEM_COMMUNICATE, RESULT_COMM_NO_COMMENTS).Result);
            }
            if (this.CommunicateCannotYet != null)
            {
                if ((bool)this.CommunicateCannotYet)
                    result.SubResults.Add(new KlassSimple(ELEM_COMMUNICATE, RESULT_COMM_CANNOT_YET).Result);
            }
            if (this.CommunicateCanWithHelp != null)
            {
                if ((bool)this.CommunicateCanWithHelp)
                    result.SubResults.Add(new KlassSimple(ELEM_COMMUNICATE, RESULT_COMM_CAN_WITH_HELP).Result);
            }
            if (this.CommunicateCanAlmost != null)
            {
                if ((bool)this.CommunicateCanAlmost)
                    result.SubResults.Add(new KlassSimple(ELEM_COMMUNICATE, RESULT_COMM_CAN_ALMOST).Result);
            }
            if (this.CommunicateCan != null)
            {
                if ((bool)this.CommunicateCan)
                    result.SubResults.Add(new KlassSimple(ELEM_COMMUNICATE, RESULT_COMM_CAN).Result);
            }
            // The array holds exactly one element here, which matches setFromResult, since it
            // reads only index 0.
            return new JournalInterventionResultObject[] { result };
        }

        /// <summary>
        /// Restores the flags from a previously written result. It takes the first array element,
        /// orders its sub-results with InterventionResultSorter, and dispatches each one by its
        /// element code and then its answer code. Only true is ever assigned, so a flag with no
        /// matching sub-result keeps its current value, which is null on a new object. Calling this
        /// on an object that already has flags set does not clear them.
        /// </summary>
        public override void setFromResult(JournalInterventionResultObject[] JIRO)
        {
            
            // Assumes at least one element: an empty array throws, and any elements after the
            // first are ignored.
            JournalInterventionResultObject result = JIRO[0];
            
            // Reused for each sub-result. It only holds the answer code of the item currently
            // being matched.
            string klassId = "";
            List<JournalInterventionResultObject> sortedList = result.SubResults;
            // Sorting happens before the loop. Each item only sets its own property, so order
            // matters only for VisitationDate: if more than one date sub-result is present, the
            // last one after sorting wins.
            sortedList.Sort(new InterventionResultSorter());
            foreach (JournalInterventionResultObject JIRO_Item in sortedList)
            {                
                // A sub-result whose element code is not listed here, or whose answer code matches
                // no constant in its group, is skipped without error.
                if (JIRO_Item.ResultType == ELEM_VISITATION_DATE)
                    this.VisitationDate = new DateSimple(JIRO_Item).DateValue;                
                else if (JIRO_Item.ResultType == ELEM_PRESENT_AT_VISITATION)
                {
                    // KlassSimple wraps the sub-result to read its answer code. The comparisons
                    // below use C# string equality, which is ordinal and case-sensitive.
                    klassId = new KlassSimple(JIRO_Item).KlassIdValue;
                    if (klassId == ELEM_PRESENT_AT_VISITATION_OTHERS)
                        this.PresentOthers = true;
                    else if (klassId == ELEM_PRESENT_AT_VISITATION_FATHER)
                        this.PresentFather = true;
                    else if (klassId == ELEM_PRESENT_AT_VISITATION_MOTHER)
                        this.PresentMother = true;
                }
               
                    
                else if (JIRO_Item.ResultType == ELEM_EMPATHY)
                {
                    // Same dispatch as presence: the answer code picks which empathy flag becomes
                    // true.
                    klassId = new KlassSimple(JIRO_Item).KlassIdValue;
                    if (klassId == RESULT_EMP_NO_COMMENTS)
                        this.EmpathyNoComments = true;
                    else if (klassId == RESULT_EMP_CANNOT_YET)
                        this.EmpathyCannotYet = true;
                    else if (klassId == RESULT_EMP_CAN_WITH_HELP)
                        this.EmpathyCanWithHelp = true;
                    else if (klassId == RESULT_EMP_CAN_ALMOST)
                        this.EmpathyCanAlmost = true;
                    else if (klassId == RESULT_EMP_CAN)
                        this.EmpathyCan = true;
                }
                else if (JIRO_Item.ResultType == ELEM_ATTACHMENT)
                {
                    klassId = new KlassSimple(JIRO_Item).KlassIdValue;
                    if (klassId == RESULT_ATT_NO_COMMENTS)
                        this.AttachmentNoComments = true;
                    else if (klassId == RESULT_ATT_CANNOT_YET)
                        this.AttachmentCannotYet = true;
                    else if (klassId == RESULT_ATT_CAN_WITH_HELP)
                        this.AttachmentCanWithHelp = true;
                    else if (klassId == RESULT_ATT_CAN_ALMOST)
                        this.AttachmentCanAlmost = true;
                    else if (klassId == RESULT_ATT_CAN)
                        this.AttachmentCan = true;
                }
                else if (JIRO_Item.ResultType == ELEM_COORDINATE)
                {
                    klassId = new KlassSimple(JIRO_Item).KlassIdValue;
                    if (klassId == RESULT_COO_NO_COMMENTS)
                        this.CoordinateNoComments = true;
                    else if (klassId == RESULT_COO_CANNOT_YET)
                        this.CoordinateCannotYet = true;
                    else if (klassId == RESULT_COO_CAN_WITH_HELP)
                        this.CoordinateCanWithHelp = true;
                    else if (klassId == RESULT_COO_CAN_ALMOST)
                        this.CoordinateCanAlmost = true;
                    else if (klassId == RESULT_COO_CAN)
                        this.CoordinateCan = true;
                }
                else if (JIRO_Item.ResultType == ELEM_SENSES)
                {
                    klassId = new KlassSimple(JIRO_Item).KlassIdValue;
                    if (klassId == RESULT_SENS_NO_COMMENTS)
                        this.SensesNoComments = true;
                    else if (klassId == RESULT_SENS_CANNOT_YET)
                        this.SensesCannotYet = true;
                    else if (klassId == RESULT_SENS_CAN_WITH_HELP)
                        this.SensesCanWithHelp = true;
                    else if (klassId == RESULT_SENS_CAN_ALMOST)
                        this.SensesCanAlmost = true;
                    else if (klassId == RESULT_SENS_CAN)
                        this.SensesCan = true;
                }
                else if (JIRO_Item.ResultType == ELEM_LANGUAGE)
                {
                    klassId = new KlassSimple(JIRO_Item).KlassIdValue;
                    if (klassId == RESULT_LAN_NO_COMMENTS)
                        this.LanguageNoComments = true;
                    else if (klassId == RESULT_LAN_CANNOT_YET)
                        this.LanguageCannotYet = true;
                    else if (klassId == RESULT_LAN_CAN_WITH_HELP)
                        this.LanguageCanWithHelp = true;
                    else if (klassId == RESULT_LAN_CAN_ALMOST)
                        this.LanguageCanAlmost = true;
                    else if (klassId == RESULT_LAN_CAN)
                        this.LanguageCan = true;
                }
                else if (JIRO_Item.ResultType == ELEM_COMMUNICATE)
                {
                    klassId = new KlassSimple(JIRO_Item).KlassIdValue;
                    if (klassId == RESULT_COMM_NO_COMMENTS)
                        this.CommunicateNoComments = true;
                    else if (klassId == RESULT_COMM_CANNOT_YET)
                        this.CommunicateCannotYet = true;
                    else if (klassId == RESULT_COMM_CAN_WITH_HELP)
                        this.CommunicateCanWithHelp = true;
                    else if (klassId == RESULT_COMM_CAN_ALMOST)
                        this.CommunicateCanAlmost = true;
                    else if (klassId == RESULT_COMM_CAN)
                        this.CommunicateCan = true;
                }                
            }
            // Cleared last so that loading stored data does not itself count as a change.
            // getJournalInterventionResults then returns an empty array until hasChanges is set
            // again.
            this.hasChanges = false;
        }

    }


    /// <summary>
    /// Journal manager for this schema. The constructor hands the entity and the two journal
    /// managers to GenericOneItemManager, and this class supplies the schema-specific overrides.
    /// </summary>
    public class NineMonthFollowUpBusinessManager : GenericOneItemManager
    {
        /// <summary>
        /// Codes returned through getDiagnoseCode and getInternvetionCode. They are static but not
        /// readonly, so an assignment anywhere would change them for every instance.
        /// </summary>
        private static string DIAGNOSE_CODE = "DZ010X";
        private static string INTERVENTION_CODE = "AUX30069";

        /// <summary>
        /// Passes all arguments straight to the base class and keeps no state of its own.
        /// </summary>
        public NineMonthFollowUpBusinessManager(int entityId, PrireRel.Journal.JournalInterventionResultManager JRM, PrireRel.Journal.JournalEntryManager JEM)
            : base(entityId, JRM, JEM)
        { }

        /// <summary>
        /// Supplies an empty data object of this schema's type, with all flags null and
        /// VisitationDate at its default.
        /// </summary>
        public override PrireRel.Journal.JournalSchemaDataObject newDataObject()
        {
            return new JournalSchemaNineMonthFollowUpDataObject();
        }

        protected override string getDiagnoseCode()
        {
            return DIAGNOSE_CODE;
        }
        protected override string getInternvetionCode()
        {
            return INTERVENTION_CODE;
        }
        /// <summary>
        /// Saving a schema creates a diagnose and an intervention for the named person and visitation day.
        /// </summary>
        /// <param name="journalSchemaDataObject"></param>
        protected override void OnJournalSchemaSaved(JournalSchemaDataObject journalSchemaDataObject)
        {
            // Base handling runs first, then the schema-specific step. The cast throws
            // InvalidCastException if anything other than this schema's data object is passed.
            base.OnJournalSchemaSaved(journalSchemaDataObject);
            this.AddJournalContinuationItems((JournalSchemaNineMonthFollowUpDataObject)journalSchemaDataObject);
        }

        private void AddJournalContinuationItems(JournalSchemaNineMonthFollowUpDataObject data)
        {
        }

        /// <summary>
        /// Builds a text note from the schema title and visitation date with a single section. Its
        /// answer list gets "Kan" only when EmpathyCan is true and is empty otherwise. No other
        /// flag is read here.
        /// </summary>
        internal string GenerateContinuationNote(JournalSchemaNineMonthFollowUpDataObject data)
        {
            ContinuationNoteBuilder cb = new ContinuationNoteBuilder(data.SchemaTitel, data.VisitationDate);
            List<string> la = new List<string>();            
            if (data.EmpathyCan != null)
            {
                if ((bool)data.EmpathyCan)
                    la.Add("Kan");
            }
            // The section label and the list are passed with false and two nulls, and the note
            // text is whatever ContinuationNoteBuilder.ToString returns.
            cb.AddSection("vise indlevelse i andre", la, false, null, null);
            return cb.ToString();
        }
    }
}
