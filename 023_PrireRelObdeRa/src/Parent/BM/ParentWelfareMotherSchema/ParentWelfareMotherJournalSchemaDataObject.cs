/*
 * Holds one journal schema entry of result type TMSAW: a visit type key, a visit date, and two
 * groups of yes/no findings about the mother's physical and mental condition, each group with one
 * comment string. Every property carries an SKSCode attribute that pairs it with one of the
 * element code constants declared here. Each subclass, A1 here and B1, BA, C1 and D1 in the files
 * that follow, only presets ControlVisitType in its constructor.
 * ParentWelfareMotherSchemaVisitationType maps that key back to an enum value, so ControlVisitType
 * must be set before that property is read.
 */
using System;
using PrireRel.Journal;
using PrireRel.ObdeRa.Framework;
using log4net;
using System.Reflection;

namespace PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema
{
    /// <summary>
    /// Pins the visit type to the A1 key, so ParentWelfareMotherSchemaVisitationType returns A1 on
    /// a new instance; the B1, BA, C1 and D1 classes follow the same pattern.
    /// </summary>
    public class ParentWelfareMotherJournalSchemaDataObjectA1 : ParentWelfareMotherJournalSchemaDataObject
    {
        public ParentWelfareMotherJournalSchemaDataObjectA1()
        {
            ControlVisitType = new KlassString(CONST_PARENT_WELFARE_MOTHER_VISITATION_TYPE_KEY_A1);
        }
    }

    /// <summary>
    /// Shared base for every visit-type variant. It never assigns ControlVisitType itself, so an
    /// instance created directly has a null key until a caller sets one.
    /// </summary>
    public class ParentWelfareMotherJournalSchemaDataObject : JournalSchemaDataObject
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Visit-type keys held in ControlVisitType. The BA key ends in E, so the key suffix does
        /// not follow the enum name for that variant.
        /// </summary>
        public const string CONST_PARENT_WELFARE_MOTHER_VISITATION_TYPE_KEY_A1 = "TMSAWB001A";
        public const string CONST_PARENT_WELFARE_MOTHER_VISITATION_TYPE_KEY_B1 = "TMSAWB001B";
        public const string CONST_PARENT_WELFARE_MOTHER_VISITATION_TYPE_KEY_C1 = "TMSAWB001C";
        public const string CONST_PARENT_WELFARE_MOTHER_VISITATION_TYPE_KEY_D1 = "TMSAWB001D";
        public const string CONST_PARENT_WELFARE_MOTHER_VISITATION_TYPE_KEY_BA = "TMSAWB001E";

        /// <summary>
        /// Element codes for the visit type and visit date, attached to properties through SKSCode
        /// below.
        /// </summary>
        private const string ELEM_PARENT_WELFARE_MOTHER_CONTROL_VISIT_TYPE = "TMSAWA001";
        private const string ELEM_PARENT_WELFARE_MOTHER_VISITATION_DATE = "TMSAWA002";

        private const string ELEM_PARENT_WELFARE_MOTHERS_MENTAL_CONDITION_NO_COMMENTS = "TMSAWA003";
        private const string ELEM_PARENT_WELFARE_MOTHERS_MENTAL_CONDITION_SAD = "TMSAWA004";
        private const string ELEM_PARENT_WELFARE_MOTHERS_MENTAL_CONDITION_ANXIETY = "TMSAWA005";
        private const string ELEM_PARENT_WELFARE_MOTHERS_MENTAL_CONDITION_SLEEP = "TMSAWA006";
        private const string ELEM_PARENT_WELFARE_MOTHERS_MENTAL_CONDITION_TROUBLE_FREE = "TMSAWA007";
        private const string ELEM_PARENT_WELFARE_MOTHERS_MENTAL_CONDITION_OTHER = "TMSAWA008";
        private const string ELEM_PARENT_WELFARE_MOTHERS_MENTAL_CONDITION_REFERRED = "TMSAWA009";
        private const string ELEM_PARENT_WELFARE_MOTHERS_MENTAL_CONDITION_COMMENTS = "TMSAWA010";

        private const string ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_NO_COMMENTS = "TMSAWA011";
        private const string ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_BLEEDING = "TMSAWA012";
        private const string ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_PELVIS = "TMSAWA013";
        private const string ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_CRACKED_NIPPLES = "TMSAWA014";
        private const string ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_BREAST_TENDERNESS = "TMSAWA015";
        private const string ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_EARLIER_BREASTFEEDING_PROBLEMS = "TMSAWA016";
        private const string ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_BREAST_SURGERY = "TMSAWA017";
        private const string ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_PRECIPITATES = "TMSAWA018";
        private const string ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_SECTIO = "TMSAWA019";
        private const string ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_RUPTURE = "TMSAWA020";
        private const string ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_PAIN = "TMSAWA021";
        private const string ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_OTHER = "TMSAWA022";
        /// <summary>
        /// The referred flag uses code 024 and the comments use 023, the reverse of the order
        /// listed, so match these codes by value, not by position.
        /// </summary>
        private const string ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_REFERRED = "TMSAWA024";
        private const string ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_COMMENTS = "TMSAWA023";

        /// <summary>
        /// Result type for this schema; every element code in this class begins with the same
        /// prefix.
        /// </summary>
        protected override string GetResultType()
        {
            return "TMSAW";
        }

        #region Properties

        public bool HasNotBeenSaved { get; set; } // false is the default

        [SKSCode(ELEM_PARENT_WELFARE_MOTHER_CONTROL_VISIT_TYPE)]
        public KlassString ControlVisitType { get; set; }

        /// <summary>
        /// Left unset, this holds default(DateTime), which is DateTime.MinValue.
        /// </summary>
        [SKSCode(ELEM_PARENT_WELFARE_MOTHER_VISITATION_DATE)]
        public DateTime VisitationDate { get; set; }


        /// <summary>
        /// The physical-condition flags are independent booleans, so the no-comments flag and
        /// specific findings can all be true at once; nothing in this class enforces exclusivity
        /// between them.
        /// </summary>
        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_NO_COMMENTS)]
        public bool MothersHealthNoComments { get; set; }
        
        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_BLEEDING)]
        public bool MothersHealthBleeding { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_PELVIS)]
        public bool MothersHealthPelvis { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_CRACKED_NIPPLES)]
        public bool MothersHealthCrackedNipples { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_BREAST_TENDERNESS)]
        public bool MothersHealthBreastTenderness { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_EARLIER_BREASTFEEDING_PROBLEMS)]
        public bool MothersHealthEarlierBreastfeedingProblems { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_BREAST_SURGERY)]
        public bool MothersHealthBreastSurgery { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_PRECIPITATES)]
        public bool MothersHealthPrecipitates { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_SECTIO)]
        public bool MothersHealthSectio { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_RUPTURE)]
        public bool MothersHealthRupture { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_PAIN)]
        public bool MothersHealthPain { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_OTHER)]
        public bool MothersHealthOther { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_REFERRED)]
        public bool MothersHealthReferred { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_PHYSICAL_CONDITION_COMMENTS)]
        public string MothersHealthComments { get; set; }

        /// <summary>
        /// The mental-condition group has the same layout as the physical group: independent flags,
        /// a referred flag and one comment string.
        /// </summary>
        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_MENTAL_CONDITION_NO_COMMENTS)]
        public bool MotherMentalConditionNoComments { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_MENTAL_CONDITION_SAD)]
        public bool MotherMentalConditionSad { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_MENTAL_CONDITION_ANXIETY)]
        public bool MotherMentalConditionAnxiety { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_MENTAL_CONDITION_SLEEP)]
        public bool MotherMentalConditionSleep { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_MENTAL_CONDITION_TROUBLE_FREE)]
        public bool MotherMentalConditionTroublefree { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_MENTAL_CONDITION_OTHER)]
        public bool MotherMentalConditionOther { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_MENTAL_CONDITION_REFERRED)]
        public bool MotherMentalConditionReferred { get; set; }

        [SKSCode(ELEM_PARENT_WELFARE_MOTHERS_MENTAL_CONDITION_COMMENTS)]
        public string MotherMentalConditionComments { get; set; }
        #endregion Properties
        /// <summary>
        /// Editing is allowed whenever there is no header yet; once a header exists, the decision
        /// is handed to UIHelper.AllowJournalEdit with the header's documented date.
        /// </summary>
        public bool IsEditingAllowed()
        {
            if (Header == null) return true;
            return UIHelper.AllowJournalEdit(Header.DocumentedDate);
        }

        /// <summary>
        /// Compares the stored key for exact equality against the five keys and returns null for
        /// any other value. The order of the checks does not matter because the five keys are
        /// distinct. Reading this property throws NullReferenceException when ControlVisitType is
        /// null.
        /// </summary>
        public ParentWelfareMotherSchemaVisitationTypes? ParentWelfareMotherSchemaVisitationType
        {
            get
            {
                if (ControlVisitType.Value == CONST_PARENT_WELFARE_MOTHER_VISITATION_TYPE_KEY_BA)
                {
                    return ParentWelfareMotherSchemaVisitationTypes.BA;
                }

                if (ControlVisitType.Value == CONST_PARENT_WELFARE_MOTHER_VISITATION_TYPE_KEY_A1)
                {
                    return ParentWelfareMotherSchemaVisitationTypes.A1;
                }

                if (ControlVisitType.Value == CONST_PARENT_WELFARE_MOTHER_VISITATION_TYPE_KEY_B1)
                {
                    return ParentWelfareMotherSchemaVisitationTypes.B1;
                }

                if (ControlVisitType.Value == CONST_PARENT_WELFARE_MOTHER_VISITATION_TYPE_KEY_C1)
                {
                    return ParentWelfareMotherSchemaVisitationTypes.C1;
                }

                if (ControlVisitType.Value == CONST_PARENT_WELFARE_MOTHER_VISITATION_TYPE_KEY_D1)
                {
                    return ParentWelfareMotherSchemaVisitationTypes.D1;
                }
                return null;
            }
        }
    }
}
