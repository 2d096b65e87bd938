using System;
using PrireRel.Data;

namespace PrireRel.CybeTor.Institution.DL
{
    public class InstitutionObject : DataObject
    {
        /// <summary>
        /// Tag that EntityTag returns as the name of this entity.
        /// </summary>
        public const string XMLTAG_ENTITY = "institution";

        /// <summary>
        /// These item names are the keys into Items that the properties below read and write, and
        /// each matches the name in that property's DatabaseField attribute.
        /// </summary>
        public const string ITEM_INSTITUTION_ID = "institutionId";
        public const string ITEM_NAME = "name";
        public const string ITEM_SHORT_NAME = "shortName";
        public const string ITEM_SORT_ORDER = "sortOrder";

        public override string EntityTag() { return XMLTAG_ENTITY; }

        /// <summary>
        /// The key tag here is the institution id, matching UniqueKey below.
        /// </summary>
        public override string[] KeyTags => new string[] { ITEM_INSTITUTION_ID };

        /// <summary>
        /// The string key is the id as text: 42 reads as "42", and setting "42" stores 42.
        /// Int32.Parse throws on text that is not a whole number or is outside the int range.
        /// </summary>
        public override string UniqueKey { get => InstitutionId.ToString(); set => InstitutionId = Int32.Parse(value); }

        [PrireRel.Data.DataObject.DatabaseField("institutionId")]
        public int InstitutionId { get => (int)Items[ITEM_INSTITUTION_ID]; set => Items[ITEM_INSTITUTION_ID] = value; }

        [PrireRel.Data.DataObject.DatabaseField("name")]
        public string Name { get => (string)Items[ITEM_NAME]; set => Items[ITEM_NAME] = value; }

        [PrireRel.Data.DataObject.DatabaseField("shortName")]
        public string ShortName { get => (string)Items[ITEM_SHORT_NAME]; set => Items[ITEM_SHORT_NAME] = value; }

        [PrireRel.Data.DataObject.DatabaseField("sortOrder")]
        public int SortOrder { get => (int)Items[ITEM_SORT_ORDER]; set => Items[ITEM_SORT_ORDER] = value; }


    }
}
