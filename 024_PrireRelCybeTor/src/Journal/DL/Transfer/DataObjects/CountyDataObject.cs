/*
 * Holds one county record, an ID and a name, as two string entries in the inherited Items store.
 * The ID is also the object's unique key, and "county" serves as both the entity tag and the only
 * key tag.
 */
using System.ComponentModel;

namespace PrireRel.CybeTor.Journal.DL.Transfer.DataObjects
{
    public class CountyDataObject : PrireRel.Data.DataObject
    {
        public const string XMLTAG_ENTITY = "county";
        public const string ITEM_COUNTY_ID = "countyId";
        public const string ITEM_COUNTY_NAME = "name";

        public override string EntityTag()
		{
			return XMLTAG_ENTITY; 
		}

		public override string[] KeyTags
		{
			get
			{
				return new string[] {XMLTAG_ENTITY};
			}
		}

		public override string UniqueKey
		{
			get
			{
				return CountyID;
			}
			set
			{
                // UniqueKey and CountyID share the same Items entry, so setting either one changes
                // the other.
                CountyID = value;
			}
		}

		#region Public properties referring to local items
		[PrireRel.Data.DataObject.DatabaseFieldAttribute("countyId")]
		public string CountyID
		{
			get
			{
                // A null entry comes back as null, and any non-string entry makes the cast throw
                // InvalidCastException.
                return (string) Items[ITEM_COUNTY_ID];
			}
			set
			{
                Items[ITEM_COUNTY_ID] = value;
			}
		}

		[PrireRel.Data.DataObject.DatabaseFieldAttribute("name")]
		public string CountyName
		{
			get
			{
				return (string) Items[ITEM_COUNTY_NAME];
			}
			set
			{
				Items[ITEM_COUNTY_NAME] = value;
			}
		}
        #endregion
    }
}
