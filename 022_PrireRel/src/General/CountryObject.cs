/*
 * Models a country record with id, name and abbreviation, stored in the inherited Items dictionary
 * under the ITEM_* keys; CountryId serves as both the string UniqueKey and the sole key tag.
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
  /// Summary description for CountryObject.
  /// </summary>
  public class CountryObject : DataObject
  {
    #region Constants

    public const string XMLTAG_ENTITY					      = "country";
    
    public const string ITEM_COUNTRY_ID               = "countryId";
    public const string ITEM_COUNTRY_NAME             = "countryName";
    public const string ITEM_COUNTRY_ABBR             = "countryAbbr";

    #endregion

    #region Cons

    public CountryObject()
		{	}

    #endregion

    #region Properties

    /// <summary>
    /// Get returns CountryId as decimal text; set parses with int.Parse, so "46" stores 46 and
    /// non-numeric text throws FormatException.
    /// </summary>
    public override string UniqueKey
    {
      get
      {
        return CountryId.ToString();
      }
      set
      {
        CountryId = int.Parse(value);
      }
    }

    #endregion
    
    #region Methods

    public override string EntityTag()
    {
      return CountryObject.XMLTAG_ENTITY;
    }

    #endregion


    #region Properties

    [DatabaseField("countryId")]
    public int CountryId
    {
      get
      {
        // The unboxing cast throws if the entry is null or not an int, while the string getters
        // below return null for a null entry.
        return (int)this.Items[ITEM_COUNTRY_ID];
      }
      set
      {
        this.Items[ITEM_COUNTRY_ID] = value;
      }
    }

    [DatabaseField("countryName")]
    public string CountryName
    {
      get
      {
        return (string)this.Items[ITEM_COUNTRY_NAME];
      }
      set
      {
        this.Items[ITEM_COUNTRY_NAME] = value;
      }
    }

    [DatabaseField("countryAbbr")]
    public string CountryAbbr
    {
      get
      {
        return (string)this.Items[ITEM_COUNTRY_ABBR];
      }
      set
      {
        this.Items[ITEM_COUNTRY_ABBR] = value;
      }
    }

    /// <summary>
    /// A fresh array per call keeps callers from altering the key definition.
    /// </summary>
    public override string[] KeyTags
    {
      get
      {
        return new string[]{ITEM_COUNTRY_ID};
      }
    }

    #endregion

	}
}
