/*
 * Models a chair record as a DataObject whose values live in the inherited Items dictionary under
 * the ITEM_* keys, with typed properties casting to and from those entries. ChairId serves as the
 * string UniqueKey, the sole key tag and the calendar resource id, and Name serves as the calendar
 * resource name. Clinic membership is answered by comparing ClinicId with a given id, a clinic
 * object, or the configured default clinic.
 */
namespace PrireRel.General
{
  #region Using Directives

  using System;

  using log4net;
	
  using PrireRel.Data;
  using PrireRel.Data.Filters;
  using PrireRel.Controls;
  using static PrireRel.Configuration.Statics;
  using PrireRel.Calendar.Interfaces;

  #endregion

  /// <summary>
  /// Summary description for ChairObject.
  /// </summary>
  public class ChairObject : DataObject, ICalendarResource
  {
    #region Constants

    /// <summary>
    /// Entity tag returned by EntityTag for this record type.
    /// </summary>
    public const string XMLTAG_ENTITY = "chair";

    public const string ITEM_CHAIR_ID  = "chairId";
    public const string ITEM_CLINIC_ID = "clinicId";
    public const string ITEM_NAME      = "name";
    public const string ITEM_HAS_XRAY  = "hasXRay";
    public const string ITEM_IS_ACTIVE = "isActive";

    #endregion

    #region Ctor

    public ChairObject()
    {}

    #endregion

    #region Properties

    /// <summary>
    /// Round-trips through ChairId: get formats it as decimal text and set parses it back, so "12"
    /// sets ChairId to 12 and non-numeric text makes int.Parse throw FormatException.
    /// </summary>
    public override string UniqueKey
    {
      get
      {
        return ChairId.ToString();
      }
      set
      {
        ChairId = int.Parse(value);
      }
    }

    #endregion
    
    #region Methods

    public override string EntityTag()
    {
      return ChairObject.XMLTAG_ENTITY;
    }

    #endregion


    #region Properties

    [DatabaseField("clinicId")]
    public int ClinicId
    {
      get
      {
        // The getters unbox or cast directly, so an int or bool entry that is null or of another
        // type throws instead of yielding a default.
        return (int)this.Items[ITEM_CLINIC_ID];
      }
      set
      {
        this.Items[ITEM_CLINIC_ID] = value;
      }
    }

    [DatabaseField("name")]
    public string Name
    {
      get
      {
        return (string)this.Items[ITEM_NAME];
      }
      set
      {
        this.Items[ITEM_NAME] = value;
      }
    }

    [DatabaseField("hasXRay")]
    public bool HasXray
    {
      get
      {
        return (bool)this.Items[ITEM_HAS_XRAY];
      }
      set
      {
        this.Items[ITEM_HAS_XRAY] = value;
      }
    }

    [DatabaseField("isActive")]
    public bool IsActive
    {
      get
      {
        return (bool)this.Items[ITEM_IS_ACTIVE];
      }
      set
      {
        this.Items[ITEM_IS_ACTIVE] = value;
      }
    }

    [DatabaseField("chairId")]
    public int ChairId
    {
      get
      {
        return (int)this.Items[ITEM_CHAIR_ID];
      }
      set
      {
        this.Items[ITEM_CHAIR_ID] = value;
      }
    }


    public int CalendarResourceId
    {
      get
      {
        return this.ChairId;
      }
    }

    /// <summary>
    /// Explicit interface implementation that forwards to the public property, so both views of the
    /// object report the same id.
    /// </summary>
    int ICalendarResource.CalendarResourceId
    {
      get
      {
        return this.CalendarResourceId;
      }
    }

    public virtual string CalendarResourceName
    {
      get
      {
        return this.Name;
      }
    }


    /// <summary>
    /// A fresh one-element array is built on each call, so callers may modify it without affecting
    /// the object.
    /// </summary>
    public override string[] KeyTags
    {
      get 
      {
        return new string[]{ITEM_CHAIR_ID};
      }
    }

    #endregion

    #region Methods

    public bool IsConnectedToDefaultClinic
    {
      get
      {
        // With no default clinic configured the chair is never considered connected.
        if( !TMCGeneralConfig.DefaultClinicId.HasValue )
        {
          return false;
        }

        return TMCGeneralConfig.DefaultClinicId.Value.Equals( this.ClinicId );
      }
    }

    public bool IsConnectedToClinic( int clinicId )
    {
      return this.ClinicId.Equals(clinicId);
    }

    public bool IsConnectedToClinic( ClinicObject clinicObject )
    {
      // A null clinicObject throws NullReferenceException here.
      return this.ClinicId.Equals( clinicObject.ClinicId ); 
    }

    #endregion
	}
}
