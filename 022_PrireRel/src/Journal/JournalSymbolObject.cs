/*
 * Describes one coded symbol or term, identified by its class id. It carries a type, a term, a
 * short name, a synonym and an explanation, plus two flags: whether it is in use and whether it is
 * a standard code. UniqueKey and KeyTags both rest on the class id.
 */
using System;

using PrireRel.Data;

namespace PrireRel.Journal
{
    /// <summary>
    /// Summary description for JournalSymbolObject.
    /// </summary>
    public class JournalSymbolObject : DataObject
    {
        #region Constants (Public)
        public const string XMLTAG_ENTITY = "journalSymbol";

        public const string ITEM_TYPE = "type";
        public const string ITEM_CLASS_ID = "klassId";
        public const string ITEM_TERM = "begreb";
        public const string ITEM_SHORTNAME = "shortname";
        public const string ITEM_SYNONYM = "synonym";
        public const string ITEM_EXPLANATION = "explanation";
        public const string ITEM_IS_USED = "isUsed";
        public const string ITEM_IS_STANDARD_SKS_CODE = "isStandardSKSCode";
        #endregion

        #region Properties interface

        [DatabaseFieldAttribute(ITEM_TYPE)]
        public string Type
        {
            get { return (string)Items[ITEM_TYPE]; }
            set { Items[ITEM_TYPE] = value; }
        }

        /// <summary>
        /// ClassId is the identity of the symbol. Setting UniqueKey writes this same item.
        /// </summary>
        [DatabaseFieldAttribute(ITEM_CLASS_ID)]
        public string ClassId
        {
            get { return (string)Items[ITEM_CLASS_ID]; }
            set { Items[ITEM_CLASS_ID] = value; }
        }

        [DatabaseFieldAttribute(ITEM_TERM)]
        public string Term
        {
            get { return (string)Items[ITEM_TERM]; }
            set { Items[ITEM_TERM] = value; }
        }

        [DatabaseFieldAttribute(ITEM_SHORTNAME)]
        public string Shortname
        {
            get { return (string)Items[ITEM_SHORTNAME]; }
            set { Items[ITEM_SHORTNAME] = value; }
        }

        [DatabaseFieldAttribute(ITEM_SYNONYM)]
        public string Synonym
        {
            get { return (string)Items[ITEM_SYNONYM]; }
            set { Items[ITEM_SYNONYM] = value; }
        }

        [DatabaseFieldAttribute(ITEM_EXPLANATION)]
        public string Explanation
        {
            get { return (string)Items[ITEM_EXPLANATION]; }
            set { Items[ITEM_EXPLANATION] = value; }
        }

        /// <summary>
        /// IsUsed and IsStandardSKSCode unbox directly to bool, so the items must hold bools.
        /// </summary>
        [DatabaseFieldAttribute(ITEM_IS_USED)]
        public bool IsUsed
        {
            get { return (bool)Items[ITEM_IS_USED]; }
            set { Items[ITEM_IS_USED] = value; }
        }

        [DatabaseFieldAttribute(ITEM_IS_STANDARD_SKS_CODE)]
        public bool IsStandardSKSCode
        {
            get { return (bool)Items[ITEM_IS_STANDARD_SKS_CODE]; }
            set { Items[ITEM_IS_STANDARD_SKS_CODE] = value; }

        }
        #endregion

        #region Methods (DataObject)

        public JournalSymbolObject()
            : base()
        { }

        public override string UniqueKey
        {
            // Reads and writes ClassId directly, so the key and the property are always the same
            // value.
            get { return ClassId; }
            set { ClassId = value; }
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }
        #endregion Methods (DataObject)

        public override string[] KeyTags
        {
            get { return new string[] { ITEM_CLASS_ID }; }
        }

        /// <summary>
        /// With ClassId "X1", Term "t", Shortname "s" and Synonym "y" this gives "[X1 :  Name :  t
        /// : Shortname : s : Synonym : y]". Note the double spaces around "Name". Null parts print
        /// as empty text.
        /// </summary>
        public override string ToString()
        {
            return "[" + ClassId + " :  Name :  " + Term + " : Shortname : " + Shortname + " : Synonym : " + Synonym + "]";
        }



    }
}
