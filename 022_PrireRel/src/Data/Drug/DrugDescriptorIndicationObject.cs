/*
 * An indication entry, an integer code with its text, stored in the DataObject's Items under the
 * indicationCode and indicationString item names. DrugObject creates one for each child tagged
 * lMSDrugDescriptorIndicationTable, and the code serves as both the unique key and the only key
 * tag.
 */
using System;

namespace PrireRel.Data.Drug
{
    public class DrugDescriptorIndicationObject : DataObject
    {
        #region Constants
        public const string XMLTAG_ENTITY = "lMSDrugDescriptorIndicationTable";
        public const string ITEM_CODE = "indicationCode";
        public const string ITEM_STRING = "indicationString";
        #endregion
        [DatabaseField("indicationCode")]
        public Int32 Code
        {
            get
            {
                // Unboxing cast: throws if the item is null or holds anything but a boxed Int32.
                return (Int32)Items[ITEM_CODE];
            }
            set
            {
                Items[ITEM_CODE] = value;
            }
        }
        [DatabaseField("indicationString")]
        public String String
        {
            get
            {
                return (String)Items[ITEM_STRING];
            }
            set
            {
                Items[ITEM_STRING] = value;
            }
        }
        public override string UniqueKey
        {
            get
            {
                // The key text is the code's ToString, so code 7 gives "7".
                return Items[ITEM_CODE].ToString();
            }
            set
            {
                Items[ITEM_CODE] = value;
            }
        }
        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }
        public override string[] KeyTags
        {
            get { return new string[] { DrugDescriptorIndicationObject.ITEM_CODE }; }
        }
    }
}
