/*
 * Models a clinic record as a DataObject whose values sit in the inherited Items dictionary under
 * the ITEM_* keys, with each typed property casting to and from its entry and naming its database
 * field by attribute. ClinicId is both the string UniqueKey and the single key tag. The methods at
 * the end query other DataManagers for the clinic's dentists and chairs: chairs are filtered by
 * the manager on clinic id, while dentists are loaded and then matched in memory through each
 * dentist's clinic relations.
 */
namespace PrireRel.General
{
  #region Using Directives

  using System;
  using System.Collections;

  using log4net;
	
  using PrireRel.Data;
  using PrireRel.Data.Filters;
  using PrireRel.Controls;
  using static PrireRel.Configuration.Statics;

  #endregion

  /// <summary>
  /// Summary description for ClinicObject.
  /// </summary>
  public class ClinicObject : DataObject
  {
    #region Variables

    /// <summary>
    /// Entity tag returned by EntityTag for clinic records.
    /// </summary>
    public const string XMLTAG_ENTITY					       = "clinic";

    /// <summary>
    /// Item keys into Items; each has a property below whose DatabaseField attribute uses the same
    /// name, and some double as filter field names in the query methods.
    /// </summary>
    public const string ITEM_CLINIC_ID                 = "clinicId";
    public const string ITEM_NAME                      = "name";
    public const string ITEM_SHORT_NAME                = "shortName";
    public const string ITEM_COUNTY_CODE               = "countyCode";
    public const string ITEM_COUNTY_NAME               = "countyName";
    public const string ITEM_TYPE                      = "type";
    public const string ITEM_IS_DENTAL                 = "isDental";
    public const string ITEM_IS_ORTHO                  = "isOrtho";
    public const string ITEM_IS_PRIMARY                = "isPrimary";
    public const string ITEM_STREET_ADDRESS            = "streetAddress";
    public const string ITEM_ZIP                       = "zip";
    public const string ITEM_CITY                      = "city";
    public const string ITEM_EMAIL                     = "email";
    public const string ITEM_FAX_NUMBER                = "faxNumber";
    public const string ITEM_COMMENTS                  = "comments";
    public const string ITEM_PHONE_NUMBER              = "phoneNumber";
    public const string ITEM_MINOR_CONTRACT_ID         = "minorContractId";
    public const string ITEM_TEEN_CONTRACT_ID          = "teenContractId";
    public const string ITEM_DISABILITY_WELFARE_CONTRACT_ID   = "disabilityWelfareContractId";
    public const string ITEM_VAT_ID                    = "vatId";
    public const string ITEM_CONTRACTOR_ID             = "contractorId";
    public const string ITEM_VENDOR_ID                 = "externalVendorId";
    public const string ITEM_RECEPTION                 = "reception";
    public const string ITEM_DEPARTMENT_JOURNAL        = "departmentJournal"; // department journal id
    public const string ITEM_IS_ACTIVE                 = "isActive";
    public const string ITEM_DISABILITY_WELFARE_EAN    = "disabilityWelfareEAN";
    public const string ITEM_TEXT                      = "text";

    #endregion

    #region Cons

    public ClinicObject()
		{
		}

    #endregion

    #region Properties

    /// <summary>
    /// Round-trips through ClinicId: get yields its decimal text, set parses it with int.Parse, so
    /// "7" stores 7 and non-numeric text throws FormatException.
    /// </summary>
    public override string UniqueKey
    {
      get
      {
        return ClinicId.ToString();
      }
      set
      {
        this.ClinicId = int.Parse(value);
      }
    }

    #endregion
    
    #region Methods

    public override string EntityTag()
    {
      return ClinicObject.XMLTAG_ENTITY;
    }

    #endregion

    #region Properties

    [DatabaseField("clinicId")]
    public int ClinicId
    {
      get
      {
        // Value-type getters like this one unbox directly, so a null or differently typed entry
        // throws; only the int? properties below tolerate null.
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

    [DatabaseField("shortName")]
    public string ShortName
    {
      get
      {
        return (string)this.Items[ITEM_SHORT_NAME];
      }
      set
      {
        this.Items[ITEM_SHORT_NAME] = value;
      }
    }

    [DatabaseField("countyCode")]
    public int CountyCode
    {
      get
      {
        return (int)this.Items[ITEM_COUNTY_CODE];
      }
      set
      {
        this.Items[ITEM_COUNTY_CODE] = value;
      }
    }

    [DatabaseField("countyName")]
    public string CountyName
    {
      get
      {
        return (string)this.Items[ITEM_COUNTY_NAME];
      }
      set
      {
        this.Items[ITEM_COUNTY_NAME] = value;
      }
    }

    [DatabaseField("type")]
    public int Type
    {
      get
      {
        return (int)this.Items[ITEM_TYPE];
      }
      set
      {
        this.Items[ITEM_TYPE] = value;
      }
    }

    [DatabaseField("isDental")]
    public bool IsDental
    {
      get
      {
        return (bool)this.Items[ITEM_IS_DENTAL];
      }
      set
      {
        this.Items[ITEM_IS_DENTAL] = value;
      }
    }

    [DatabaseField("isOrtho")]
    public bool IsOrtho
    {
      get
      {
        return (bool)this.Items[ITEM_IS_ORTHO];
      }
      set
      {
        this.Items[ITEM_IS_ORTHO] = value;
      }
    }

    [DatabaseField("isPrimary")]
    public bool IsPrimary
    {
      get
      {
        return (bool)this.Items[ITEM_IS_PRIMARY];
      }
      set
      {
        this.Items[ITEM_IS_PRIMARY] = value;
      }
    }

    [DatabaseField("streetAddress")]
    public string StreetAddress
    {
      get
      {
        return (string)this.Items[ITEM_STREET_ADDRESS];
      }
      set
      {
        this.Items[ITEM_STREET_ADDRESS] = value;
      }
    }

    [DatabaseField("zip")]
    public int Zip
    {
      get
      {
        return (int)this.Items[ITEM_ZIP];
      }
      set
      {
        this.Items[ITEM_ZIP] = value;
      }
    }

    [DatabaseField("city")]
    public string City
    {
      get
      {
        // Reads with "as", so a missing or non-string entry yields null; the (string) casts
        // elsewhere also return null for a null entry but throw on a non-string value.
        return this.Items[ITEM_CITY] as string;
      }
      set
      {
        this.Items[ITEM_CITY] = value;
      }
    }

    [DatabaseField("email")]
    public string Email
    {
      get
      {
        return (string)this.Items[ITEM_EMAIL];
      }
      set
      {
        this.Items[ITEM_EMAIL] = value;
      }
    }

    [DatabaseField("faxNumber")]
    public string FaxNumber
    {
      get
      {
        return this.Items[ITEM_FAX_NUMBER] as string;
      }
      set
      {
        this.Items[ITEM_FAX_NUMBER] = value;
      }
    }

    [DatabaseField("comments")]
    public string Comments
    {
      get
      {
        return (string)this.Items[ITEM_COMMENTS];
      }
      set
      {
        this.Items[ITEM_COMMENTS] = value;
      }
    }

    [DatabaseField("phoneNumber")]
    public string PhoneNumber
    {
      get
      {
        return this.Items[ITEM_PHONE_NUMBER] as string;
      }
      set
      {
        this.Items[ITEM_PHONE_NUMBER] = value;
      }
    }

    [DatabaseField("minorContractId")]
    public int? MinorContractId
    {
      get
      {
        // The nullable cast lets an absent contract be stored and read back as null; a boxed int
        // reads back as its value.
        return (int?)this.Items[ITEM_MINOR_CONTRACT_ID];
      }
      set
      {
        this.Items[ITEM_MINOR_CONTRACT_ID] = value;
      }
    }

    [DatabaseField("teenContractId")]
    public int? TeenContractId
    {
      get
      {
        return (int?)this.Items[ITEM_TEEN_CONTRACT_ID];
      }
      set
      {
        this.Items[ITEM_TEEN_CONTRACT_ID] = value;
      }
    }

    [DatabaseField("disabilityWelfareContractId")]
    public int? DisabilitiWelfareContractId
    {
      get
      {
        return (int?)this.Items[ITEM_DISABILITY_WELFARE_CONTRACT_ID];
      }
      set
      {
        this.Items[ITEM_DISABILITY_WELFARE_CONTRACT_ID] = value;
      }
    }

    [DatabaseField("disabilityWelfareEAN")]
    public string DisabilitiWelfareEan
    {
      get { return (string)this.Items[ITEM_DISABILITY_WELFARE_EAN]; }
      set { this.Items[ITEM_DISABILITY_WELFARE_EAN] = value; }
    }

    [DatabaseField("text")]
    public string Text
    {
      get { return (string)this.Items[ITEM_TEXT]; }
      set { this.Items[ITEM_TEXT] = value; }
    }
    
    [DatabaseField("vatId")]
    public string VatId
    {
      get
      {
        return (string)this.Items[ITEM_VAT_ID];
      }
      set
      {
        this.Items[ITEM_VAT_ID] = value;
      }
    }

    [DatabaseField("contractorId")]
    public string ContractorId
    {
      get
      {
        return this.Items[ITEM_CONTRACTOR_ID] as string;
      }
      set
      {
        this.Items[ITEM_CONTRACTOR_ID] = value;
      }
    }

    [DatabaseField("externalVendorId")]
    public string ExternalVendorId
    {
      get
      {
        return (string)this.Items[ITEM_VENDOR_ID];
      }
      set
      {
        this.Items[ITEM_VENDOR_ID] = value;
      }
    }

    /// <summary>
    /// A new single-key array is built on every call, so callers cannot change the object's key
    /// definition through it.
    /// </summary>
    public override string[] KeyTags
    {
      get 
      {
        return new string[]{ITEM_CLINIC_ID};
      }
    }

    [DatabaseField("reception")]
    public int? Reception
    {
      get
      {
        return (int?)this.Items[ITEM_RECEPTION];
      }
      set
      {
        this.Items[ITEM_RECEPTION] = value;
      }
    }

    [DatabaseField("departmentJournal")]
    public string DepartmentJournal
    {
      get
      {
        return (string)this.Items[ITEM_DEPARTMENT_JOURNAL];
      }

      set
      {
        this.Items[ITEM_DEPARTMENT_JOURNAL] = value;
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

    #endregion

    #region Methods

    /// <summary>
    /// Loads every dentist through the given manager, then keeps each one that has a relation in
    /// DentistClinicRelations with this ClinicId; a dentist with two matching relations is added
    /// twice. The list is new on each call and owned by the caller, and the foreach casts throw
    /// InvalidCastException if the manager yields anything other than DentistObject and relation
    /// objects.
    /// </summary>
    public ArrayList Dentists( DataManager DentistManager )
    {
      ArrayList TmpList = new ArrayList();
      
      DataList DL = DentistManager.GetDataList(); 
      
      
      // Early return for an empty result; the loops would yield the same empty list.
      if (DL.Count == 0)
        return TmpList;
        
      
      foreach(DentistObject dObject in DL)
      {
        foreach( DentistClinicRelationObject x in dObject.DentistClinicRelations )
        {
          if(x.ClinicId.Equals(ClinicId))
            TmpList.Add(dObject);
        }
      }
            
      return TmpList;

    }


    /// <summary>
    /// Same matching as Dentists, but the manager is asked only for records whose "isActive" field
    /// is true, using this class's ITEM_IS_ACTIVE key as the filter field name, so the filter
    /// applies to the dentist records rather than to the clinic.
    /// </summary>
    public ArrayList ActiveDentists( DataManager DentistManager )
    {
      ArrayList TmpList = new ArrayList();
      
      DataList DL = DentistManager.GetDataList( new SingleFieldFilter( ITEM_IS_ACTIVE, true ) ); // Only get active dentists
      
      
      if (DL.Count == 0)
        return TmpList;
        
      
      foreach(DentistObject dObject in DL)
      {
        foreach( DentistClinicRelationObject x in dObject.DentistClinicRelations )
        {
          if(x.ClinicId.Equals(ClinicId))
            TmpList.Add(dObject);
        }
      }
            
      return TmpList;

    }

    /// <summary>
    /// Lets the chair manager do the selection: the filter's field name "clinicId" equals
    /// ChairObject.ITEM_CLINIC_ID, so only chairs of this clinic come back, copied into a new
    /// ArrayList.
    /// </summary>
    public ArrayList Chairs(DataManager ChairManager)
    {
      ArrayList list = new ArrayList();
      foreach (ChairObject ch 
        in ChairManager.GetDataList(new SingleFieldFilter(ClinicObject.ITEM_CLINIC_ID, this.ClinicId)))
      {
        list.Add(ch);
      }
      return list;

    }

    public ArrayList ActiveChairs(DataManager ChairManager)
    {
      ArrayList list = new ArrayList();

      // Both conditions go to the manager in one filter list, the clinic id and the active flag,
      // where "isActive" is also ChairObject's ITEM_IS_ACTIVE key.
      DataFilterList searchForClincs = new DataFilterList();
      searchForClincs.Add( new SingleFieldFilter( ClinicObject.ITEM_CLINIC_ID, this.ClinicId ) ); 
      searchForClincs.Add( new SingleFieldFilter( ITEM_IS_ACTIVE, true ) ); // Only get active chairs

      foreach (ChairObject ch 
        in ChairManager.GetDataList( searchForClincs ))
      {
        list.Add(ch);
      }
      return list;

    }

    #endregion
	}
}
