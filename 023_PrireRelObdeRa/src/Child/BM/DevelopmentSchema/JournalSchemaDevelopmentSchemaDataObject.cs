/*
 * Holds one child development examination entry as a set of tri-state findings, a visit type, a
 * control visit type and a visitation date, and converts that set to and from a tree of journal
 * intervention results. The findings form groups, and each group has a normal-conditions flag. The
 * property setters keep each group exclusive: setting a finding to true clears the group's normal
 * flag, and setting the normal flag to true clears every finding in the group.
 * getJournalInterventionResults writes the fields as sub-results of one root result, and
 * setFromResult reads them back through the same setters, so the exclusivity rules also run while
 * loading.
 */
using System;
using System.Collections.Generic;
using PrireRel.Journal;
using NullableTypes;
using PrireRel.Journal.ArcheTypes;
using PrireRel.ObdeRa.Framework;
using log4net;
using System.Reflection;

namespace PrireRel.ObdeRa.Child.BM.DevelopmentSchema
{
    /// <summary>
    /// Two storage kinds are mixed. The original findings use NullableBoolean from the
    /// NullableTypes library and are always written out. The later findings use bool?, are named in
    /// lowercase, and are written only when they hold a value. Both kinds start without a value, so
    /// a fresh object reports HasNullValues as true until every checked field has been set or
    /// loaded.
    /// </summary>
    public class JournalSchemaDevelopmentSchemaDataObject : JournalSchemaDataObject
    {
        #region Constants

        /// <summary>
        /// Root result type for this schema. GetResultType returns it, and
        /// getJournalInterventionResults stamps it on the root result it builds, so both places
        /// always agree on one value.
        /// </summary>
        private const string RESULT_TYPE = "TMSAE";
        /// <summary>
        /// Each ELEM_ constant is the ResultType of one sub-result. The same constant is used when
        /// writing in getJournalInterventionResults and when matching in setFromResult. Changing a
        /// value therefore leaves stored entries under the old code unmatched: setFromResult skips
        /// them without error, and the field keeps its default.
        /// </summary>
        private const string ELEM_NORMAL_CONDITION_REFLEXES = "TMSAEA002";
        private const string ELEM_SUCKLING = "TMSAEA003";
        private const string ELEM_SEARCHING = "TMSAEA004";
        private const string ELEM_WALKING = "TMSAEA005";
        private const string ELEM_CREEPING_CRAWLING = "TMSAEA006";
        private const string ELEM_GRASPING = "TMSAEA007";
        private const string ELEM_MORO = "TMSAEA008";
        private const string ELEM_BABINSKI = "TMSAEA009";
        private const string ELEM_NORMAL_CONDITIONS_HEAD = "TMSAEA010";
        private const string ELEM_LARGE_FONTANELLE = "TMSAEA011";
        private const string ELEM_SYMMETRIC = "TMSAEA012";
        private const string ELEM_CRANIOTABES = "TMSAEA013";
        private const string ELEM_NORMAL_CONDITIONS_SKIN_NAVEL = "TMSAEA014";
        private const string ELEM_NAVEL = "TMSAEA015";
        private const string ELEM_SKIN_IN_DIAPER_REGION = "TMSAEA016";
        private const string ELEM_COLOURS = "TMSAEA017";
        /// <summary>
        /// The code values are not in declaration order here or elsewhere, but nothing depends on
        /// that. Lookups compare whole strings, and the order of sub-results in the saved tree
        /// follows the Add calls in getJournalInterventionResults, not these values.
        /// </summary>
        private const string ELEM_DRY_SKIN = "TMSAEA057";
        private const string ELEM_ECZEMA = "TMSAEA018";
        private const string ELEM_CRADLE_CAP = "TMSAEA019";
        private const string ELEM_NORMAL_CONDITIONS_MOTOR_SKILLS = "TMSAEA020";
        private const string ELEM_HOLDS_HEAD_IN_MID_POSITION = "TMSAEA021";
        private const string ELEM_RAISES_HEAD_AND_SHOULDERS_IN_STOMACH_POSITION = "TMSAEA022";
        private const string ELEM_SUPPORTS_SELF_ON_STRETCHED_ARMS_IN_STOMACH_POSITION = "TMSAEA023";
        private const string ELEM_ROLLS_FROM_STOMACH_TO_BACK = "TMSAEA024";
        private const string ELEM_ROLLS_FROM_BACK_TO_STOMACH = "TMSAEA025";
        private const string ELEM_PULLS_UP_BY_ARMS_FROM_SITTING_POSITION = "TMSAEA026";
        private const string ELEM_STANDS_ON_FLAT_FOOT = "TMSAEA027";
        private const string ELEM_IS_PREPARING_TO_CRAWL = "TMSAEA028";
        private const string ELEM_IS_PREPARING_TO_STAND_UP_WITH_SUPPORT = "TMSAEA029";
        private const string ELEM_SIT_STEADILY_WITHOUT_SUPPORT = "TMSAEA058";
        private const string ELEM_NORMAL_CONDITIONS_EYE_HAND_COORDINATION = "TMSAEA030";
        private const string ELEM_PUTS_HAND_IN_MOUTH = "TMSAEA031";
        private const string ELEM_SEES_HAND = "TMSAEA032";
        private const string ELEM_GRASPS = "TMSAEA033";
        private const string ELEM_HOLDS_ON = "TMSAEA034";
        private const string ELEM_RELEASES = "TMSAEA035";
        private const string ELEM_PINCER_GRIP = "TMSAEA036";
        private const string ELEM_NORMAL_CONDITIONS_VISION = "TMSAEA037";
        private const string ELEM_EYE_CONTACT = "TMSAEA038";
        private const string ELEM_FIXATES = "TMSAEA039";
        private const string ELEM_FOLLOWS90_DEGREE = "TMSAEA040";
        private const string ELEM_FOLLOWS180_DEGREE = "TMSAEA041";
        private const string ELEM_SQUINTS = "TMSAEA042";
        private const string ELEM_NORMAL_CONDITIONS_COMMUNICATION = "TMSAEA043";
        private const string ELEM_SMILES = "TMSAEA044";
        private const string ELEM_BABBLES = "TMSAEA045";
        private const string ELEM_NORMAL_CONDITIONS_TACTILE_SENSE = "TMSAEA047";
        private const string ELEM_TOUCH_IS_COMFORT = "TMSAEA048";
        private const string ELEM_NORMAL_CONDITIONS_MALFORMATIONS = "TMSAEA049";
        private const string ELEM_EARS = "TMSAEA050";
        private const string ELEM_EYES = "TMSAEA051";
        private const string ELEM_ORAL_CAVITY = "TMSAEA052";
        private const string ELEM_EXTREMITIES = "TMSAEA053";
        private const string ELEM_GENITALS = "TMSAEA054";
        private const string ELEM_PELVIS = "TMSAEA055";
        /// <summary>
        /// Tags the string value of VisitType, which is stored through KlassSimple rather than
        /// BinarySimple. ELEM_CONTROL_VISIT_TYPE below does the same for ControlVisitType.
        /// </summary>
        private const string ELEM_VISIT_TYPE = "TMSAEA056";
        /// <summary>
        /// The parent-observation codes come in normal and abnormal pairs. Each code maps to its
        /// own independent field, and no setter links the two members of a pair.
        /// </summary>
        private const string ELEM_NORMAL_CONDITIONS_PARENT_SOUND = "TMSAEA059";
        private const string ELEM_ABNORMAL_CONDITIONS_PARENT_SOUND = "TMSAEA060";
        private const string ELEM_NORMAL_CONDITIONS_PARENT_VISION = "TMSAEA061";
        private const string ELEM_ABNORMAL_CONDITIONS_PARENT_VISION = "TMSAEA062";
        private const string ELEM_NORMAL_CONDITIONS_PARENT_SQUINTING = "TMSAEA063";
        private const string ELEM_ABNORMAL_CONDITIONS_PARENT_SQUINTING = "TMSAEA064";
        private const string ELEM_NORMAL_CONDITIONS_PARENT_SEPARATIONS = "TMSAEA065";
        private const string ELEM_ABNORMAL_CONDITIONS_PARENT_SEPARATIONS = "TMSAEA066";
        private const string ELEM_CONTROL_VISIT_TYPE = "TMSAEA067";
        /// <summary>
        /// These lowercase-named codes belong to the bool? fields. Their sub-results appear in the
        /// saved tree only when the field has a value, so an absent element on load simply leaves
        /// the field null.
        /// </summary>
        private const string ELEM_bagesteFontanelle = "TMSAEA068";
        private const string ELEM_kraniefurer = "TMSAEA069";
        private const string ELEM_haematom = "TMSAEA070";
        private const string ELEM_clavikelfraktur = "TMSAEA071";
        private const string ELEM_torticollis = "TMSAEA072";
        private const string ELEM_gulsot = "TMSAEA073";
        private const string ELEM_haemangiom = "TMSAEA074";
        private const string ELEM_mongolpletter = "TMSAEA075";
        private const string ELEM_troeske = "TMSAEA076";
        private const string ELEM_tonus = "TMSAEA077";
        /// <summary>
        /// Public keys that ControlVisitType is compared against in
        /// DevelopmentSchemaVisitationTypes. A control visit type equal to none of the four maps to
        /// no enum value. Because they are public, code outside this class can test or assign the
        /// same keys.
        /// </summary>
        public const string CONST_VISITATION_TYPE_KEY_A1 = "TMSAEB001A";
        public const string CONST_VISITATION_TYPE_KEY_B1 = "TMSAEB001B";
        public const string CONST_VISITATION_TYPE_KEY_C1 = "TMSAEB001C";
        public const string CONST_VISITATION_TYPE_KEY_D1 = "TMSAEB001D";
        /// <summary>
        /// Tags the DateSimple sub-result that carries VisitationDate. That sub-result is written
        /// on every save, whether or not a date was ever assigned.
        /// </summary>
        public const string ELEM_VISITATION_DATE = "TMSAEA078";
        /// <summary>
        /// Like the lowercase codes above, these three tag bool? fields that are written only when
        /// set. ELEM_BABBLES_VARIED belongs to the communication group, and the other two belong to
        /// the motor skills group.
        /// </summary>
        private const string ELEM_HEADCONTROLWHILESITTING = "TMSAEA079";
        private const string ELEM_MOVESTHINGSBETWEENHANDS = "TMSAEA080";
        private const string ELEM_BABBLES_VARIED = "TMSAEA046";


        #endregion Constants

        #region Local Variables

        /// <summary>
        /// Classification id read from KlassSimple.KlassIdValue on load. It stays null until set or
        /// loaded, and HasNullValues counts a null here as missing.
        /// </summary>
        private string _visitType;

        /// <summary>
        /// Compared as a plain string against the four CONST_VISITATION_TYPE_KEY values.
        /// HasNullValues does not check it, so it may be null on a record that otherwise reports
        /// complete.
        /// </summary>
        private string _controlVisitType;

        /// <summary>
        /// Parent observation flags for sound, vision, squinting and separations. Their setters
        /// only store the value and trigger no cascade, so normal and abnormal can both be true at
        /// once.
        /// </summary>
        private NullableBoolean _normalConditionsParentObservationSound = NullableBoolean.Null;
        private NullableBoolean _abnormalConditionsParentObservationsSound = NullableBoolean.Null;
        private NullableBoolean _normalConditionsParentObservationVision = NullableBoolean.Null;
        private NullableBoolean _abnormalConditionsParentObservationVision = NullableBoolean.Null;
        private NullableBoolean _normalConditionsParentObservationSquinting = NullableBoolean.Null;
        private NullableBoolean _abnormalConditionsParentObservationSquinting = NullableBoolean.Null;
        private NullableBoolean _normalConditionsParentObservationSeparations = NullableBoolean.Null;
        private NullableBoolean _abnormalConditionsParentObservationSeparations = NullableBoolean.Null;

        /// <summary>
        /// Malformation group: five findings plus _normalConditionsMalformations. A true finding
        /// clears the normal flag, and a true normal flag clears all five.
        /// </summary>
        private NullableBoolean _genitals = NullableBoolean.Null;
        private NullableBoolean _extremities = NullableBoolean.Null;
        private NullableBoolean _oralCavity = NullableBoolean.Null;
        private NullableBoolean _eyes = NullableBoolean.Null;
        private NullableBoolean _ears = NullableBoolean.Null;
        private NullableBoolean _normalConditionsMalformations = NullableBoolean.Null;

        /// <summary>
        /// Tactile group with only one finding, so TouchIsComfort and NormalConditionsTactileSense
        /// act as a mutually exclusive pair.
        /// </summary>
        private NullableBoolean _touchIsComfort = NullableBoolean.Null;
        private NullableBoolean _normalConditionsTactileSense = NullableBoolean.Null;

        /// <summary>
        /// Communication group (_babbles, _smiles and the bool? babblesVaried), followed by the
        /// vision group's five findings and its normal flag.
        /// </summary>
        private NullableBoolean _babbles = NullableBoolean.Null;
        private NullableBoolean _smiles = NullableBoolean.Null;
        private NullableBoolean _normalConditionsCommunication = NullableBoolean.Null;
        private NullableBoolean _squints = NullableBoolean.Null;
        private NullableBoolean _follows180Degree = NullableBoolean.Null;
        private NullableBoolean _follows90Degree = NullableBoolean.Null;
        private NullableBoolean _fixates = NullableBoolean.Null;
        private NullableBoolean _eyeContact = NullableBoolean.Null;
        private NullableBoolean _normalConditionsVision = NullableBoolean.Null;
        /// <summary>
        /// Eye-hand coordination group: six findings and _normalConditionsEyeHandCoordination. The
        /// motor skills group follows, whose normal flag also governs three bool? fields further
        /// down.
        /// </summary>
        private NullableBoolean _pincerGrip = NullableBoolean.Null;
        private NullableBoolean _releases = NullableBoolean.Null;
        private NullableBoolean _holdsOn = NullableBoolean.Null;
        private NullableBoolean _grasps = NullableBoolean.Null;
        private NullableBoolean _seesHand = NullableBoolean.Null;
        private NullableBoolean _putsHandInMouth = NullableBoolean.Null;
        private NullableBoolean _normalConditionsEyeHandCoordination = NullableBoolean.Null;
        private NullableBoolean _sitSteadilyWithoutSupport = NullableBoolean.Null;
        private NullableBoolean _isPreparingToStandUpWithSupport = NullableBoolean.Null;
        private NullableBoolean _isPreparingToCrawl = NullableBoolean.Null;
        private NullableBoolean _standsOnFlatFoot = NullableBoolean.Null;
        private NullableBoolean _pullsUpByArmsFromSittingPosition = NullableBoolean.Null;
        private NullableBoolean _rollsFromBackToStomach = NullableBoolean.Null;
        private NullableBoolean _rollsFromStomachToBack = NullableBoolean.Null;
        private NullableBoolean _supportsSelfOnStretchedArmsInStomachPosition = NullableBoolean.Null;
        private NullableBoolean _raisesHeadAndShouldersInStomachPosition = NullableBoolean.Null;
        private NullableBoolean _holdsHeadInMidPosition = NullableBoolean.Null;
        private NullableBoolean _normalConditionsMotorSkills = NullableBoolean.Null;
        /// <summary>
        /// Skin and navel group. Six NullableBoolean findings are listed here; the bool? fields
        /// gulsot, haemangiom and troeske also belong to it through their setters.
        /// </summary>
        private NullableBoolean _cradleCap = NullableBoolean.Null;
        private NullableBoolean _eczema = NullableBoolean.Null;
        private NullableBoolean _drySkin = NullableBoolean.Null;
        private NullableBoolean _colours = NullableBoolean.Null;
        private NullableBoolean _skinInDiaperRegion = NullableBoolean.Null;
        private NullableBoolean _navel = NullableBoolean.Null;
        private NullableBoolean _normalConditionsSkinNavel = NullableBoolean.Null;
        /// <summary>
        /// Head group (three NullableBoolean findings plus five bool? fields below) and the reflex
        /// group (seven findings plus _normalConditionReflexes).
        /// </summary>
        private NullableBoolean _craniotabes = NullableBoolean.Null;
        private NullableBoolean _symmetric = NullableBoolean.Null;
        private NullableBoolean _largeFontanelle = NullableBoolean.Null;
        private NullableBoolean _normalConditionsHead = NullableBoolean.Null;
        private NullableBoolean _babinski = NullableBoolean.Null;
        private NullableBoolean _moro = NullableBoolean.Null;
        private NullableBoolean _grasping = NullableBoolean.Null;
        private NullableBoolean _creepingCrawling = NullableBoolean.Null;
        private NullableBoolean _walking = NullableBoolean.Null;
        private NullableBoolean _searching = NullableBoolean.Null;
        private NullableBoolean _suckling = NullableBoolean.Null;
        private NullableBoolean _normalConditionReflexes = NullableBoolean.Null;
        /// <summary>
        /// Initialised to null explicitly. A bool? defaults to null anyway, so the later fields
        /// without an initializer start in the same state.
        /// </summary>
        private bool? bagesteFontanelle = null;
        private bool? kraniefurer = null;
        private bool? haematom = null;
        private bool? clavikelfraktur = null;
        private bool? torticollis = null;
        private bool? gulsot = null;
        private bool? haemangiom = null;
        private bool? troeske = null;
        private bool? tonus = null;
        /// <summary>
        /// DateTime has no null state, so before assignment this holds default(DateTime), which is
        /// DateTime.MinValue. That value is then written by getJournalInterventionResults and
        /// printed by dumpToDebug.
        /// </summary>
        private DateTime visitationDate;
        private bool? headControlWhileSitting;
        private bool? movesThingsBetweenHands;
        private bool? babblesVaried;

        #endregion Local Variables

        #region JournalSchemaDataObect Members
        /// <summary>
        /// Override consumed by the base class; it supplies the same root type that
        /// getJournalInterventionResults uses.
        /// </summary>
        protected override string GetResultType()
        {
            return RESULT_TYPE;
        }
        #endregion JournalSchemaDataObject Members

        #region Constructor

        /// <summary>
        /// A record without a Header is treated as new and always editable. Otherwise the decision
        /// is delegated to UIHelper.AllowJournalEdit, using the header's documented date.
        /// </summary>
        public bool IsEditingAllowed()
        {
            // Null check first, so that reading DocumentedDate never happens on a missing header.
            if (this.Header == null) return true;
            return UIHelper.AllowJournalEdit(this.Header.DocumentedDate);
        }
        /// <summary>
        /// Reports whether any checked field still lacks a value. NullableBoolean fields are tested
        /// with IsNull, bool? fields with !HasValue, and the visit type with a null check.
        /// ControlVisitType and VisitationDate are not part of the test.
        /// </summary>
        public bool HasNullValues
        {
            get
            {
                // The || chain stops at the first missing value. Example: on a fresh object,
                // _normalConditionsParentObservationSound.IsNull is already true, so the property
                // returns true without evaluating the rest.
                return
                _normalConditionsParentObservationSound.IsNull ||
                _abnormalConditionsParentObservationsSound.IsNull ||
                _normalConditionsParentObservationVision.IsNull ||
                _abnormalConditionsParentObservationVision.IsNull ||
                _normalConditionsParentObservationSquinting.IsNull ||
                _abnormalConditionsParentObservationSquinting.IsNull ||
                _normalConditionsParentObservationSeparations.IsNull ||
                _abnormalConditionsParentObservationSeparations.IsNull ||
                _visitType == null ||
                _genitals.IsNull ||
                _extremities.IsNull ||
                _oralCavity.IsNull ||
                _eyes.IsNull ||
                _ears.IsNull ||
                _normalConditionsMalformations.IsNull ||
                _touchIsComfort.IsNull ||
                _normalConditionsTactileSense.IsNull ||
                !babblesVaried.HasValue ||
                _babbles.IsNull ||
                _smiles.IsNull ||
                _normalConditionsCommunication.IsNull ||
                _squints.IsNull ||
                _follows180Degree.IsNull ||
                _follows90Degree.IsNull ||
                _fixates.IsNull ||
                _eyeContact.IsNull ||
                _normalConditionsVision.IsNull ||
                _pincerGrip.IsNull ||
                _releases.IsNull ||
                _holdsOn.IsNull ||
                _grasps.IsNull ||
                _seesHand.IsNull ||
                _putsHandInMouth.IsNull ||
                _normalConditionsEyeHandCoordination.IsNull ||
                _sitSteadilyWithoutSupport.IsNull ||
                _isPreparingToStandUpWithSupport.IsNull ||
                _isPreparingToCrawl.IsNull ||
                _standsOnFlatFoot.IsNull ||
                _pullsUpByArmsFromSittingPosition.IsNull ||
                _rollsFromBackToStomach.IsNull ||
                _rollsFromStomachToBack.IsNull ||
                _supportsSelfOnStretchedArmsInStomachPosition.IsNull ||
                _raisesHeadAndShouldersInStomachPosition.IsNull ||
                _holdsHeadInMidPosition.IsNull ||
                _normalConditionsMotorSkills.IsNull ||
                _cradleCap.IsNull ||
                _eczema.IsNull ||
                _drySkin.IsNull ||
                _colours.IsNull ||
                _skinInDiaperRegion.IsNull ||
                _navel.IsNull ||
                _normalConditionsSkinNavel.IsNull ||
                _craniotabes.IsNull ||
                _symmetric.IsNull ||
                _largeFontanelle.IsNull ||
                _normalConditionsHead.IsNull ||
                _babinski.IsNull ||
                _moro.IsNull ||
                _grasping.IsNull ||
                _creepingCrawling.IsNull ||
                _walking.IsNull ||
                _searching.IsNull ||
                _suckling.IsNull ||
                _normalConditionReflexes.IsNull ||
                !this.bagesteFontanelle.HasValue ||
                !this.kraniefurer.HasValue ||
                !this.haematom.HasValue ||
                !this.clavikelfraktur.HasValue ||
                !this.torticollis.HasValue ||
                !this.gulsot.HasValue ||
                !this.haemangiom.HasValue ||
                !this.troeske.HasValue ||
                !this.tonus.HasValue ||
                !this.movesThingsBetweenHands.HasValue ||
                !this.headControlWhileSitting.HasValue;

            }
        }

        

        #endregion Constructor

        #region Properties


        /// <summary>
        /// Raw control visit type key. DevelopmentSchemaVisitationTypes reads the backing field, so
        /// assigning here changes the enum result at once.
        /// </summary>
        public string ControlVisitType
        {
            get { return _controlVisitType; }
            set { _controlVisitType = value; }
        }

        /// <summary>
        /// Plain pass-through, with no validation of range or kind. Any DateTime, including
        /// MinValue, is stored and later serialized unchanged.
        /// </summary>
        public DateTime VisitationDate
        {
            get
            {
                return this.visitationDate;
            }
            set
            {
                this.visitationDate = value;
            }
        }




        #region Baby Observations

        /// <summary>
        /// The parent observation properties store their value and do nothing else. None of them
        /// touch other fields, unlike the findings in the medical exam region.
        /// </summary>
        public NullableBoolean NormalConditionsParentObservationsSound
        {
            get { return _normalConditionsParentObservationSound; }
            set
            {
                _normalConditionsParentObservationSound = value;
            }
        }

        public NullableBoolean AbnormalConditionsParentObservationsSound
        {
            get { return _abnormalConditionsParentObservationsSound; }
            set { _abnormalConditionsParentObservationsSound = value; }
        }

        public NullableBoolean NormalConditionsParentObservationsVision
        {
            get { return _normalConditionsParentObservationVision; }
            set
            {
                _normalConditionsParentObservationVision = value;
            }
        }

        public NullableBoolean AbnormalConditionsParentObservationsVision
        {
            get { return _abnormalConditionsParentObservationVision; }
            set { _abnormalConditionsParentObservationVision = value; }
        }

        public NullableBoolean NormalConditionsParentObservationsSquinting
        {
            get { return _normalConditionsParentObservationSquinting; }
            set
            {
                _normalConditionsParentObservationSquinting = value;
            }
        }

        public NullableBoolean AbnormalConditionsParentObservationsSquinting
        {
            get { return _abnormalConditionsParentObservationSquinting; }
            set { _abnormalConditionsParentObservationSquinting = value; }
        }

        public NullableBoolean NormalConditionsParentObservationsSeparations
        {
            get { return _normalConditionsParentObservationSeparations; }
            set
            {
                _normalConditionsParentObservationSeparations = value;
            }
        }

        public NullableBoolean AbnormalConditionsParentObservationsSeparations
        {
            get { return _abnormalConditionsParentObservationSeparations; }
            set { _abnormalConditionsParentObservationSeparations = value; }
        }

        #endregion Baby Observations

        #region Medical Exam

        /// <summary>
        /// Free string with no cascade. On load it comes from a KlassSimple sub-result tagged
        /// ELEM_VISIT_TYPE.
        /// </summary>
        public string VisitType
        {
            get { return _visitType; }
            set { _visitType = value; }
        }

        /// <summary>
        /// Pattern shared by every finding setter: store the value first, then, only if it is true,
        /// set the group's normal flag to false. Example: Genitals = true sets _genitals to true
        /// and NormalConditionsMalformations to false. Assigning false or null leaves the normal
        /// flag as it was, so clearing a finding never restores "normal".
        /// </summary>
        public NullableBoolean Genitals
        {
            get { return _genitals; }
            set
            {
                _genitals = value;
                // The comparison with true is a NullableBoolean comparison, and only a true result
                // enters the branch. A null finding therefore never changes
                // NormalConditionsMalformations.
                if (_genitals == true) NormalConditionsMalformations = false;
            }
        }
        public NullableBoolean Extremities
        {
            get { return _extremities; }
            set
            {
                _extremities = value;
                if (_extremities == true) NormalConditionsMalformations = false;
            }
        }
        public NullableBoolean OralCavity
        {
            get { return _oralCavity; }
            set
            {
                _oralCavity = value;
                if (_oralCavity == true) NormalConditionsMalformations = false;
            }
        }
        public NullableBoolean Eyes
        {
            get { return _eyes; }
            set
            {
                _eyes = value;
                if (_eyes == true) NormalConditionsMalformations = false;
            }
        }
        public NullableBoolean Ears
        {
            get { return _ears; }
            set
            {
                _ears = value;
                if (_ears == true) NormalConditionsMalformations = false;
            }
        }

        /// <summary>
        /// The reverse direction of the group rule. Setting this to true assigns false to all five
        /// malformation findings through their setters. Those setters react only to true, so the
        /// cascade stops after one level and cannot loop back into this setter.
        /// </summary>
        public NullableBoolean NormalConditionsMalformations
        {
            get { return _normalConditionsMalformations; }
            set
            {
                _normalConditionsMalformations = value;
                // Setting false or null here leaves the findings untouched. Going from normal to
                // not normal does not imply any particular finding.
                if (_normalConditionsMalformations == true)
                {
                    // Each assignment goes through the property, not the field, so any logic added
                    // later to a finding setter also runs when the normal flag clears it.
                    Genitals = false;
                    Extremities = false;
                    OralCavity = false;
                    Eyes = false;
                    Ears = false;
                }
            }
        }

        /// <summary>
        /// Two-member group: a true TouchIsComfort forces NormalConditionsTactileSense to false,
        /// and the setter below does the reverse. At most one of the two can be true after any
        /// single assignment.
        /// </summary>
        public NullableBoolean TouchIsComfort
        {
            get { return _touchIsComfort; }
            set
            {
                _touchIsComfort = value;
                if (_touchIsComfort == true) NormalConditionsTactileSense = false;
            }
        }
        /// <summary>
        /// The mirror of TouchIsComfort. Setting either member to true, then the other to true,
        /// leaves only the last one true.
        /// </summary>
        public NullableBoolean NormalConditionsTactileSense
        {
            get { return _normalConditionsTactileSense; }
            set
            {
                _normalConditionsTactileSense = value;
                if (_normalConditionsTactileSense == true) TouchIsComfort = false;
            }
        }
        /// <summary>
        /// bool? member of the communication group. The HasValue &amp;&amp; Value test is the bool?
        /// form of the == true checks used by the NullableBoolean setters; null or false leave
        /// NormalConditionsCommunication alone.
        /// </summary>
        public bool? BabblesVaried
        {
            get { return this.babblesVaried; }
            set
            {
                this.babblesVaried = value;
                if (value.HasValue && value.Value == true) NormalConditionsCommunication = false;
            }
        }
        /// <summary>
        /// Same rule as Genitals, for the communication group. One true finding is enough to mark
        /// communication as not normal.
        /// </summary>
        public NullableBoolean Babbles
        {
            get { return _babbles; }
            set
            {
                _babbles = value;
                if (_babbles == true) NormalConditionsCommunication = false;
            }
        }
        public NullableBoolean Smiles
        {
            get { return _smiles; }
            set
            {
                _smiles = value;
                if (_smiles == true) NormalConditionsCommunication = false;
            }
        }
        /// <summary>
        /// A true value clears BabblesVaried, Babbles and Smiles. BabblesVaried receives a bool?
        /// false, while the other two receive NullableBoolean false through their own setters.
        /// </summary>
        public NullableBoolean NormalConditionsCommunication
        {
            get { return _normalConditionsCommunication; }
            set
            {
                _normalConditionsCommunication = value;
                if (_normalConditionsCommunication == true)
                {
                    this.BabblesVaried = false;
                    Babbles = false;
                    Smiles = false;
                }
            }
        }
        /// <summary>
        /// The vision group has five findings. Any of them becoming true sets
        /// NormalConditionsVision to false; the next four setters repeat this for the other
        /// findings.
        /// </summary>
        public NullableBoolean Squints
        {
            get { return _squints; }
            set
            {
                _squints = value;
                if (_squints == true)
                    NormalConditionsVision = false;
            }
        }
        public NullableBoolean Follows180Degree
        {
            get { return _follows180Degree; }
            set
            {
                _follows180Degree = value;
                if (_follows180Degree == true) NormalConditionsVision = false;
            }
        }
        public NullableBoolean Follows90Degree
        {
            get { return _follows90Degree; }
            set
            {
                _follows90Degree = value;
                if (_follows90Degree == true) NormalConditionsVision = false;
            }
        }
        public NullableBoolean Fixates
        {
            get { return _fixates; }
            set
            {
                _fixates = value;
                if (_fixates == true) NormalConditionsVision = false;
            }
        }
        public NullableBoolean EyeContact
        {
            get { return _eyeContact; }
            set
            {
                _eyeContact = value;
                if (_eyeContact == true) NormalConditionsVision = false;
            }
        }
        /// <summary>
        /// Clears the five vision findings when set to true. Example: with Squints true, setting
        /// NormalConditionsVision = true makes Squints false, and Squints' setter does not fire
        /// back because the new value is false.
        /// </summary>
        public NullableBoolean NormalConditionsVision
        {
            get { return _normalConditionsVision; }
            set
            {
                _normalConditionsVision = value;
                if (_normalConditionsVision == true)
                {
                    EyeContact = false;
                    Fixates = false;
                    Follows90Degree = false;
                    Follows180Degree = false;
                    Squints = false;
                }
            }
        }

        /// <summary>
        /// First of six eye-hand findings, each clearing NormalConditionsEyeHandCoordination when
        /// set to true.
        /// </summary>
        public NullableBoolean PincerGrip
        {
            get { return _pincerGrip; }
            set
            {
                _pincerGrip = value;
                if (_pincerGrip == true)
                    NormalConditionsEyeHandCoordination = false;
            }
        }
        public NullableBoolean Releases
        {
            get { return _releases; }
            set
            {
                _releases = value;
                if (_releases == true)
                    NormalConditionsEyeHandCoordination = false;
            }
        }
        public NullableBoolean HoldsOn
        {
            get { return _holdsOn; }
            set
            {
                _holdsOn = value;
                if (_holdsOn == true)
                    NormalConditionsEyeHandCoordination = false;
            }
        }
        public NullableBoolean Grasps
        {
            get { return _grasps; }
            set
            {
                _grasps = value;
                if (_grasps == true)
                    NormalConditionsEyeHandCoordination = false;
            }
        }
        public NullableBoolean SeesHand
        {
            get { return _seesHand; }
            set
            {
                _seesHand = value;
                if (_seesHand == true)
                    NormalConditionsEyeHandCoordination = false;
            }
        }
        public NullableBoolean PutsHandInMouth
        {
            get { return _putsHandInMouth; }
            set
            {
                _putsHandInMouth = value;
                if (_putsHandInMouth == true)
                    NormalConditionsEyeHandCoordination = false;
            }
        }
        /// <summary>
        /// A true value sets all six eye-hand findings to false in one step.
        /// </summary>
        public NullableBoolean NormalConditionsEyeHandCoordination
        {
            get { return _normalConditionsEyeHandCoordination; }
            set
            {
                _normalConditionsEyeHandCoordination = value;
                if (_normalConditionsEyeHandCoordination == true)
                {
                    PincerGrip = false;
                    Releases = false;
                    HoldsOn = false;
                    Grasps = false;
                    SeesHand = false;
                    PutsHandInMouth = false;
                }
            }
        }
        /// <summary>
        /// First of the motor skills findings. Thirteen properties feed
        /// NormalConditionsMotorSkills: ten NullableBoolean ones starting here and three bool? ones
        /// after HoldsHeadInMidPosition.
        /// </summary>
        public NullableBoolean SitSteadilyWithoutSupport
        {
            get { return _sitSteadilyWithoutSupport; }
            set
            {
                _sitSteadilyWithoutSupport = value;
                if (_sitSteadilyWithoutSupport == true)
                    NormalConditionsMotorSkills = false;
            }
        }
        public NullableBoolean IsPreparingToStandUpWithSupport
        {
            get { return _isPreparingToStandUpWithSupport; }
            set
            {
                _isPreparingToStandUpWithSupport = value;
                if (_isPreparingToStandUpWithSupport == true)
                    NormalConditionsMotorSkills = false;
            }
        }
        public NullableBoolean IsPreparingToCrawl
        {
            get { return _isPreparingToCrawl; }
            set
            {
                _isPreparingToCrawl = value;
                if (_isPreparingToCrawl == true)
                    NormalConditionsMotorSkills = false;
            }
        }
        public NullableBoolean StandsOnFlatFoot
        {
            get { return _standsOnFlatFoot; }
            set
            {
                _standsOnFlatFoot = value;
                if (_standsOnFlatFoot == true)
                    NormalConditionsMotorSkills = false;
            }
        }
        public NullableBoolean PullsUpByArmsFromSittingPosition
        {
            get { return _pullsUpByArmsFromSittingPosition; }
            set
            {
                _pullsUpByArmsFromSittingPosition = value;
                if (_pullsUpByArmsFromSittingPosition == true)
                    NormalConditionsMotorSkills = false;
            }
        }
        public NullableBoolean RollsFromBackToStomach
        {
            get { return _rollsFromBackToStomach; }
            set
            {
                _rollsFromBackToStomach = value;
                if (_rollsFromBackToStomach == true)
                    NormalConditionsMotorSkills = false;
            }
        }
        public NullableBoolean RollsFromStomachToBack
        {
            get { return _rollsFromStomachToBack; }
            set
            {
                _rollsFromStomachToBack = value;
                if (_rollsFromStomachToBack == true)
                    NormalConditionsMotorSkills = false;
            }
        }
        public NullableBoolean SupportsSelfOnStretchedArmsInStomachPosition
        {
            get { return _supportsSelfOnStretchedArmsInStomachPosition; }
            set
            {
                _supportsSelfOnStretchedArmsInStomachPosition = value;
                if (_supportsSelfOnStretchedArmsInStomachPosition == true)
                    NormalConditionsMotorSkills = false;
            }
        }
        public NullableBoolean RaisesHeadAndShouldersInStomachPosition
        {
            get { return _raisesHeadAndShouldersInStomachPosition; }
            set
            {
                _raisesHeadAndShouldersInStomachPosition = value;
                if (_raisesHeadAndShouldersInStomachPosition == true)
                    NormalConditionsMotorSkills = false;
            }
        }
        public NullableBoolean HoldsHeadInMidPosition
        {
            get { return _holdsHeadInMidPosition; }
            set
            {
                _holdsHeadInMidPosition = value;
                if (_holdsHeadInMidPosition == true)
                    NormalConditionsMotorSkills = false;
            }
        }
        /// <summary>
        /// bool? member of the motor skills group. Only a present true value clears
        /// NormalConditionsMotorSkills; null means not recorded and leaves it unchanged.
        /// </summary>
        public bool? Tonus
        {
            get { return this.tonus; }
            set
            {
                this.tonus = value;
                if (value.HasValue && value.Value == true)
                    NormalConditionsMotorSkills = false;
            }
        }
        /// <summary>
        /// Same bool? rule as Tonus. Its sub-result is written only when a value is present.
        /// </summary>
        public bool? HeadControlWhileSitting
        {
            get { return this.headControlWhileSitting; }
            set
            {
                this.headControlWhileSitting = value;
                if (value.HasValue && value.Value == true)
                    NormalConditionsMotorSkills = false;
            }
        }
        /// <summary>
        /// Third bool? member of the motor skills group, with the same behaviour as Tonus.
        /// </summary>
        public bool? MovesThingsBetweenHands
        {
            get { return this.movesThingsBetweenHands; }
            set
            {
                this.movesThingsBetweenHands = value;
                if (value.HasValue && value.Value == true)
                    NormalConditionsMotorSkills = false;
            }
        }
        /// <summary>
        /// A true value clears all thirteen motor findings. The bool? members receive false, so
        /// after this they have a value and count as filled in HasNullValues.
        /// </summary>
        public NullableBoolean NormalConditionsMotorSkills
        {
            get { return _normalConditionsMotorSkills; }
            set
            {
                _normalConditionsMotorSkills = value;
                if (_normalConditionsMotorSkills == true)
                {
                    SitSteadilyWithoutSupport = false;
                    IsPreparingToStandUpWithSupport = false;
                    IsPreparingToCrawl = false;
                    StandsOnFlatFoot = false;
                    PullsUpByArmsFromSittingPosition = false;
                    RollsFromBackToStomach = false;
                    RollsFromStomachToBack = false;
                    SupportsSelfOnStretchedArmsInStomachPosition = false;
                    RaisesHeadAndShouldersInStomachPosition = false;
                    HoldsHeadInMidPosition = false;
                    this.Tonus = false;
                    this.HeadControlWhileSitting = false;
                    this.MovesThingsBetweenHands = false;
                }
            }
        }
        /// <summary>
        /// Skin and navel findings start here. Nine properties clear NormalConditionsSkinNavel when
        /// true: six NullableBoolean ones and the bool? Gulsot, Haemangiom and Troeske.
        /// </summary>
        public NullableBoolean CradleCap
        {
            get { return _cradleCap; }
            set
            {
                _cradleCap = value;
                if (_cradleCap == true)
                    NormalConditionsSkinNavel = false;
            }
        }
        public NullableBoolean Eczema
        {
            get { return _eczema; }
            set
            {
                _eczema = value;
                if (_eczema == true)
                    NormalConditionsSkinNavel = false;
            }
        }
        public NullableBoolean DrySkin
        {
            get { return _drySkin; }
            set
            {
                _drySkin = value;
                if (_drySkin == true)
                    NormalConditionsSkinNavel = false;
            }
        }
        public NullableBoolean Colours
        {
            get { return _colours; }
            set
            {
                _colours = value;
                if (_colours == true)
                    NormalConditionsSkinNavel = false;
            }
        }
        /// <summary>
        /// bool? member of the skin group, handled like Tonus. It is saved only when set.
        /// </summary>
        public bool? Gulsot
        {
            get { return gulsot; }
            set
            {
                gulsot = value;
                if (value.HasValue && value.Value == true)
                    NormalConditionsSkinNavel = false;
            }
        }
        public bool? Haemangiom
        {
            get { return haemangiom; }
            set
            {
                haemangiom = value;
                if (value.HasValue && value.Value == true)
                    NormalConditionsSkinNavel = false;
            }
        }
        public bool? Troeske
        {
            get { return troeske; }
            set
            {
                troeske = value;
                if (value.HasValue && value.Value == true)
                    NormalConditionsSkinNavel = false;
            }
        }
        /// <summary>
        /// Two further NullableBoolean members of the skin group, each clearing
        /// NormalConditionsSkinNavel when true.
        /// </summary>
        public NullableBoolean SkinInDiaperRegion
        {
            get { return _skinInDiaperRegion; }
            set
            {
                _skinInDiaperRegion = value;
                if (_skinInDiaperRegion == true)
                    NormalConditionsSkinNavel = false;
            }
        }
        public NullableBoolean Navel
        {
            get { return _navel; }
            set
            {
                _navel = value;
                if (_navel == true)
                    NormalConditionsSkinNavel = false;
            }
        }
        /// <summary>
        /// A true value clears all nine skin and navel findings, including the three bool? ones,
        /// which then hold false instead of null.
        /// </summary>
        public NullableBoolean NormalConditionsSkinNavel
        {
            get { return _normalConditionsSkinNavel; }
            set
            {
                _normalConditionsSkinNavel = value;
                if (_normalConditionsSkinNavel == true)
                {
                    CradleCap = false;
                    Eczema = false;
                    DrySkin = false;
                    Colours = false;
                    SkinInDiaperRegion = false;
                    Navel = false;
                    this.Gulsot = false;
                    this.Haemangiom = false;
                    this.Troeske = false;
                }
            }
        }
        /// <summary>
        /// Head group findings. Craniotabes, Symmetric and LargeFontanelle are NullableBoolean;
        /// BagesteFontanelle, Kraniefurer, Haematom, Clavikelfraktur and Torticollis are bool?. All
        /// eight clear NormalConditionsHead when set to true.
        /// </summary>
        public NullableBoolean Craniotabes
        {
            get { return _craniotabes; }
            set
            {
                _craniotabes = value;
                if (_craniotabes == true) NormalConditionsHead = false;
            }
        }

        /// <summary>
        /// bool? head finding. Its code ELEM_bagesteFontanelle is written only when a value exists.
        /// </summary>
        public bool? BagesteFontanelle
        {
            get { return bagesteFontanelle; }
            set
            {
                bagesteFontanelle = value;
                if (value.HasValue && value.Value == true) NormalConditionsHead = false;
            }
        }

        public bool? Kraniefurer
        {
            get { return kraniefurer; }
            set
            {
                kraniefurer = value;
                if (value.HasValue && value.Value == true) NormalConditionsHead = false;
            }
        }

        public bool? Haematom
        {
            get { return haematom; }
            set
            {
                haematom = value;
                if (value.HasValue && value.Value == true) NormalConditionsHead = false;
            }
        }

        public bool? Clavikelfraktur
        {
            get { return clavikelfraktur; }
            set
            {
                clavikelfraktur = value;
                if (value.HasValue && value.Value == true) NormalConditionsHead = false;
            }
        }

        public bool? Torticollis
        {
            get { return torticollis; }
            set
            {
                torticollis = value;
                if (value.HasValue && value.Value == true) NormalConditionsHead = false;
            }
        }



        /// <summary>
        /// Treated as an abnormal finding by the group rule: setting Symmetric to true clears
        /// NormalConditionsHead, like the other head findings.
        /// </summary>
        public NullableBoolean Symmetric
        {
            get { return _symmetric; }
            set
            {
                _symmetric = value;
                if (_symmetric == true) NormalConditionsHead = false;
            }
        }
        public NullableBoolean LargeFontanelle
        {
            get { return _largeFontanelle; }
            set
            {
                _largeFontanelle = value;
                if (_largeFontanelle == true) NormalConditionsHead = false;
            }
        }
        /// <summary>
        /// A true value sets the eight head findings to false. Their setters, receiving false, make
        /// no further calls.
        /// </summary>
        public NullableBoolean NormalConditionsHead
        {
            get { return _normalConditionsHead; }
            set
            {
                _normalConditionsHead = value;
                if (_normalConditionsHead == true)
                {
                    Craniotabes = false;
                    Symmetric = false;
                    LargeFontanelle = false;
                    BagesteFontanelle = false;
                    Kraniefurer = false;
                    Haematom = false;
                    Clavikelfraktur = false;
                    Torticollis = false;
                }
            }
        }

        /// <summary>
        /// Reflex group: seven findings, each clearing NormalConditionReflexes when set to true.
        /// </summary>
        public NullableBoolean Babinski
        {
            get { return _babinski; }
            set
            {
                _babinski = value;
                if (_babinski == true)
                    NormalConditionReflexes = false;
            }
        }
        public NullableBoolean Moro
        {
            get { return _moro; }
            set
            {
                _moro = value;
                if (_moro == true)
                    NormalConditionReflexes = false;
            }
        }
        public NullableBoolean Grasping
        {
            get { return _grasping; }
            set
            {
                _grasping = value;
                if (_grasping == true)
                    NormalConditionReflexes = false;
            }
        }
        public NullableBoolean CreepingCrawling
        {
            get { return _creepingCrawling; }
            set
            {
                _creepingCrawling = value;
                if (_creepingCrawling == true)
                    NormalConditionReflexes = false;
            }
        }
        public NullableBoolean Walking
        {
            get { return _walking; }
            set
            {
                _walking = value;
                if (_walking == true)
                    NormalConditionReflexes = false;
            }
        }
        public NullableBoolean Searching
        {
            get { return _searching; }
            set
            {
                _searching = value;
                if (_searching == true)
                    NormalConditionReflexes = false;
            }
        }
        public NullableBoolean Suckling
        {
            get { return _suckling; }
            set
            {
                _suckling = value;
                if (_suckling == true)
                    NormalConditionReflexes = false;
            }
        }
        /// <summary>
        /// A true value sets all seven reflex findings to false. As in the other groups, false or
        /// null here leaves the findings unchanged.
        /// </summary>
        public NullableBoolean NormalConditionReflexes
        {
            get { return _normalConditionReflexes; }
            set
            {
                _normalConditionReflexes = value;
                if (_normalConditionReflexes == true)
                {
                    Suckling = false;
                    Searching = false;
                    Walking = false;
                    CreepingCrawling = false;
                    Grasping = false;
                    Moro = false;
                    Babinski = false;
                }
            }
        }

        #endregion Medical Exam

        #endregion Properties

        #region JournalObject Members

        #region Load/Save routines

        /// <summary>
        /// Builds a single root result of type RESULT_TYPE with one sub-result per element, then
        /// returns it in a one-element array. setFromResult reads only index 0 of such an array.
        /// </summary>
        public override JournalInterventionResultObject[] getJournalInterventionResults()
        {
            // The root carries no value of its own; everything is in SubResults.
            JournalInterventionResultObject result = new JournalInterventionResultObject();
            result.ResultType = JournalSchemaDevelopmentSchemaDataObject.RESULT_TYPE;
            // A fresh list per call, so repeated saves never accumulate entries from earlier
            // calls.
            result.SubResults = new List<JournalInterventionResultObject>();

            // String fields are wrapped with KlassSimple and the boolean findings with
            // BinarySimple. The .Result of each wrapper is the sub-result added to the list.
            result.SubResults.Add(new KlassSimple(ELEM_CONTROL_VISIT_TYPE, this.ControlVisitType).Result);

            // Every NullableBoolean finding is added unconditionally by reading its .Value.
            // HasNullValues gives callers a way to check beforehand whether any of these is still
            // null.
            result.SubResults.Add(new BinarySimple(ELEM_NORMAL_CONDITIONS_PARENT_SOUND, this.NormalConditionsParentObservationsSound.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_NORMAL_CONDITIONS_PARENT_VISION, this.NormalConditionsParentObservationsVision.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_NORMAL_CONDITIONS_PARENT_SQUINTING, this.NormalConditionsParentObservationsSquinting.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_NORMAL_CONDITIONS_PARENT_SEPARATIONS, this.NormalConditionsParentObservationsSeparations.Value).Result);

            result.SubResults.Add(new BinarySimple(ELEM_ABNORMAL_CONDITIONS_PARENT_SOUND, this.AbnormalConditionsParentObservationsSound.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_ABNORMAL_CONDITIONS_PARENT_VISION, this.AbnormalConditionsParentObservationsVision.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_ABNORMAL_CONDITIONS_PARENT_SQUINTING, this.AbnormalConditionsParentObservationsSquinting.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_ABNORMAL_CONDITIONS_PARENT_SEPARATIONS, this.AbnormalConditionsParentObservationsSeparations.Value).Result);


            // The visit type sub-result is followed by the medical exam findings, in group order:
            // malformations, tactile, communication, vision, eye-hand, motor, skin, head,
            // reflexes.
            result.SubResults.Add(new KlassSimple(ELEM_VISIT_TYPE, this.VisitType).Result);
            result.SubResults.Add(new BinarySimple(ELEM_GENITALS, this.Genitals.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_EXTREMITIES, this.Extremities.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_ORAL_CAVITY, this.OralCavity.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_EYES, this.Eyes.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_EARS, this.Ears.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_NORMAL_CONDITIONS_MALFORMATIONS, this.NormalConditionsMalformations.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_TOUCH_IS_COMFORT, this.TouchIsComfort.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_NORMAL_CONDITIONS_TACTILE_SENSE, this.NormalConditionsTactileSense.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_BABBLES, this.Babbles.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_SMILES, this.Smiles.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_NORMAL_CONDITIONS_COMMUNICATION, this.NormalConditionsCommunication.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_SQUINTS, this.Squints.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_FOLLOWS180_DEGREE, this.Follows180Degree.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_FOLLOWS90_DEGREE, this.Follows90Degree.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_FIXATES, this.Fixates.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_EYE_CONTACT, this.EyeContact.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_NORMAL_CONDITIONS_VISION, this.NormalConditionsVision.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_PINCER_GRIP, this.PincerGrip.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_RELEASES, this.Releases.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_HOLDS_ON, this.HoldsOn.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_GRASPS, this.Grasps.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_SEES_HAND, this.SeesHand.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_PUTS_HAND_IN_MOUTH, this.PutsHandInMouth.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_NORMAL_CONDITIONS_EYE_HAND_COORDINATION, this.NormalConditionsEyeHandCoordination.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_SIT_STEADILY_WITHOUT_SUPPORT, this.SitSteadilyWithoutSupport.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_IS_PREPARING_TO_STAND_UP_WITH_SUPPORT, this.IsPreparingToStandUpWithSupport.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_IS_PREPARING_TO_CRAWL, this.IsPreparingToCrawl.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_STANDS_ON_FLAT_FOOT, this.StandsOnFlatFoot.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_PULLS_UP_BY_ARMS_FROM_SITTING_POSITION, this.PullsUpByArmsFromSittingPosition.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_ROLLS_FROM_BACK_TO_STOMACH, this.RollsFromBackToStomach.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_ROLLS_FROM_STOMACH_TO_BACK, this.RollsFromStomachToBack.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_SUPPORTS_SELF_ON_STRETCHED_ARMS_IN_STOMACH_POSITION, this.SupportsSelfOnStretchedArmsInStomachPosition.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_RAISES_HEAD_AND_SHOULDERS_IN_STOMACH_POSITION, this.RaisesHeadAndShouldersInStomachPosition.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_HOLDS_HEAD_IN_MID_POSITION, this.HoldsHeadInMidPosition.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_NORMAL_CONDITIONS_MOTOR_SKILLS, this.NormalConditionsMotorSkills.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_CRADLE_CAP, this.CradleCap.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_ECZEMA, this.Eczema.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_DRY_SKIN, this.DrySkin.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_COLOURS, this.Colours.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_SKIN_IN_DIAPER_REGION, this.SkinInDiaperRegion.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_NAVEL, this.Navel.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_NORMAL_CONDITIONS_SKIN_NAVEL, this.NormalConditionsSkinNavel.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_CRANIOTABES, this.Craniotabes.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_SYMMETRIC, this.Symmetric.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_LARGE_FONTANELLE, this.LargeFontanelle.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_NORMAL_CONDITIONS_HEAD, this.NormalConditionsHead.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_BABINSKI, this.Babinski.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_MORO, this.Moro.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_GRASPING, this.Grasping.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_CREEPING_CRAWLING, this.CreepingCrawling.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_WALKING, this.Walking.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_SEARCHING, this.Searching.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_SUCKLING, this.Suckling.Value).Result);
            result.SubResults.Add(new BinarySimple(ELEM_NORMAL_CONDITION_REFLEXES, this.NormalConditionReflexes.Value).Result);

            // The bool? fields are added only when they hold a value. A stored tree may therefore
            // lack these codes, and on load such fields stay null.
            if (this.BagesteFontanelle.HasValue)
            {
                result.SubResults.Add(new BinarySimple(ELEM_bagesteFontanelle, this.BagesteFontanelle.Value).Result);
            }
            if (this.Kraniefurer.HasValue)
            {
                result.SubResults.Add(new BinarySimple(ELEM_kraniefurer, this.Kraniefurer.Value).Result);
            }
            if (this.Haematom.HasValue)
            {
                result.SubResults.Add(new BinarySimple(ELEM_haematom, this.Haematom.Value).Result);
            }
            if (this.Clavikelfraktur.HasValue)
            {
                result.SubResults.Add(new BinarySimple(ELEM_clavikelfraktur, this.Clavikelfraktur.Value).Result);
            }
            if (this.Torticollis.HasValue)
            {
                result.SubResults.Add(new BinarySimple(ELEM_torticollis, this.Torticollis.Value).Result);
            }
            if (this.Gulsot.HasValue)
            {
                result.SubResults.Add(new BinarySimple(ELEM_gulsot, this.Gulsot.Value).Result);
            }
            if (this.Haemangiom.HasValue)
            {
                result.SubResults.Add(new BinarySimple(ELEM_haemangiom, this.Haemangiom.Value).Result);
            }
            if (this.Troeske.HasValue)
            {
                result.SubResults.Add(new BinarySimple(ELEM_troeske, this.Troeske.Value).Result);
            }
            if (this.Tonus.HasValue)
            {
                result.SubResults.Add(new BinarySimple(ELEM_tonus, this.Tonus.Value).Result);
            }
            // The visitation date is always written. A never-assigned date goes out as
            // DateTime.MinValue.
            result.SubResults.Add(new DateSimple(ELEM_VISITATION_DATE, this.VisitationDate).Result);
            // These conditional additions follow the same rule as the bool? block above.
            if (this.HeadControlWhileSitting.HasValue)
            {
                result.SubResults.Add(new BinarySimple(ELEM_HEADCONTROLWHILESITTING, this.HeadControlWhileSitting.Value).Result);
            }
            if (this.MovesThingsBetweenHands.HasValue)
            {
                result.SubResults.Add(new BinarySimple(ELEM_MOVESTHINGSBETWEENHANDS, this.MovesThingsBetweenHands.Value).Result);
            }

            if (this.BabblesVaried.HasValue)
            {
                result.SubResults.Add(new BinarySimple(ELEM_BABBLES_VARIED, this.BabblesVaried.Value).Result);
            }

            // The one-element array matches setFromResult, which reads the first element's
            // SubResults.
            return new JournalInterventionResultObject[] { result };
        }

        /// <summary>
        /// Loads state from a tree like the one getJournalInterventionResults produces. Only
        /// JIRO[0] is used, and an empty array or null entry is not handled here. Each sub-result
        /// is dispatched by ResultType to its property setter, so the group cascades run as values
        /// arrive, and unknown codes are skipped.
        /// </summary>
        public override void setFromResult(JournalInterventionResultObject[] JIRO)
        {
            // res is the caller's own list object, not a copy.
            List<JournalInterventionResultObject> res = JIRO[0].SubResults;
            // List.Sort reorders the caller's list in place, using InterventionResultSorter. The
            // order matters because the cascading setters let a later value override an earlier
            // one. Example: if stored data has Craniotabes true and NormalConditionsHead true,
            // whichever is applied last wins: head normal last leaves Craniotabes false;
            // Craniotabes last leaves the normal flag false.
            res.Sort(new InterventionResultSorter());
            // Fields whose code never appears keep their current value, which is the initial null
            // on a fresh object, or whatever an earlier load left.
            foreach (JournalInterventionResultObject r in res)
            {
                // Each ResultType is tested against the codes in turn, and the first match wins.
                // Duplicate codes in the list are each applied, so the last occurrence after
                // sorting decides the value.
                if (r.ResultType == ELEM_CONTROL_VISIT_TYPE)
                {
                    // Reads the classification id back into the string property;
                    // DevelopmentSchemaVisitationTypes then reflects it.
                    this.ControlVisitType = new KlassSimple(r).KlassIdValue;
                }
                else if (r.ResultType == ELEM_VISITATION_DATE)
                {
                    // DateSimple restores the DateTime written under ELEM_VISITATION_DATE.
                    this.VisitationDate = new DateSimple(r).DateValue;
                }
                else if (r.ResultType == ELEM_NORMAL_CONDITIONS_PARENT_SOUND)
                {
                    // Parent observation values go through setters without cascades, so their
                    // order relative to other entries does not matter.
                    this.NormalConditionsParentObservationsSound = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_NORMAL_CONDITIONS_PARENT_VISION)
                {
                    this.NormalConditionsParentObservationsVision = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_NORMAL_CONDITIONS_PARENT_SQUINTING)
                {
                    this.NormalConditionsParentObservationsSquinting = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_NORMAL_CONDITIONS_PARENT_SEPARATIONS)
                {
                    this.NormalConditionsParentObservationsSeparations = new BinarySimple(r).BinaryValue;
                }

                else if (r.ResultType == ELEM_ABNORMAL_CONDITIONS_PARENT_SOUND)
                {
                    this.AbnormalConditionsParentObservationsSound = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_ABNORMAL_CONDITIONS_PARENT_VISION)
                {
                    this.AbnormalConditionsParentObservationsVision = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_ABNORMAL_CONDITIONS_PARENT_SQUINTING)
                {
                    this.AbnormalConditionsParentObservationsSquinting = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_ABNORMAL_CONDITIONS_PARENT_SEPARATIONS)
                {
                    this.AbnormalConditionsParentObservationsSeparations = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_VISIT_TYPE)
                {
                    // Visit type comes back through KlassSimple, like the control visit type.
                    this.VisitType = new KlassSimple(r).KlassIdValue;
                }
                else if (r.ResultType == ELEM_GENITALS)
                {
                    // From here on, finding assignments trigger the group cascades. A true value
                    // clears the group's normal flag, as when a user edits the field.
                    this.Genitals = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_EXTREMITIES)
                {
                    this.Extremities = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_ORAL_CAVITY)
                {
                    this.OralCavity = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_EYES)
                {
                    this.Eyes = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_EARS)
                {
                    this.Ears = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_NORMAL_CONDITIONS_MALFORMATIONS)
                {
                    // Loading a true normal flag clears every malformation finding already applied
                    // from this list. Findings sorted after it are then applied on top.
                    this.NormalConditionsMalformations = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_TOUCH_IS_COMFORT)
                {
                    this.TouchIsComfort = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_NORMAL_CONDITIONS_TACTILE_SENSE)
                {
                    this.NormalConditionsTactileSense = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_BABBLES)
                {
                    this.Babbles = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_SMILES)
                {
                    this.Smiles = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_NORMAL_CONDITIONS_COMMUNICATION)
                {
                    this.NormalConditionsCommunication = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_SQUINTS)
                {
                    this.Squints = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_FOLLOWS180_DEGREE)
                {
                    this.Follows180Degree = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_FOLLOWS90_DEGREE)
                {
                    this.Follows90Degree = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_FIXATES)
                {
                    this.Fixates = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_EYE_CONTACT)
                {
                    this.EyeContact = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_NORMAL_CONDITIONS_VISION)
                {
                    this.NormalConditionsVision = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_PINCER_GRIP)
                {
                    this.PincerGrip = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_RELEASES)
                {
                    this.Releases = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_HOLDS_ON)
                {
                    this.HoldsOn = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_GRASPS)
                {
                    this.Grasps = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_SEES_HAND)
                {
                    this.SeesHand = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_PUTS_HAND_IN_MOUTH)
                {
                    this.PutsHandInMouth = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_NORMAL_CONDITIONS_EYE_HAND_COORDINATION)
                {
                    this.NormalConditionsEyeHandCoordination = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_SIT_STEADILY_WITHOUT_SUPPORT)
                {
                    this.SitSteadilyWithoutSupport = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_IS_PREPARING_TO_STAND_UP_WITH_SUPPORT)
                {
                    this.IsPreparingToStandUpWithSupport = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_IS_PREPARING_TO_CRAWL)
                {
                    this.IsPreparingToCrawl = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_STANDS_ON_FLAT_FOOT)
                {
                    this.StandsOnFlatFoot = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_PULLS_UP_BY_ARMS_FROM_SITTING_POSITION)
                {
                    this.PullsUpByArmsFromSittingPosition = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_ROLLS_FROM_BACK_TO_STOMACH)
                {
                    this.RollsFromBackToStomach = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_ROLLS_FROM_STOMACH_TO_BACK)
                {
                    this.RollsFromStomachToBack = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_SUPPORTS_SELF_ON_STRETCHED_ARMS_IN_STOMACH_POSITION)
                {
                    this.SupportsSelfOnStretchedArmsInStomachPosition = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_RAISES_HEAD_AND_SHOULDERS_IN_STOMACH_POSITION)
                {
                    this.RaisesHeadAndShouldersInStomachPosition = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_HOLDS_HEAD_IN_MID_POSITION)
                {
                    this.HoldsHeadInMidPosition = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_NORMAL_CONDITIONS_MOTOR_SKILLS)
                {
                    this.NormalConditionsMotorSkills = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_CRADLE_CAP)
                {
                    this.CradleCap = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_ECZEMA)
                {
                    this.Eczema = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_DRY_SKIN)
                {
                    this.DrySkin = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_COLOURS)
                {
                    this.Colours = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_SKIN_IN_DIAPER_REGION)
                {
                    this.SkinInDiaperRegion = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_NAVEL)
                {
                    this.Navel = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_NORMAL_CONDITIONS_SKIN_NAVEL)
                {
                    this.NormalConditionsSkinNavel = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_CRANIOTABES)
                {
                    this.Craniotabes = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_SYMMETRIC)
                {
                    this.Symmetric = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_LARGE_FONTANELLE)
                {
                    this.LargeFontanelle = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_NORMAL_CONDITIONS_HEAD)
                {
                    this.NormalConditionsHead = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_BABINSKI)
                {
                    this.Babinski = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_MORO)
                {
                    this.Moro = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_GRASPING)
                {
                    this.Grasping = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_CREEPING_CRAWLING)
                {
                    this.CreepingCrawling = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_WALKING)
                {
                    this.Walking = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_SEARCHING)
                {
                    this.Searching = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_SUCKLING)
                {
                    this.Suckling = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_NORMAL_CONDITION_REFLEXES)
                {
                    this.NormalConditionReflexes = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_bagesteFontanelle)
                {
                    // The bool? properties receive BinarySimple.BinaryValue directly. They go
                    // through the same setters, so a true value also clears the head or skin
                    // normal flag during loading.
                    this.BagesteFontanelle = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_kraniefurer)
                {
                    this.Kraniefurer = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_haematom)
                {
                    this.Haematom = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_clavikelfraktur)
                {
                    this.Clavikelfraktur = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_torticollis)
                {
                    this.Torticollis = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_gulsot)
                {
                    this.Gulsot = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_haemangiom)
                {
                    this.Haemangiom = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_troeske)
                {
                    this.Troeske = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_tonus)
                {
                    // Tonus, HeadControlWhileSitting and MovesThingsBetweenHands belong to the
                    // motor skills group, so a true value loaded here clears
                    // NormalConditionsMotorSkills even if it was loaded as true earlier.
                    this.Tonus = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_HEADCONTROLWHILESITTING)
                {
                    this.HeadControlWhileSitting = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_MOVESTHINGSBETWEENHANDS)
                {
                    this.MovesThingsBetweenHands = new BinarySimple(r).BinaryValue;
                }
                else if (r.ResultType == ELEM_BABBLES_VARIED)
                {
                    // BabblesVaried is last in the chain, but it is the position in the sorted
                    // list, not in this chain, that decides when its cascade runs.
                    this.BabblesVaried = new BinarySimple(r).BinaryValue;
                }
            }
            // Resets the inherited change flag once all values are applied, so the cascades and
            // assignments made while loading do not count as unsaved edits.
            this.hasChanges = false;
        }

        /// <summary>
        /// One static logger for the class, named after the declaring type found through
        /// reflection.
        /// </summary>
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Writes each field's current state to the debug log, one line per field, printing "null"
        /// for a missing NullableBoolean or bool? value. It reads fields and changes nothing.
        /// </summary>
        public void dumpToDebug()
        {
            // Pattern for the NullableBoolean fields: test IsNull first and call ToString only
            // when a value exists.
            log.Debug("_normalConditionsParentObservationSound : " + (this._normalConditionsParentObservationSound.IsNull ? "null" : this._normalConditionsParentObservationSound.ToString()));
            log.Debug("_abnormalConditionsParentObservationSound : " + (this.AbnormalConditionsParentObservationsSound.IsNull ? "null" : this._abnormalConditionsParentObservationsSound.ToString()));
            log.Debug("_normalConditionsParentObservationVision : " + (this._normalConditionsParentObservationVision.IsNull ? "null" : this._normalConditionsParentObservationVision.ToString()));
            log.Debug("_abnormalConditionsParentObservationVision : " + (this._abnormalConditionsParentObservationVision.IsNull ? "null" : this._abnormalConditionsParentObservationVision.ToString()));
            log.Debug("_normalConditionsParentObservationSquinting : " + (this._normalConditionsParentObservationSquinting.IsNull ? "null" : this._normalConditionsParentObservationSquinting.ToString()));
            log.Debug("_abnormalConditionsParentObservationSquinting : " + (this._abnormalConditionsParentObservationSquinting.IsNull ? "null" : this._abnormalConditionsParentObservationSquinting.ToString()));
            log.Debug("_normalConditionsParentObservationSeparations : " + (this._normalConditionsParentObservationSeparations.IsNull ? "null" : this._normalConditionsParentObservationSeparations.ToString()));
            log.Debug("_abnormalConditionsParentObservationSeparations : " + (this._abnormalConditionsParentObservationSeparations.IsNull ? "null" : this._abnormalConditionsParentObservationSeparations.ToString()));
            // The visit type is logged as its bare value, with no label before it.
            log.Debug(this._visitType);
            log.Debug("_genitals : " + (this._genitals.IsNull ? "null" : this._genitals.ToString()));
            log.Debug("_extremities : " + (this._extremities.IsNull ? "null" : this._extremities.ToString()));
            log.Debug("_oralCavity : " + (this._oralCavity.IsNull ? "null" : this._oralCavity.ToString()));
            log.Debug("_eyes : " + (this._eyes.IsNull ? "null" : this._eyes.ToString()));
            log.Debug("_ears : " + (this._ears.IsNull ? "null" : this._ears.ToString()));
            log.Debug("_normalConditionsMalformations : " + (this._normalConditionsMalformations.IsNull ? "null" : this._normalConditionsMalformations.ToString()));
            log.Debug("_touchIsComfort : " + (this._touchIsComfort.IsNull ? "null" : this._touchIsComfort.ToString()));
            log.Debug("_normalConditionsTactileSense : " + (this._normalConditionsTactileSense.IsNull ? "null" : this._normalConditionsTactileSense.ToString()));
            // bool? fields are tested with HasValue and printed through Value.ToString, which
            // gives True or False.
            log.Debug("babblesVaried : " + (!this.babblesVaried.HasValue ? "null" : this.babblesVaried.Value.ToString()));
            log.Debug("_babbles : " + (this._babbles.IsNull ? "null" : this._babbles.ToString()));
            log.Debug("_smiles : " + (this._smiles.IsNull ? "null" : this._smiles.ToString()));
            log.Debug("_normalConditionsCommunication : " + (this._normalConditionsCommunication.IsNull ? "null" : this._normalConditionsCommunication.ToString()));
            log.Debug("_squints : " + (this._squints.IsNull ? "null" : this._squints.ToString()));
            log.Debug("_follows180Degree : " + (this._follows180Degree.IsNull ? "null" : this._follows180Degree.ToString()));
            log.Debug("_follows90Degree : " + (this._follows90Degree.IsNull ? "null" : this._follows90Degree.ToString()));
            log.Debug("_fixates : " + (this._fixates.IsNull ? "null" : this._fixates.ToString()));
            log.Debug("_eyeContact : " + (this._eyeContact.IsNull ? "null" : this._eyeContact.ToString()));
            log.Debug("_normalConditionsVision : " + (this._normalConditionsVision.IsNull ? "null" : this._normalConditionsVision.ToString()));
            log.Debug("_pincerGrip : " + (this._pincerGrip.IsNull ? "null" : this._pincerGrip.ToString()));
            log.Debug("_releases : " + (this._releases.IsNull ? "null" : this._releases.ToString()));
            log.Debug("_holdsOn : " + (this._holdsOn.IsNull ? "null" : this._holdsOn.ToString()));
            log.Debug("_grasps : " + (this._grasps.IsNull ? "null" : this._grasps.ToString()));
            log.Debug("_seesHand : " + (this._seesHand.IsNull ? "null" : this._seesHand.ToString()));
            log.Debug("_putsHandInMouth : " + (this._putsHandInMouth.IsNull ? "null" : this._putsHandInMouth.ToString()));
            log.Debug("_normalConditionsEyeHandCoordination : " + (this._normalConditionsEyeHandCoordination.IsNull ? "null" : this._normalConditionsEyeHandCoordination.ToString()));
            log.Debug("_sitSteadilyWithoutSupport : " + (this._sitSteadilyWithoutSupport.IsNull ? "null" : this._sitSteadilyWithoutSupport.ToString()));
            log.Debug("_isPreparingToStandUpWithSupport : " + (this._isPreparingToStandUpWithSupport.IsNull ? "null" : this._isPreparingToStandUpWithSupport.ToString()));
            log.Debug("_isPreparingToCrawl : " + (this._isPreparingToCrawl.IsNull ? "null" : this._isPreparingToCrawl.ToString()));
            log.Debug("_standsOnFlatFoot : " + (this._standsOnFlatFoot.IsNull ? "null" : this._standsOnFlatFoot.ToString()));
            log.Debug("_pullsUpByArmsFromSittingPosition : " + (this._pullsUpByArmsFromSittingPosition.IsNull ? "null" : this._pullsUpByArmsFromSittingPosition.ToString()));
            log.Debug("_rollsFromBackToStomach : " + (this._rollsFromBackToStomach.IsNull ? "null" : this._rollsFromBackToStomach.ToString()));
            log.Debug("_rollsFromStomachToBack : " + (this._rollsFromStomachToBack.IsNull ? "null" : this._rollsFromStomachToBack.ToString()));
            log.Debug("_supportsSelfOnStretchedArmsInStomachPosition : " + (this._supportsSelfOnStretchedArmsInStomachPosition.IsNull ? "null" : this._supportsSelfOnStretchedArmsInStomachPosition.ToString()));
            log.Debug("_raisesHeadAndShouldersInStomachPosition : " + (this._raisesHeadAndShouldersInStomachPosition.IsNull ? "null" : this._raisesHeadAndShouldersInStomachPosition.ToString()));
            log.Debug("_holdsHeadInMidPosition : " + (this._holdsHeadInMidPosition.IsNull ? "null" : this._holdsHeadInMidPosition.ToString()));
            log.Debug("_normalConditionsMotorSkills : " + (this._normalConditionsMotorSkills.IsNull ? "null" : this._normalConditionsMotorSkills.ToString()));
            log.Debug("_cradleCap : " + (this._cradleCap.IsNull ? "null" : this._cradleCap.ToString()));
            log.Debug("_eczema : " + (this._eczema.IsNull ? "null" : this._eczema.ToString()));
            log.Debug("_drySkin : " + (this._drySkin.IsNull ? "null" : this._drySkin.ToString()));
            log.Debug("_colours : " + (this._colours.IsNull ? "null" : this._colours.ToString()));
            log.Debug("_skinInDiaperRegion : " + (this._skinInDiaperRegion.IsNull ? "null" : this._skinInDiaperRegion.ToString()));
            log.Debug("_navel : " + (this._navel.IsNull ? "null" : this._navel.ToString()));
            log.Debug("_normalConditionsSkinNavel : " + (this._normalConditionsSkinNavel.IsNull ? "null" : this._normalConditionsSkinNavel.ToString()));
            log.Debug("_craniotabes : " + (this._craniotabes.IsNull ? "null" : this._craniotabes.ToString()));
            log.Debug("_symmetric : " + (this._symmetric.IsNull ? "null" : this._symmetric.ToString()));
            log.Debug("_largeFontanelle : " + (this._largeFontanelle.IsNull ? "null" : this._largeFontanelle.ToString()));
            log.Debug("_normalConditionsHead : " + (this._normalConditionsHead.IsNull ? "null" : this._normalConditionsHead.ToString()));
            log.Debug("_babinski : " + (this._babinski.IsNull ? "null" : this._babinski.ToString()));
            log.Debug("_moro : " + (this._moro.IsNull ? "null" : this._moro.ToString()));
            log.Debug("_grasping : " + (this._grasping.IsNull ? "null" : this._grasping.ToString()));
            log.Debug("_creepingCrawling : " + (this._creepingCrawling.IsNull ? "null" : this._creepingCrawling.ToString()));
            log.Debug("_walking : " + (this._walking.IsNull ? "null" : this._walking.ToString()));
            log.Debug("_searching : " + (this._searching.IsNull ? "null" : this._searching.ToString()));
            log.Debug("_suckling : " + (this._suckling.IsNull ? "null" : this._suckling.ToString()));
            // The lowercase bool? fields are logged by their field names, matching the labels of
            // the other lines.
            log.Debug("bagesteFontanelle : " + (!this.bagesteFontanelle.HasValue ? "null" : this.bagesteFontanelle.Value.ToString()));
            log.Debug("kraniefurer : " + (!this.kraniefurer.HasValue ? "null" : this.kraniefurer.Value.ToString()));
            log.Debug("haematom : " + (!this.haematom.HasValue ? "null" : this.haematom.Value.ToString()));
            log.Debug("clavikelfraktur : " + (!this.clavikelfraktur.HasValue ? "null" : this.clavikelfraktur.Value.ToString()));
            log.Debug("torticollis : " + (!this.torticollis.HasValue ? "null" : this.torticollis.Value.ToString()));
            log.Debug("gulsot : " + (!this.gulsot.HasValue ? "null" : this.gulsot.Value.ToString()));
            log.Debug("haemangiom : " + (!this.haemangiom.HasValue ? "null" : this.haemangiom.Value.ToString()));
            log.Debug("troeske : " + (!this.troeske.HasValue ? "null" : this.troeske.Value.ToString()));
            log.Debug("tonus : " + (!this.tonus.HasValue ? "null" : this.tonus.Value.ToString()));
            // The date is printed with a fixed day-month-year pattern and 24-hour time, so an
            // unassigned date shows as the DateTime.MinValue moment.
            log.Debug("VisitationDate : " + this.VisitationDate.ToString("dd-MM-yyyy HH:mm:ss"));
            log.Debug("HeadControlWhileSitting : " + (!this.headControlWhileSitting.HasValue ? "null" : this.headControlWhileSitting.Value.ToString()));
            log.Debug("MovesThingsBetweenHands : " + (!this.movesThingsBetweenHands.HasValue ? "null" : this.movesThingsBetweenHands.Value.ToString()));
        }

        #endregion Load/Save routines

        #endregion

        /// <summary>
        /// Uses the property ControlVisitType and converts it into a nullable enumVisitationType and return that
        /// </summary>
        public enumVisitationType? DevelopmentSchemaVisitationTypes
        {
            // Maps the stored control visit type key to the enum. Exact string equality is used,
            // so case or whitespace differences give null.
            get
            {
                // Checked in order A1, B1, C1, D1. Example: a _controlVisitType equal to
                // CONST_VISITATION_TYPE_KEY_C1 fails the first two tests and returns
                // enumVisitationType.C1. A null or unrecognised key falls through to null.
                if (this._controlVisitType == CONST_VISITATION_TYPE_KEY_A1) return enumVisitationType.A1; 
                else if (this._controlVisitType == CONST_VISITATION_TYPE_KEY_B1) return enumVisitationType.B1; 
                else if (this._controlVisitType == CONST_VISITATION_TYPE_KEY_C1) return enumVisitationType.C1; 
                else if (this._controlVisitType == CONST_VISITATION_TYPE_KEY_D1) return enumVisitationType.D1; 
                else return null;
            }
        }
    }
}
