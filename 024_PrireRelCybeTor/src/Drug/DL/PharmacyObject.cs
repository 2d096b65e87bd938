/*
 * Gives typed access to one pharmacy record in the inherited Items table; each property casts
 * Items to Hashtable and reads or writes under its ITEM_ key, which DatabaseField also names.
 * UniqueKey and KeyTags both use the pharmacyId entry, and EntityTag gives the "pharmacy" tag.
 */
using System.Collections;
using PrireRel.Data;

namespace PrireRel.CybeTor.Drug.DL
{
	public class PharmacyObject : DataObject
	{
    public const string XMLTAG_ENTITY = "pharmacy";
    public const string ITEM_ID = "pharmacyId";
    public const string ITEM_PHARMACY_NAME = "pharmacyName";
    public const string ITEM_PHARMACY_ADDRESS = "pharmacyAddress";
    public const string ITEM_PHARMACY_ZIP = "pharmacyZip";
    public const string ITEM_PHARMACY_CITY = "pharmacyCity";
    public const string ITEM_PHARMACY_REGION = "pharmacyRegion";

    /// <summary>
    /// Id and Region are plain ints and throw NullReferenceException if read before being set; the
    /// four string properties read as null instead.
    /// </summary>
    [DatabaseField(ITEM_ID)]
    public int Id
    {
      get
      {
        return (int)((Hashtable)Items)[ITEM_ID];
      }
      set
      {
        ((Hashtable)Items)[ITEM_ID] = value;
      } 
    }

    [DatabaseField(ITEM_PHARMACY_REGION)]
    public int Region
    {
      get
      {
        return (int)((Hashtable)Items)[ITEM_PHARMACY_REGION];
      }
      set
      {
        ((Hashtable)Items)[ITEM_PHARMACY_REGION] = value;
      }
    }

    /// <summary>
    /// A null object casts to string without error, so an unset name, address, zip or city simply
    /// reads as null.
    /// </summary>
    [DatabaseField(ITEM_PHARMACY_NAME)]
    public string PharmacyName
    {
      get
      {
        return (string)((Hashtable)Items)[ITEM_PHARMACY_NAME];
      }
      set
      {
        ((Hashtable)Items)[ITEM_PHARMACY_NAME] = value;
      }
    }

    [DatabaseField(ITEM_PHARMACY_ADDRESS)]
    public string PharmacyAddress
    {
      get
      {
        return (string)((Hashtable)Items)[ITEM_PHARMACY_ADDRESS];
      }
      set
      {
        ((Hashtable)Items)[ITEM_PHARMACY_ADDRESS] = value;
      }
    }

    [DatabaseField(ITEM_PHARMACY_ZIP)]
    public string PharmacyZip
    {
      get
      {
        return (string)((Hashtable)Items)[ITEM_PHARMACY_ZIP];
      }
      set
      {
        ((Hashtable)Items)[ITEM_PHARMACY_ZIP] = value;
      }
    }

    [DatabaseField(ITEM_PHARMACY_CITY)]
    public string PharmacyCity
    {
      get
      {
        return (string)((Hashtable)Items)[ITEM_PHARMACY_CITY];
      }
      set
      {
        ((Hashtable)Items)[ITEM_PHARMACY_CITY] = value;
      }
    }

    /// <summary>
    /// The getter throws on a missing id. The setter stores the key as an int, the type that Id
    /// casts to.
    /// </summary>
    public override string UniqueKey
    {
      get
      {
        return ((Hashtable)base.Items)[ITEM_ID].ToString();
      }
      // int.Parse turns "7" into 7. It throws ArgumentNullException for null, FormatException for
      // non-numeric text and OverflowException for values outside the int range.
      set
      {
        ((Hashtable)base.Items)[ITEM_ID] = int.Parse(value);
      }
    }

    public override string EntityTag()
    {
      return XMLTAG_ENTITY;
    }

    /// <summary>
    /// Built fresh on each read; its single key is the same entry that Id and UniqueKey use.
    /// </summary>
    public override string[] KeyTags
    {
      get
      {
        return new string[] { ITEM_ID };
      }
    }
  }
}
