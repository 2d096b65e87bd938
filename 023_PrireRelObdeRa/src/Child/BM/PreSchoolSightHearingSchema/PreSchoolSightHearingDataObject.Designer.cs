using PrireRel.Journal.ArcheTypes;

namespace PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema
{
  public class PreSchoolSightHearingDataObject : PrireRel.Journal.JournalSchemaDataObject, IJournalSchemaInfo
  {
    private const string RESULT_TYPE = "TMSAR";

    private const string ELEM_SIGHT_ANAMNESIS          = "TMSARA001";
    private const string ELEM_SIGHT_ANAMNESIS_COMMENTS = "TMSARA002";
    private const string ELEM_SIGHT_PROBLEMS_FAMILY    = "TMSARA003";
    private const string ELEM_SIGHT_PROBLEMS_COMMENTS  = "TMSARA004";
    private const string ELEM_SIGHT_COMMENTS           = "TMSARA013";
    
    private const string ELEM_SIGHT_ENTRY             = "TMSARA005";

    private const string ELEM_COLOUR_VISION_EXAM_1    = "TMSARA006";
    private const string ELEM_COLOUR_VISION_EXAM_2    = "TMSARA007";

    private const string ELEM_HEARING_ANAMNESIS          = "TMSARA008";
    private const string ELEM_HEARING_ANAMNESIS_COMMENTS = "TMSARA009";
    private const string ELEM_HEARING_PROBLEMS_FAMILY    = "TMSARA010";
    private const string ELEM_HEARING_PROBLEMS_COMMENTS  = "TMSARA011";
    private const string ELEM_HEARING_COMMENTS           = "TMSARA014";
    
    private const string ELEM_HEARING_ENTRY              = "TMSARA012";

    private const string CONST_SQUINTING_CONSTANTLY   = "TMSARB001A";
    private const string CONST_SQUINTING_WHEN_TIRED   = "TMSARB001B";
    private const string CONST_USES_GLASSES           = "TMSARB001C";
    private const string CONST_SIGHT_OTHER            = "TMSARB001D";

    private const string CONST_PROBLEMS_MOTHER        = "TMSARB002A";
    private const string CONST_PROBLEMS_FATHER        = "TMSARB002B";
    private const string CONST_PROBLEMS_SIBLINGS      = "TMSARB002C";

    private const string CONST_MIDDLE_EAR_INFLAMATION = "TMSARB005A";
    private const string CONST_EAR_DRAIN              = "TMSARB005B";
    private const string CONST_HEARING_AID            = "TMSARB005C";
    private const string CONST_HEARING_OTHER          = "TMSARB005D";

    private NullableTypes.NullableBoolean _SquintingConstantly = NullableTypes.NullableBoolean.Null;
    private NullableTypes.NullableBoolean _SquintingWhenTired  = NullableTypes.NullableBoolean.Null;
    private NullableTypes.NullableBoolean _UsesGlasses         = NullableTypes.NullableBoolean.Null;
    private NullableTypes.NullableBoolean _SightOther          = NullableTypes.NullableBoolean.Null;

    private NullableTypes.NullableBoolean _SightProblemsMother   = NullableTypes.NullableBoolean.Null;
    private NullableTypes.NullableBoolean _SightProblemsFather   = NullableTypes.NullableBoolean.Null;
    private NullableTypes.NullableBoolean _SightProblemsSiblings = NullableTypes.NullableBoolean.Null;

    private string _SightAnamnesisComments = null;
    private string _SightProblemsComments  = null;
    private string _SightComments  = null;

    private System.Collections.ArrayList _SightEntries = new System.Collections.ArrayList();

    private string _CV1ClassName = null;
    private System.DateTime _CV1Date = System.DateTime.MinValue;
    private NullableTypes.NullableBoolean _CV1ExaminationResultNormal = NullableTypes.NullableBoolean.Null;
    private NullableTypes.NullableBoolean _CV1ExaminationResultUncertain = NullableTypes.NullableBoolean.Null;

    private string _CV2ClassName = null;
    private System.DateTime _CV2Date = System.DateTime.MinValue;
    private NullableTypes.NullableBoolean _CV2ExaminationResultNormal = NullableTypes.NullableBoolean.Null;
    private NullableTypes.NullableBoolean _CV2ExaminationResultUncertain = NullableTypes.NullableBoolean.Null;

    private NullableTypes.NullableBoolean _MiddleEarInflamation = NullableTypes.NullableBoolean.Null;
    private NullableTypes.NullableBoolean _EarDrain             = NullableTypes.NullableBoolean.Null;
    private NullableTypes.NullableBoolean _HearingAid           = NullableTypes.NullableBoolean.Null;
    private NullableTypes.NullableBoolean _HearingOther         = NullableTypes.NullableBoolean.Null;

    private NullableTypes.NullableBoolean _HearingProblemsMother   = NullableTypes.NullableBoolean.Null;
    private NullableTypes.NullableBoolean _HearingProblemsFather   = NullableTypes.NullableBoolean.Null;
    private NullableTypes.NullableBoolean _HearingProblemsSiblings = NullableTypes.NullableBoolean.Null;

    private string _HearingAnamnesisComments = null;
    private string _HearingProblemsComments  = null;
    private string _HearingComments  = null;

    private System.Collections.ArrayList _HearingEntries = new System.Collections.ArrayList();

    protected override string GetResultType()
    {
      return RESULT_TYPE;
    }

    public override PrireRel.Journal.JournalInterventionResultObject[] getJournalInterventionResults()
    {    
      if (this.hasChanges)
      {
        PrireRel.Journal.JournalInterventionResultObject rro = new PrireRel.Journal.JournalInterventionResultObject();
        rro.ResultType = RESULT_TYPE;
        rro.SubResults = new System.Collections.Generic.List<PrireRel.Journal.JournalInterventionResultObject>();

        if (this.SquintingConstantly.IsTrue)
        {
          rro.SubResults.Add(new KlassSimple(ELEM_SIGHT_ANAMNESIS, CONST_SQUINTING_CONSTANTLY).Result);
        }
        if (this.SquintingWhenTired.IsTrue)
        {
          rro.SubResults.Add(new KlassSimple(ELEM_SIGHT_ANAMNESIS, CONST_SQUINTING_WHEN_TIRED).Result);
        }
        if (this.UsesGlasses.IsTrue)
        {
          rro.SubResults.Add(new KlassSimple(ELEM_SIGHT_ANAMNESIS, CONST_USES_GLASSES).Result);
        }
        if (this.SightOther.IsTrue)
        {
          rro.SubResults.Add(new KlassSimple(ELEM_SIGHT_ANAMNESIS, CONST_SIGHT_OTHER).Result);
        }
        if (this.SightAnamnesisComments != null)
        {
          rro.SubResults.Add(new StrSimple(ELEM_SIGHT_ANAMNESIS_COMMENTS, this.SightAnamnesisComments).Result);
        }

        if (this.SightProblemsMother.IsTrue)
        {
          rro.SubResults.Add(new KlassSimple(ELEM_SIGHT_PROBLEMS_FAMILY, CONST_PROBLEMS_MOTHER).Result);
        }
        if (this.SightProblemsFather.IsTrue)
        {
          rro.SubResults.Add(new KlassSimple(ELEM_SIGHT_PROBLEMS_FAMILY, CONST_PROBLEMS_FATHER).Result);
        }
        if (this.SightProblemsSiblings.IsTrue)
        {
          rro.SubResults.Add(new KlassSimple(ELEM_SIGHT_PROBLEMS_FAMILY, CONST_PROBLEMS_SIBLINGS).Result);
        }
        if (this.SightProblemsComments != null)
        {
          rro.SubResults.Add(new StrSimple(ELEM_SIGHT_PROBLEMS_COMMENTS, this.SightProblemsComments).Result);
        }
        if (this.SightComments != null)
        {
          rro.SubResults.Add(new StrSimple(ELEM_SIGHT_COMMENTS, this.SightComments).Result);
        }

        foreach (PreSchoolSightEntry pro in this.SightEntries)
        {
          rro.SubResults.Add(new SightEntrySimple(ELEM_SIGHT_ENTRY, pro.ClassName, pro.SightEntryDate, pro.RightEyeWithoutCorrection, pro.LeftEyeWithoutCorrection, pro.RightEyeWithCorrection, pro.LeftEyeWithCorrection, pro.SightEntryBinocular.IsTrue, pro.SightEntryReferral.IsTrue).Result);
        }

        if (this.CV1Date != System.DateTime.MinValue)
        {
          rro.SubResults.Add(new ColourVisionEntrySimple(ELEM_COLOUR_VISION_EXAM_1, this.CV1ClassName, this.CV1Date, this.CV1ExaminationResultNormal.IsTrue, this.CV1ExaminationResultUncertain.IsTrue).Result);
        }
        if (this.CV2Date != System.DateTime.MinValue)
        {
          rro.SubResults.Add(new ColourVisionEntrySimple(ELEM_COLOUR_VISION_EXAM_2, this.CV2ClassName, this.CV2Date, this.CV2ExaminationResultNormal.IsTrue, this.CV2ExaminationResultUncertain.IsTrue).Result);
        }

        if (this.MiddleEarInflamation.IsTrue)
        {
          rro.SubResults.Add(new KlassSimple(ELEM_HEARING_ANAMNESIS, CONST_MIDDLE_EAR_INFLAMATION).Result);
        }
        if (this.EarDrain.IsTrue)
        {
          rro.SubResults.Add(new KlassSimple(ELEM_HEARING_ANAMNESIS, CONST_EAR_DRAIN).Result);
        }
        if (this.HearingAid.IsTrue)
        {
          rro.SubResults.Add(new KlassSimple(ELEM_HEARING_ANAMNESIS, CONST_HEARING_AID).Result);
        }
        if (this.HearingOther.IsTrue)
        {
          rro.SubResults.Add(new KlassSimple(ELEM_HEARING_ANAMNESIS, CONST_HEARING_OTHER).Result);
        }
        if (this.HearingAnamnesisComments != null)
        {
          rro.SubResults.Add(new StrSimple(ELEM_HEARING_ANAMNESIS_COMMENTS, this.HearingAnamnesisComments).Result);
        }

        if (this.HearingProblemsMother.IsTrue)
        {
          rro.SubResults.Add(new KlassSimple(ELEM_HEARING_PROBLEMS_FAMILY, CONST_PROBLEMS_MOTHER).Result);
        }
        if (this.HearingProblemsFather.IsTrue)
        {
          rro.SubResults.Add(new KlassSimple(ELEM_HEARING_PROBLEMS_FAMILY, CONST_PROBLEMS_FATHER).Result);
        }
        if (this.HearingProblemsSiblings.IsTrue)
        {
          rro.SubResults.Add(new KlassSimple(ELEM_HEARING_PROBLEMS_FAMILY, CONST_PROBLEMS_SIBLINGS).Result);
        }
        if (this.HearingProblemsComments != null)
        {
          rro.SubResults.Add(new StrSimple(ELEM_HEARING_PROBLEMS_COMMENTS, this.HearingProblemsComments).Result);
        }
        if (this.HearingComments != null)
        {
          rro.SubResults.Add(new StrSimple(ELEM_HEARING_COMMENTS, this.HearingComments).Result);
        }

        foreach (PreSchoolHearingEntry pro in this.HearingEntries)
        {
          rro.SubResults.Add(new HearingEntrySimple(
            ELEM_HEARING_ENTRY,
            pro.ClassName,
            pro.HearingEntryDate,
            pro.HearingEntryRight.Value, pro.HearingEntryLeft.Value,
            (pro.NoComments == false), pro.NoComments,
            pro.Hearing250, pro.Hearing500, pro.Hearing1000, pro.Hearing2000, pro.Hearing4000, pro.Hearing6000, pro.Hearing8000,
            pro.HearingEntryReferral.IsTrue
          ).Result);
        }

        return new PrireRel.Journal.JournalInterventionResultObject[] { rro };
      }

      return new PrireRel.Journal.JournalInterventionResultObject[0];
    }

    public override void setFromResult(PrireRel.Journal.JournalInterventionResultObject[] JIRO)
    {
      System.Collections.Generic.List<PrireRel.Journal.JournalInterventionResultObject> SubResults = JIRO[0].SubResults;
      SubResults.Sort(new PrireRel.Journal.InterventionResultSorter());

      foreach (PrireRel.Journal.JournalInterventionResultObject JIRO_sub in SubResults)
      {
        if (JIRO_sub.ResultType == ELEM_SIGHT_ANAMNESIS) 
        {
          string klass_id_value = new KlassSimple(JIRO_sub).KlassIdValue;
          if (klass_id_value == CONST_SQUINTING_CONSTANTLY) 
          {
            this.SquintingConstantly = true;
          }
          if (klass_id_value == CONST_SQUINTING_WHEN_TIRED) 
          {
            this.SquintingWhenTired = true;
          }
          if (klass_id_value == CONST_USES_GLASSES) 
          {
            this.UsesGlasses = true;
          }
          if (klass_id_value == CONST_SIGHT_OTHER) 
          {
            this.SightOther = true;
          }
        }
        else if (JIRO_sub.ResultType == ELEM_SIGHT_ANAMNESIS_COMMENTS) 
        {
          this.SightAnamnesisComments = new StrSimple(JIRO_sub).StringValue;
        }

        else if (JIRO_sub.ResultType == ELEM_SIGHT_PROBLEMS_FAMILY) 
        {
          string klass_id_value = new KlassSimple(JIRO_sub).KlassIdValue;
          if (klass_id_value == CONST_PROBLEMS_MOTHER) 
          {
            this.SightProblemsMother = true;
          }
          if (klass_id_value == CONST_PROBLEMS_FATHER) 
          {
            this.SightProblemsFather = true;
          }
          if (klass_id_value == CONST_PROBLEMS_SIBLINGS) 
          {
            this.SightProblemsSiblings = true;
          }
        }
        else if (JIRO_sub.ResultType == ELEM_SIGHT_PROBLEMS_COMMENTS) 
        {
          this.SightProblemsComments = new StrSimple(JIRO_sub).StringValue;
        }
        else if (JIRO_sub.ResultType == ELEM_SIGHT_COMMENTS) 
        {
          this.SightComments = new StrSimple(JIRO_sub).StringValue;
        }

        else if (JIRO_sub.ResultType == ELEM_SIGHT_ENTRY) 
        {
          PreSchoolSightEntry pro = new PreSchoolSightEntry();
          pro.ClassName              = new SightEntrySimple(JIRO_sub).ClassName;
          pro.SightEntryDate         = new SightEntrySimple(JIRO_sub).SightEntryDate;
          pro.RightEyeWithoutCorrection = new SightEntrySimple(JIRO_sub).RightEyeWithoutCorrection;
          pro.LeftEyeWithoutCorrection  = new SightEntrySimple(JIRO_sub).LeftEyeWithoutCorrection;
          pro.RightEyeWithCorrection    = new SightEntrySimple(JIRO_sub).RightEyeWithCorrection;
          pro.LeftEyeWithCorrection     = new SightEntrySimple(JIRO_sub).LeftEyeWithCorrection;
          pro.SightEntryBinocular    = new SightEntrySimple(JIRO_sub).SightBinocular;
          pro.SightEntryReferral     = new SightEntrySimple(JIRO_sub).SightReferral;
          this.SightEntries.Add(pro);
        }

        else if (JIRO_sub.ResultType == ELEM_COLOUR_VISION_EXAM_1) 
        {
          this.CV1ClassName = new ColourVisionEntrySimple(JIRO_sub).ClassName;
          this.CV1Date = new ColourVisionEntrySimple(JIRO_sub).ColourVisionEntryDate;
          this.CV1ExaminationResultNormal = new ColourVisionEntrySimple(JIRO_sub).ExaminationNormal;
          this.CV1ExaminationResultUncertain = new ColourVisionEntrySimple(JIRO_sub).ExaminationUncertain;
        }
        else if (JIRO_sub.ResultType == ELEM_COLOUR_VISION_EXAM_2) 
        {
          this.CV2ClassName = new ColourVisionEntrySimple(JIRO_sub).ClassName;
          this.CV2Date = new ColourVisionEntrySimple(JIRO_sub).ColourVisionEntryDate;
          this.CV2ExaminationResultNormal = new ColourVisionEntrySimple(JIRO_sub).ExaminationNormal;
          this.CV2ExaminationResultUncertain = new ColourVisionEntrySimple(JIRO_sub).ExaminationUncertain;
        }

        else if (JIRO_sub.ResultType == ELEM_HEARING_ANAMNESIS)
        {
          string klass_id_value = new KlassSimple(JIRO_sub).KlassIdValue;
          if (klass_id_value == CONST_MIDDLE_EAR_INFLAMATION) 
          {
            this.MiddleEarInflamation = true;
          }
          if (klass_id_value == CONST_EAR_DRAIN) 
          {
            this.EarDrain = true;
          }
          if (klass_id_value == CONST_HEARING_AID) 
          {
            this.HearingAid = true;
          }
          if (klass_id_value == CONST_HEARING_OTHER) 
          {
            this.HearingOther = true;
          }
        }
        else if (JIRO_sub.ResultType == ELEM_HEARING_ANAMNESIS_COMMENTS) 
        {
          this.HearingAnamnesisComments = new StrSimple(JIRO_sub).StringValue;
        }

        else if (JIRO_sub.ResultType == ELEM_HEARING_PROBLEMS_FAMILY) 
        {
          string klass_id_value = new KlassSimple(JIRO_sub).KlassIdValue;
          if (klass_id_value == CONST_PROBLEMS_MOTHER) 
          {
            this.HearingProblemsMother = true;
          }
          if (klass_id_value == CONST_PROBLEMS_FATHER) 
          {
            this.HearingProblemsFather = true;
          }
          if (klass_id_value == CONST_PROBLEMS_SIBLINGS) 
          {
            this.HearingProblemsSiblings = true;
          }
        }
        else if (JIRO_sub.ResultType == ELEM_HEARING_PROBLEMS_COMMENTS) 
        {
          this.HearingProblemsComments = new StrSimple(JIRO_sub).StringValue;
        }
        else if (JIRO_sub.ResultType == ELEM_HEARING_COMMENTS) 
        {
          this.HearingComments = new StrSimple(JIRO_sub).StringValue;
        }

        else if (JIRO_sub.ResultType == ELEM_HEARING_ENTRY) 
        {
          PreSchoolHearingEntry pro = new PreSchoolHearingEntry();
          pro.ClassName         = new HearingEntrySimple(JIRO_sub).ClassName;
          pro.HearingEntryDate  = new HearingEntrySimple(JIRO_sub).HearingEntryDate;
          pro.HearingEntryRight = new HearingEntrySimple(JIRO_sub).HearingEntryRight;
          pro.HearingEntryLeft  = new HearingEntrySimple(JIRO_sub).HearingLeft;
          pro.NoComments        = new HearingEntrySimple(JIRO_sub).HearingCommentsNo;
          pro.Hearing250        = new HearingEntrySimple(JIRO_sub).Hearing250;
          pro.Hearing500        = new HearingEntrySimple(JIRO_sub).Hearing500;
          pro.Hearing1000       = new HearingEntrySimple(JIRO_sub).Hearing1000;
          pro.Hearing2000       = new HearingEntrySimple(JIRO_sub).Hearing2000;
          pro.Hearing4000       = new HearingEntrySimple(JIRO_sub).Hearing4000;
          pro.Hearing6000       = new HearingEntrySimple(JIRO_sub).Hearing6000;
          pro.Hearing8000       = new HearingEntrySimple(JIRO_sub).Hearing8000;
          pro.HearingEntryReferral = new HearingEntrySimple(JIRO_sub).HearingReferral;
          this.HearingEntries.Add(pro);
        }
      }

      this.hasChanges = false;
    }

    #region IJournalSchemaInfo

    PrireRel.Journal.JournalSchemaDataHeaderObject schemaCreatedHeader = null;

    public string SchemaTitel
    {
      get
      {
        return "Skolejournal - Syn og Hørelse";
      }
    }

    public System.DateTime Documented
    {
      get
      {
        if (this.Header == null)
        {
          throw new System.Exception("The pre-school sight/hearing schema selected does not have a header associated.");
        }
        return this.Header.DocumentedDate;
      }
    }

    public int DocumentedBy
    {
      get
      {
        if (this.Header == null)
        {
          throw new System.Exception("The pre-school sight/hearing schema selected does not have a header associated.");
        }
        return this.Header.DocumentedBy;
      }
    }

    public PrireRel.Journal.JournalSchemaDataHeaderObject SchemaCreatedHeader
    {
      set
      {
        this.schemaCreatedHeader = value;
      }
    }

    public System.DateTime SchemaCreatedDate
    {
      get
      {
        if (this.schemaCreatedHeader == null)
        {
          throw new System.Exception("The pre-school sight/hearing schema selected does not have a creation header associated.");
        }
        return this.schemaCreatedHeader.DocumentedDate;
      }
    }

    public int SchemaCreatedBy
    {
      get
      {
        if (this.schemaCreatedHeader == null)
        {
          throw new System.Exception("The pre-school sight/hearing schema selected does not have a creation header associated.");
        }
        return this.schemaCreatedHeader.DocumentedBy;
      }
    }

    #endregion IJournalSchemaInfo

    #region IPreSchoolSightHearing

    public NullableTypes.NullableBoolean SquintingConstantly
    {
      get
      {
        return this._SquintingConstantly;
      }
      set
      {
        this._SquintingConstantly = value;
      }
    }

    public NullableTypes.NullableBoolean SquintingWhenTired
    {
      get
      {
        return this._SquintingWhenTired;
      }
      set
      {
        this._SquintingWhenTired = value;
      }
    }

    public NullableTypes.NullableBoolean UsesGlasses
    {
      get
      {
        return this._UsesGlasses;
      }
      set
      {
        this._UsesGlasses = value;
      }
    }

    public NullableTypes.NullableBoolean SightOther
    {
      get
      {
        return this._SightOther;
      }
      set
      {
        this._SightOther = value;
      }
    }

    public string SightAnamnesisComments
    {
      get
      {
        return this._SightAnamnesisComments;
      }
      set
      {
        this._SightAnamnesisComments = value;
      }
    }

    public NullableTypes.NullableBoolean SightProblemsMother
    {
      get
      {
        return this._SightProblemsMother;
      }
      set
      {
        this._SightProblemsMother = value;
      }
    }

    public NullableTypes.NullableBoolean SightProblemsFather
    {
      get
      {
        return this._SightProblemsFather;
      }
      set
      {
        this._SightProblemsFather = value;
      }
    }

    public NullableTypes.NullableBoolean SightProblemsSiblings
    {
      get
      {
        return this._SightProblemsSiblings;
      }
      set
      {
        this._SightProblemsSiblings = value;
      }
    }

    public string SightProblemsComments
    {
      get
      {
        return this._SightProblemsComments;
      }
      set
      {
        this._SightProblemsComments = value;
      }
    }

    public string SightComments
    {
      get
      {
        return this._SightComments;
      }
      set
      {
        this._SightComments = value;
      }
    }

    public System.Collections.ArrayList SightEntries
    {
      get
      {
        return this._SightEntries;
      }
      set
      {
        this._SightEntries = value;
      }
    }

    public string CV1ClassName
    {
      get
      {
        return this._CV1ClassName;
      }
      set
      {
        this._CV1ClassName = value;
      }
    }

    public System.DateTime CV1Date
    {
      get
      {
        return this._CV1Date;
      }
      set
      {
        this._CV1Date = value;
      }
    }

    public NullableTypes.NullableBoolean CV1ExaminationResultNormal
    {
      get
      {
        return this._CV1ExaminationResultNormal;
      }
      set
      {
        this._CV1ExaminationResultNormal = value;
      }
    }

    public NullableTypes.NullableBoolean CV1ExaminationResultUncertain
    {
      get
      {
        return this._CV1ExaminationResultUncertain;
      }
      set
      {
        this._CV1ExaminationResultUncertain = value;
      }
    }

    public string CV2ClassName
    {
      get
      {
        return this._CV2ClassName;
      }
      set
      {
        this._CV2ClassName = value;
      }
    }

    public System.DateTime CV2Date
    {
      get
      {
        return this._CV2Date;
      }
      set
      {
        this._CV2Date = value;
      }
    }

    public NullableTypes.NullableBoolean CV2ExaminationResultNormal
    {
      get
      {
        return this._CV2ExaminationResultNormal;
      }
      set
      {
        this._CV2ExaminationResultNormal = value;
      }
    }

    public NullableTypes.NullableBoolean CV2ExaminationResultUncertain
    {
      get
      {
        return this._CV2ExaminationResultUncertain;
      }
      set
      {
        this._CV2ExaminationResultUncertain = value;
      }
    }

    public NullableTypes.NullableBoolean MiddleEarInflamation
    {
      get
      {
        return this._MiddleEarInflamation;
      }
      set
      {
        this._MiddleEarInflamation = value;
      }
    }

    public NullableTypes.NullableBoolean EarDrain
    {
      get
      {
        return this._EarDrain;
      }
      set
      {
        this._EarDrain = value;
      }
    }

    public NullableTypes.NullableBoolean HearingAid
    {
      get
      {
        return this._HearingAid;
      }
      set
      {
        this._HearingAid = value;
      }
    }

    public NullableTypes.NullableBoolean HearingOther
    {
      get
      {
        return this._HearingOther;
      }
      set
      {
        this._HearingOther = value;
      }
    }

    public string HearingAnamnesisComments
    {
      get
      {
        return this._HearingAnamnesisComments;
      }
      set
      {
        this._HearingAnamnesisComments = value;
      }
    }

    public NullableTypes.NullableBoolean HearingProblemsMother
    {
      get
      {
        return this._HearingProblemsMother;
      }
      set
      {
        this._HearingProblemsMother = value;
      }
    }

    public NullableTypes.NullableBoolean HearingProblemsFather
    {
      get
      {
        return this._HearingProblemsFather;
      }
      set
      {
        this._HearingProblemsFather = value;
      }
    }

    public NullableTypes.NullableBoolean HearingProblemsSiblings
    {
      get
      {
        return this._HearingProblemsSiblings;
      }
      set
      {
        this._HearingProblemsSiblings = value;
      }
    }

    public string HearingProblemsComments
    {
      get
      {
        return this._HearingProblemsComments;
      }
      set
      {
        this._HearingProblemsComments = value;
      }
    }

    public string HearingComments
    {
      get
      {
        return this._HearingComments;
      }
      set
      {
        this._HearingComments = value;
      }
    }

    public System.Collections.ArrayList HearingEntries
    {
      get
      {
        return this._HearingEntries;
      }
      set
      {
        this._HearingEntries = value;
      }
    }

    #endregion IPreSchoolSightHearing
  }
}
