/*
 * Models a county record with a name, a type and contact fields (address, zip, city, email, phone,
 * fax, comments), each kept in the inherited Items dictionary under its ITEM_* key. Typed
 * properties cast entries on read and store values as given on write, and CountyId is both the
 * string UniqueKey and the single key tag.
 */
namespace PrireRel.General
{
  #region Using Directives


  using log4net;
	
  using PrireRel.Data;
  using PrireRel.Data.Filters;
  using PrireRel.Controls;

  #endregion

  /// <summary>
  /// Summary description for CountyObject.
  /// </summary>
  public class CountyObject : DataObject
  {
    #region Constants

    /// <summary>
    /// Entity tag returned by EntityTag.
    /// </summary>
    public const string XMLTAG_ENTITY					      = "county";
    
    /// <summary>
    /// Item keys; each equals the DatabaseField name on its matching property.
    /// </summary>
    public const string ITEM_CITY                     = "city";
    public const string ITEM_COUNTY_ID                = "countyId";
    public const string ITEM_TYPE                     = "type";
    public const string ITEM_NAME                     = "name";
    public const string ITEM_STREET_ADDRESS           = "streetAddress";
    public const string ITEM_ZIP                      = "zip";
    public const string ITEM_EMAIL                    = "email";
    public const string ITEM_PHONENUMBER              = "phoneNumber";
    public const string ITEM_FAXNUMBER                = "faxNumber";
    public const string ITEM_COMMENTS                 = "comments";

    #endregion

    #region Cons

    public CountyObject()
		{
		}

    #endregion

    #region Properties

    /// <summary>
    /// Get renders CountyId as decimal text; set uses int.Parse, so "3" stores 3 and non-numeric
    /// text throws FormatException.
    /// </summary>
    public override string UniqueKey
    {
      get
      {
        return CountyId.ToString();
      }
      set
      {
        this.CountyId = int.Parse(value);
      }
    }

    #endregion
    
    #region Methods

    public override string EntityTag()
    {
      return CountyObject.XMLTAG_ENTITY;
    }

    #endregion


    #region Properties

    [DatabaseField("city")]
    public string City
    {
      get
      {
        // String getters use direct casts: a null entry reads as null, but a non-string entry
        // throws InvalidCastException.
        return (string)this.Items[ITEM_CITY];
      }
      set
      {
        this.Items[ITEM_CITY] = value;
      }
    }

    [DatabaseField("countyId")]
    public int CountyId
    {
      get
      {
        // Unboxing cast: a null or non-int entry throws, so this getter and UniqueKey can be read
        // only after the id entry has been filled.
        return (int)this.Items[ITEM_COUNTY_ID];
      }
      set
      {
        this.Items[ITEM_COUNTY_ID] = value;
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

    [DatabaseField("phoneNumber")]
    public string Phonenumber
    {
      get
      {
        return (string)this.Items[ITEM_PHONENUMBER];
      }
      set
      {
        this.Items[ITEM_PHONENUMBER] = value;
      }
    }

    [DatabaseField("faxNumber")]
    public string Faxnumber
    {
      get
      {
        return (string)this.Items[ITEM_FAXNUMBER];
      }
      set
      {
        this.Items[ITEM_FAXNUMBER] = value;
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

    /// <summary>
    /// A new array on every call, holding only the county id key.
    /// </summary>
    public override string[] KeyTags
    {
      get
      {
        return new string[]{ITEM_COUNTY_ID};
      }
    }

    #endregion

	}
}
