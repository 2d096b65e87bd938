namespace PrireRel.General
{
  using System;
  using PrireRel.Data;

  /// <summary>
  /// The relation of a dentist to a clinic, as it comes nested in a dentist.
  /// </summary>
  public class DentistClinicRelationObject : DataObject
  {
    public const string XMLTAG_ENTITY     = "dentistClinicRelation";
    public const string ITEM_DENTIST_ID   = "dentistId";
    public const string ITEM_CLINIC_ID    = "clinicId";
    public const string ITEM_TYPE         = "type";

    public DentistClinicRelationObject()
    {
    }

    /// <summary>
    /// Dentist and clinic id together, e.g. "206:10".
    /// </summary>
    public override string UniqueKey
    {
      get { return DentistId + ":" + ClinicId; }
      set
      {
        string[] ids = value.Split(':');
        DentistId = Int32.Parse(ids[0]);
        ClinicId = Int32.Parse(ids[1]);
      }
    }

    public override string EntityTag()
    {
      return XMLTAG_ENTITY;
    }

    public override string[] KeyTags
    {
      get { return new string[] { ITEM_DENTIST_ID, ITEM_CLINIC_ID }; }
    }

    [DatabaseField("dentistId")]
    public int DentistId
    {
      get { return (int)Items[ITEM_DENTIST_ID]; }
      set { Items[ITEM_DENTIST_ID] = value; }
    }

    [DatabaseField("clinicId")]
    public int ClinicId
    {
      get { return (int)Items[ITEM_CLINIC_ID]; }
      set { Items[ITEM_CLINIC_ID] = value; }
    }

    [DatabaseField("type")]
    public int? Type
    {
      get { return (int?)Items[ITEM_TYPE]; }
      set { Items[ITEM_TYPE] = value; }
    }
  }

  /// <summary>
  /// One dentist of a DentistClinicRelationHolder, with its relation type (null when not set).
  /// </summary>
  public class DentistClinicRelationItem
  {
    private int _DentistId;
    private int? _Type;

    public DentistClinicRelationItem(int DentistId, int? Type)
    {
      _DentistId = DentistId;
      _Type = Type;
    }

    public int DentistId
    {
      get { return _DentistId; }
      set { _DentistId = value; }
    }

    public int? Type
    {
      get { return _Type; }
      set { _Type = value; }
    }
  }
}
