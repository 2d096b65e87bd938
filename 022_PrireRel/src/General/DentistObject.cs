/*
 * Holds one user record in the DataObject item dictionary, keyed by dentistId, with typed
 * properties that read and write those items under their tag names. Nested dentistClinicRelation
 * children are built through GetChildObject and read back from DentistClinicRelations, which
 * ActiveClinics matches against a clinic manager's active list and IsConnectedToClinic checks
 * against a single clinic. As a calendar resource it offers its dentist id and name.
 */
namespace PrireRel.General
{
  using System;
  using System.Collections;
  using System.Collections.Generic;
  using PrireRel.Calendar.Interfaces;
  using PrireRel.Data;
  using PrireRel.Data.Filters;

  /// <summary>
  /// A user of the system (dentist, assistant, nurse...), with the clinics it is attached to.
  /// It is a calendar resource, keyed by its dentist id.
  /// </summary>
  public class DentistObject : DataObject, ICalendarResource
  {
    #region Constants

    /// <summary>
    /// Element name of one dentist in requests and replies; the ITEM_ constants are the keys of its
    /// fields in Items.
    /// </summary>
    public const string XMLTAG_ENTITY                  = "dentist";

    public const string ITEM_DENTIST_ID                = "dentistId";
    public const string ITEM_NAME                      = "name";
    public const string ITEM_INITIALS                  = "initials";
    public const string ITEM_LOGIN_ID                  = "loginId";
    public const string ITEM_JOB_TITLE                 = "jobTitle";
    public const string ITEM_TYPE                      = "type";
    public const string ITEM_CPR                       = "cpr";
    public const string ITEM_AUTHORIZATION_ID          = "authorizationId";
    public const string ITEM_EDI_LOGIN                 = "ediLogin";
    public const string ITEM_EDI_PASSWORD              = "ediPassword";
    public const string ITEM_NOTE                      = "note";
    public const string ITEM_IS_ACTIVE                 = "isActive";
    public const string ITEM_DENTIST_CLINIC_RELATIONS  = "dentistClinicRelations";

    #endregion

    #region Ctor && Child Object

    public DentistObject()
    {
    }

    /// <summary>
    /// The clinic relations come as dentistClinicRelation children.
    /// </summary>
    public override DataObject GetChildObject(string ChildTagName)
    {
      // Any child tag other than a relation gives null.
      switch (ChildTagName)
      {
        case DentistClinicRelationObject.XMLTAG_ENTITY:
          return new DentistClinicRelationObject();
        default:
          return null;
      }
    }

    #endregion

    #region DataObject overrides

    public override string UniqueKey
    {
      get { return DentistId.ToString(); }
      // Int32.Parse throws on a non-numeric key; "206" sets DentistId to 206.
      set { DentistId = Int32.Parse(value); }
    }

    public override string EntityTag()
    {
      return XMLTAG_ENTITY;
    }

    public override string[] KeyTags
    {
      get { return new string[] { ITEM_DENTIST_ID }; }
    }

    #endregion

    #region Database object properties

    [DatabaseField("dentistId")]
    public int DentistId
    {
      // Unboxing to int throws when the item holds null, so this getter needs an id that was
      // loaded or set, whereas nullable properties such as Type return null instead.
      get { return (int)Items[ITEM_DENTIST_ID]; }
      set { Items[ITEM_DENTIST_ID] = value; }
    }

    [DatabaseField("name")]
    public string Name
    {
      get { return (string)Items[ITEM_NAME]; }
      set { Items[ITEM_NAME] = value; }
    }

    [DatabaseField("initials")]
    public string Initials
    {
      get { return (string)Items[ITEM_INITIALS]; }
      set { Items[ITEM_INITIALS] = value; }
    }

    [DatabaseField("loginId")]
    public string LoginId
    {
      get { return (string)Items[ITEM_LOGIN_ID]; }
      set { Items[ITEM_LOGIN_ID] = value; }
    }

    [DatabaseField("jobTitle")]
    public string JobTitle
    {
      get { return (string)Items[ITEM_JOB_TITLE]; }
      set { Items[ITEM_JOB_TITLE] = value; }
    }

    /// <summary>
    /// The dentist type, a value of the dentistType keyword; null when not set.
    /// </summary>
    [DatabaseField("type")]
    public int? Type
    {
      get { return (int?)Items[ITEM_TYPE]; }
      set { Items[ITEM_TYPE] = value; }
    }

    [DatabaseField("cpr")]
    public string Cpr
    {
      get { return (string)Items[ITEM_CPR]; }
      set { Items[ITEM_CPR] = value; }
    }

    [DatabaseField("authorizationId")]
    public string AuthorizationId
    {
      get { return (string)Items[ITEM_AUTHORIZATION_ID]; }
      set { Items[ITEM_AUTHORIZATION_ID] = value; }
    }

    [DatabaseField("ediLogin")]
    public string EdiLogin
    {
      get { return (string)Items[ITEM_EDI_LOGIN]; }
      set { Items[ITEM_EDI_LOGIN] = value; }
    }

    [DatabaseField("ediPassword")]
    public string EdiPassword
    {
      get { return (string)Items[ITEM_EDI_PASSWORD]; }
      set { Items[ITEM_EDI_PASSWORD] = value; }
    }

    [DatabaseField("note")]
    public string Note
    {
      get { return (string)Items[ITEM_NOTE]; }
      set { Items[ITEM_NOTE] = value; }
    }

    [DatabaseField("isActive")]
    public bool IsActive
    {
      // As with DentistId, an unset value throws rather than reading as false.
      get { return (bool)Items[ITEM_IS_ACTIVE]; }
      set { Items[ITEM_IS_ACTIVE] = value; }
    }

    [DatabaseField("dentistClinicRelations")]
    public List<DentistClinicRelationObject> DentistClinicRelations
    {
      // Null when the record came with no relations; the methods below treat that as having no
      // clinics.
      get { return (List<DentistClinicRelationObject>)Items[ITEM_DENTIST_CLINIC_RELATIONS]; }
      set { Items[ITEM_DENTIST_CLINIC_RELATIONS] = value; }
    }

    #endregion

    #region ICalendarResource

    public int CalendarResourceId
    {
      // The calendar id is the dentist id.
      get { return DentistId; }
    }

    public virtual string CalendarResourceName
    {
      get { return Name; }
    }

    #endregion

    #region Methods

    /// <summary>
    /// The active clinics (objects of the given manager, found by their key) that this dentist
    /// has a relation to.
    /// </summary>
    public ArrayList ActiveClinics(DataManager ClinicManager)
    {
      ArrayList list = new ArrayList();
      if (DentistClinicRelations == null)
      {
        return list;
      }
      // Only clinics whose isActive field is true are fetched, so a relation to an inactive clinic
      // is skipped.
      DataList clinics = ClinicManager.GetDataList(new SingleFieldFilter(ITEM_IS_ACTIVE, true));
      foreach (DentistClinicRelationObject relation in DentistClinicRelations)
      {
        // Clinics are matched by key as text, so ClinicId 10 looks up "10"; a dentist with two
        // relations to the same clinic still adds it only once.
        DataObject clinic = clinics.GetDataObjectByKey(relation.ClinicId.ToString());
        if (clinic != null && !list.Contains(clinic))
        {
          list.Add(clinic);
        }
      }
      return list;
    }

    /// <summary>
    /// True when one of this dentist's clinic relations names the given clinic.
    /// </summary>
    public bool IsConnectedToClinic(ClinicObject clinicObject)
    {
      if (DentistClinicRelations == null)
      {
        return false;
      }
      foreach (DentistClinicRelationObject relation in DentistClinicRelations)
      {
        // Only clinic ids are compared; the relation type plays no part.
        if (relation.ClinicId == clinicObject.ClinicId)
        {
          return true;
        }
      }
      return false;
    }

    public override string ToString()
    {
      // Gives null when the name item is null.
      return Name;
    }

    #endregion
  }
}
