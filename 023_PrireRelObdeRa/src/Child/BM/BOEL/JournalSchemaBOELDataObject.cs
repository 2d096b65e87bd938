/*
 * Holds one BOEL examination as integer item answers, a not-performed flag, a test date and a
 * stored BOEL type number, and converts it to and from the journal's result tree.
 * getJournalInterventionResults writes one root result of type RESULT_TYPE with one sub-result per
 * field, each keyed by its element code. setFromResult reads those sub-results back by matching
 * the same codes, then clears hasChanges. The codes therefore link the stored data to the
 * properties and must stay unchanged for existing records to load. IsBOELOk and BOELTypeAsEnum
 * derive values from the raw fields, and BOELBusinessManager uses both to write its continuation
 * note.
 */
using System;
using System.Collections.Generic;
using PrireRel;
using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.Journal.ArcheTypes;

namespace PrireRel.ObdeRa.Child.BM.BOEL
{
	public class JournalSchemaBOELDataObject : JournalSchemaDataObject
	{
		#region GLOBAL DEFINITIONS

		/// <summary>
		/// Serves both as the ResultType of the root result and as the value GetResultType reports
		/// for this schema.
		/// </summary>
		private const string RESULT_TYPE = "TMSAG";
		
		/// <summary>
		/// Each code keys exactly one sub-result. setFromResult compares them with exact string
		/// equality, so a renamed code leaves the matching field unread on load. The declaration
		/// order differs from the numeric order of the codes, and neither order affects matching.
		/// </summary>
		private const string ELEM_BOEL_NOT_PERFORMED				= "TMSAGA015";
    private const string ELEM_TURNS_RIGHT_FOR_BELL_NO2	= "TMSAGA014";
    private const string ELEM_TURNS_LEFT_FOR_BELL_NO2		= "TMSAGA013";
    private const string ELEM_TURNS_RIGHT_FOR_BELL_NO1	= "TMSAGA012";
    private const string ELEM_TURNS_LEFT_FOR_BELL_NO1		= "TMSAGA011";
    private const string ELEM_FOLLOWS_MOBILE_WITH_EYES	= "TMSAGA010";
    private const string ELEM_PUTS_STICK_IN_MOUTH				= "TMSAGA009";
    private const string ELEM_CONSTANT_BABBLING					= "TMSAGA008";
    private const string ELEM_EYE_AXIS_PARALLEL					= "TMSAGA007";
    private const string ELEM_FOLLOWS_STICK_WITH_EYES		= "TMSAGA006";
    private const string ELEM_CONTACT_SMILE							= "TMSAGA005";
    private const string ELEM_HOLDS_ON									= "TMSAGA004";
    private const string ELEM_GRASPS_FOR_STICK					= "TMSAGA003";
    private const string ELEM_EYE_CONTACT								= "TMSAGA002";
    private const string ELEM_STEADY_MOVEMENT_OF_HEAD		= "TMSAGA001";
    private const string ELEM_TEST_DATE									= "TMSAGA016";
    private const string ELEM_BOEL_TYPE									= "TMSAGA017"; 

		#endregion

		#region FIELD DEFINITIONS

    /// <summary>
    /// The item fields hold plain integers. IsBOELOk treats only 1 as a passed item, and only 0 in
    /// the not-performed field as performed. The values are not checked when they are set or
    /// loaded.
    /// </summary>
    private int _boelNotPerformed;
    private int _turnsRightForBellNo2;
    private int _turnsLeftForBellNo2;
    private int _turnsRightForBellNo1;
    private int _turnsLeftForBellNo1;
    private int _followsMobileWithEyes;
    private int _putsStickInMouth;
    private int _constantBabbling;
    private int _eyeAxisParallel;
    private int _followsStickWithEyes;
    private int _contactSmile;
    private int _holdsOn;
    private int _graspsForStick;
    private int _eyeContact;
    private int _steadyMovementOfHead;
    /// <summary>
    /// Defaults to DateTime.MinValue until it is set or loaded, and it is written out even when
    /// left at that default.
    /// </summary>
    private DateTime _testDate;
    private int _BOELType;
		
    /// <summary>
    /// Exposed through HeaderObject but not part of the result tree that this class writes or
    /// reads.
    /// </summary>
    private JournalSchemaDataHeaderObject _objHeader;

		#endregion

		#region GENERIC PROPERTIES

		protected override string GetResultType()
		{
			return RESULT_TYPE;
		}

		#endregion

		#region SPECIFIC PROPERTIES

    public int BoelNotPerformed
    {
      get { return _boelNotPerformed; }
      set { _boelNotPerformed = value; }
    }
    public int TurnsRightForBellNo2
    {
      get { return _turnsRightForBellNo2; }
      set { _turnsRightForBellNo2 = value; }
    }
    public int TurnsLeftForBellNo2
    {
      get { return _turnsLeftForBellNo2; }
      set { _turnsLeftForBellNo2 = value; }
    }
    public int TurnsRightForBellNo1
    {
      get { return _turnsRightForBellNo1; }
      set { _turnsRightForBellNo1 = value; }
    }
    public int TurnsLeftForBellNo1
    {
      get { return _turnsLeftForBellNo1; }
      set { _turnsLeftForBellNo1 = value; }
    }
    public int FollowsMobileWithEyes
    {
      get { return _followsMobileWithEyes; }
      set { _followsMobileWithEyes = value; }
    }
    public int PutsStickInMouth
    {
      get { return _putsStickInMouth; }
      set { _putsStickInMouth = value; }
    }
    public int ConstantBabbling
    {
      get { return _constantBabbling; }
      set { _constantBabbling = value; }
    }
    public int EyeAxisParallel
    {
      get { return _eyeAxisParallel; }
      set { _eyeAxisParallel = value; }
    }
    public int FollowsStickWithEyes
    {
      get { return _followsStickWithEyes; }
      set { _followsStickWithEyes = value; }
    }
    public int ContactSmile
    {
      get { return _contactSmile; }
      set { _contactSmile = value; }
    }
    public int HoldsOn
    {
      get { return _holdsOn; }
      set { _holdsOn = value; }
    }
    public int GraspsForStick
    {
      get { return _graspsForStick; }
      set { _graspsForStick = value; }
    }
    public int EyeContact
    {
      get { return _eyeContact; }
      set { _eyeContact = value; }
    }
    public int SteadyMovementOfHead
    {
      get { return _steadyMovementOfHead; }
      set { _steadyMovementOfHead = value; }
    }
    public DateTime TestDate
    {
      get { return _testDate; }
      set { _testDate = value; }
    }
    public int BOELType
    {
      get { return _BOELType; }
      set { _BOELType = value; }
    }
    /// <summary>
    /// The stored number is one higher than the enum value. For example, BOELType 1 reads as enum
    /// value 0, and setting enum value 1 stores 2. An unset BOELType of 0 reads as
    /// (enumBOELType)(-1), which the continuation-note switch only matches if the enum defines that
    /// value.
    /// </summary>
    public enumBOELType BOELTypeAsEnum
    {
      get { return (enumBOELType)((_BOELType - 1)); }
      set { _BOELType = (int)(value + 1); }
    }
    public JournalSchemaDataHeaderObject HeaderObject
    {
      get { return this._objHeader; }
      set { this._objHeader = value; }
    }
		#endregion

		#region GENERIC METHODS

		/// <summary>
		/// Every field is written on each call, including fields still at their defaults. A fresh
		/// object therefore produces 17 sub-results: 15 zero integers, a MinValue date and a zero
		/// type.
		/// </summary>
		public override JournalInterventionResultObject[] getJournalInterventionResults()
		{
			var results = new JournalInterventionResultObject();

			results.ResultType = RESULT_TYPE;
			results.SubResults = new List<JournalInterventionResultObject>();

			results.SubResults.Add(new IntegerSimple(ELEM_BOEL_NOT_PERFORMED, this.BoelNotPerformed).Result);
			results.SubResults.Add(new IntegerSimple(ELEM_TURNS_RIGHT_FOR_BELL_NO2, this.TurnsRightForBellNo2).Result);
			results.SubResults.Add(new IntegerSimple(ELEM_TURNS_LEFT_FOR_BELL_NO2, this.TurnsLeftForBellNo2).Result);
			results.SubResults.Add(new IntegerSimple(ELEM_TURNS_RIGHT_FOR_BELL_NO1, this.TurnsRightForBellNo1).Result);
			results.SubResults.Add(new IntegerSimple(ELEM_TURNS_LEFT_FOR_BELL_NO1, this.TurnsLeftForBellNo1).Result);
			results.SubResults.Add(new IntegerSimple(ELEM_FOLLOWS_MOBILE_WITH_EYES, this.FollowsMobileWithEyes).Result);
			results.SubResults.Add(new IntegerSimple(ELEM_PUTS_STICK_IN_MOUTH, this.PutsStickInMouth).Result);
      results.SubResults.Add(new IntegerSimple(ELEM_CONSTANT_BABBLING, this.ConstantBabbling).Result);
      results.SubResults.Add(new IntegerSimple(ELEM_EYE_AXIS_PARALLEL, this.EyeAxisParallel).Result);
      results.SubResults.Add(new IntegerSimple(ELEM_FOLLOWS_STICK_WITH_EYES, this.FollowsStickWithEyes).Result);
      results.SubResults.Add(new IntegerSimple(ELEM_CONTACT_SMILE, this.ContactSmile).Result);
      results.SubResults.Add(new IntegerSimple(ELEM_HOLDS_ON, this.HoldsOn).Result);
      results.SubResults.Add(new IntegerSimple(ELEM_GRASPS_FOR_STICK, this.GraspsForStick).Result);
      results.SubResults.Add(new IntegerSimple(ELEM_EYE_CONTACT, this.EyeContact).Result);
      results.SubResults.Add(new IntegerSimple(ELEM_STEADY_MOVEMENT_OF_HEAD, this.SteadyMovementOfHead).Result);
      // The test date is the only sub-result built with DateSimple. setFromResult must read it
      // back the same way.
      results.SubResults.Add(new DateSimple(ELEM_TEST_DATE, this.TestDate).Result);
      results.SubResults.Add(new IntegerSimple(ELEM_BOEL_TYPE, this.BOELType).Result);

			return new JournalInterventionResultObject[] { results };
		}

		/// <summary>
		/// Only the first array element is read. An empty array throws IndexOutOfRangeException,
		/// and a null SubResults list throws NullReferenceException.
		/// </summary>
		public override void setFromResult(JournalInterventionResultObject[] JIRO)
		{
      // Fields whose code is missing from the list keep their current values rather than being
      // reset. Sub-results with unknown codes are ignored.
      List<JournalInterventionResultObject> resultList = JIRO[0].SubResults;
			// Sorts the caller's list in place. If a code appears twice, the entry that sorts last
			// is the one whose value is kept.
			resultList.Sort(new InterventionResultSorter());

			foreach (JournalInterventionResultObject result in resultList)
			{
				if (result.ResultType == ELEM_BOEL_NOT_PERFORMED)
          this.BoelNotPerformed = new IntegerSimple(result).IntegerValue;
        else if (result.ResultType == ELEM_TURNS_RIGHT_FOR_BELL_NO2)
          this.TurnsRightForBellNo2 = new IntegerSimple(result).IntegerValue;
        else if (result.ResultType == ELEM_TURNS_LEFT_FOR_BELL_NO2)
          this.TurnsLeftForBellNo2 = new IntegerSimple(result).IntegerValue;
        else if (result.ResultType == ELEM_TURNS_RIGHT_FOR_BELL_NO1)
          this.TurnsRightForBellNo1 = new IntegerSimple(result).IntegerValue;
        else if (result.ResultType == ELEM_TURNS_LEFT_FOR_BELL_NO1)
          this.TurnsLeftForBellNo1 = new IntegerSimple(result).IntegerValue;
        else if (result.ResultType == ELEM_FOLLOWS_MOBILE_WITH_EYES)
          this.FollowsMobileWithEyes = new IntegerSimple(result).IntegerValue;
        else if (result.ResultType == ELEM_PUTS_STICK_IN_MOUTH)
          this.PutsStickInMouth = new IntegerSimple(result).IntegerValue;
        else if (result.ResultType == ELEM_CONSTANT_BABBLING)
          this.ConstantBabbling = new IntegerSimple(result).IntegerValue;
        else if (result.ResultType == ELEM_EYE_AXIS_PARALLEL)
          this.EyeAxisParallel = new IntegerSimple(result).IntegerValue;
        else if (result.ResultType == ELEM_FOLLOWS_STICK_WITH_EYES)
          this.FollowsStickWithEyes = new IntegerSimple(result).IntegerValue;
        else if (result.ResultType == ELEM_CONTACT_SMILE)
          this.ContactSmile = new IntegerSimple(result).IntegerValue;
        else if (result.ResultType == ELEM_HOLDS_ON)
          this.HoldsOn = new IntegerSimple(result).IntegerValue;
        else if (result.ResultType == ELEM_GRASPS_FOR_STICK)
          this.GraspsForStick = new IntegerSimple(result).IntegerValue;
        else if (result.ResultType == ELEM_EYE_CONTACT)
          this.EyeContact = new IntegerSimple(result).IntegerValue;
        else if (result.ResultType == ELEM_STEADY_MOVEMENT_OF_HEAD)
          this.SteadyMovementOfHead = new IntegerSimple(result).IntegerValue;
        else if (result.ResultType == ELEM_TEST_DATE)
          this.TestDate = new DateSimple(result).DateValue;
        else if (result.ResultType == ELEM_BOEL_TYPE)
          this.BOELType = new IntegerSimple(result).IntegerValue;
			}

			// Cleared after loading, so that an object whose fields all came from storage is not
			// seen as modified.
			hasChanges = false;
		}

    /// <summary>
    /// True only when the not-performed flag is 0 and all 14 item fields equal exactly 1. A value
    /// such as 2 in any item makes the result false. TestDate and BOELType are not considered.
    /// </summary>
    public bool IsBOELOk
    {
      get
      {
        return this._boelNotPerformed == 0
          && this._turnsRightForBellNo2 == 1
          && this._turnsLeftForBellNo2 == 1
          && this._turnsRightForBellNo1 == 1
          && this._turnsLeftForBellNo1 == 1
          && this._followsMobileWithEyes == 1
          && this._putsStickInMouth == 1
          && this._constantBabbling == 1
          && this._eyeAxisParallel == 1
          && this._followsStickWithEyes == 1
          && this._contactSmile == 1
          && this._holdsOn == 1
          && this._graspsForStick == 1
          && this._eyeContact == 1
          && this._steadyMovementOfHead == 1;
      }
    }

		#endregion

	}
}
