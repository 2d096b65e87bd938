/*
 * A magistral drug with an integer id, a name and a text description, held in the DataObject's
 * Items. MagistralDataManager creates it for both results and criteria, and the id serves as both
 * the unique key and the only key tag.
 */
using System;

namespace PrireRel.Data.Drug
{
    public class MagistralObject : DataObject
    {
        #region Constants
        // Must override the one in other DataObject
        public new const string XMLTAG_ENTITY = "magistralDrug";
        /// <summary>
        /// Same item name as DrugDescriptorObject.ITEM_ID, but here the value is a boxed Int32
        /// rather than text.
        /// </summary>
        public const string ITEM_ID="drugId";
        public const string ITEM_MAGISTRAL_NAME="magistralName";
        public const string ITEM_MAGISTRAL_DESCRIPTION="magistralContents";
        #endregion
        #region Datbase Mapped Fields
        [DatabaseField("drugId")]
        public int Id
        {
            // Unboxing cast: throws when the id item is null or not an Int32.
            get {  return (Int32)Items[ITEM_ID]; }
            set
            {
                Items[ITEM_ID] = value;
            }
        }

        [DatabaseField("magistralName")]
        public string DrugName
        {
            get { return (string)Items[ITEM_MAGISTRAL_NAME]; }
            set
            {
                Items[ITEM_MAGISTRAL_NAME] = value;
            }
        }

        [DatabaseField("magistralContents")]
        public string DrugDescription
        {
            get { return (string)Items[ITEM_MAGISTRAL_DESCRIPTION]; }
            set
            {
                Items[ITEM_MAGISTRAL_DESCRIPTION] = value;
            }
        }
        #endregion
        /// <summary>
        /// The key is the id in text form; the setter stores it as an integer under the id item.
        /// </summary>
        public override string UniqueKey
        {
            get {return Items[ITEM_ID].ToString();}
            set
            {
                // Int32.Parse throws FormatException on text such as "12a" and
                // ArgumentNullException on null; "42" stores 42.
                Items[ITEM_ID] = Int32.Parse(value);
            }
        }
        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }
        public override string[] KeyTags
        {
            get { return new string[] { ITEM_ID }; }
        }
    }
}
