/*
 * Represents one result-information element: a meaning, a value and a null type. It can act as a
 * container whose RinfoElements hold more elements of the same type, and ids link it to its parent
 * info and to an intervention result. The class sets no key: UniqueKey and KeyTags both return
 * null.
 */
using System.Collections.Generic;
using PrireRel.Data;

namespace PrireRel.Journal
{
    /// <summary>
    /// Summary description for JournalRInfoElementObject.
    /// </summary>
    public class JournalRInfoElementObject : DataObject
    {
        #region Methods (DataObject virtual overrides)

        /// <summary>
        /// Only this class's own tag gives a child, so elements nest only inside elements. Any
        /// other tag gives null.
        /// </summary>
        public override DataObject GetChildObject(string ChildTagName)
        {
            switch (ChildTagName)
            {
                case XMLTAG_ENTITY:
                    return new JournalRInfoElementObject();
                default:
                    return null;
            }
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        /// <summary>
        /// Always null, and assignment is ignored, so elements have no unique key.
        /// </summary>
        public override string UniqueKey
        {
            get { return null; }
            set { }
        }
        #endregion

        #region Constants (Public)
        public const string XMLTAG_ENTITY = "journalRInfoElement";

        public const string ITEM_MEANING = "mening";
        public const string ITEM_VALUE = "vaerdi";
        public const string ITEM_IS_CONTAINER = "erContainer";
        public const string ITEM_NULL_TYPE = "nullType";
        /// <summary>
        /// The parent id uses the field "resultatInfoID", while this element's own id uses
        /// "gepjInfoId".
        /// </summary>
        public const string ITEM_PARENT_RESULT_INFO_ID = "resultatInfoID";
        public const string ITEM_RESULT_INFO_ID = "gepjInfoId";
        /// <summary>
        /// This is the same field name as
        /// JournalInterventionResultObject.ITEM_INTERVENTION_RESULT_ID, which ties an element to
        /// its result.
        /// </summary>
        public const string ITEM_INTERVENTION_RESULT_ID = "interventionsResultatID";
        public const string ITEM_RINFO_ELEMENTS = "rinfoElements";
        #endregion

        #region Properties interface

        [DatabaseFieldAttribute(ITEM_RINFO_ELEMENTS)]
        public List<JournalRInfoElementObject> RinfoElements
        {
            get { return (List<JournalRInfoElementObject>)Items[ITEM_RINFO_ELEMENTS]; }
            set { Items[ITEM_RINFO_ELEMENTS] = value; }
        }

        [DatabaseFieldAttribute(ITEM_MEANING)]
        public string Meaning
        {
            get { return (string)Items[ITEM_MEANING]; }
            set { Items[ITEM_MEANING] = value; }
        }
        /// <summary>
        /// The getter unboxes to bool, so the item must hold a bool and not text such as "true".
        /// </summary>
        [DatabaseFieldAttribute(ITEM_IS_CONTAINER)]
        public bool IsContainer
        {
            get { return (bool)Items[ITEM_IS_CONTAINER]; }
            set { Items[ITEM_IS_CONTAINER] = value; }
        }
        [DatabaseFieldAttribute(ITEM_NULL_TYPE)]
        public string NullType
        {
            get { return (string)Items[ITEM_NULL_TYPE]; }
            set { Items[ITEM_NULL_TYPE] = value; }
        }
        [DatabaseFieldAttribute(ITEM_PARENT_RESULT_INFO_ID)]
        public int ParentResultInfoId
        {
            get { return (int)Items[ITEM_PARENT_RESULT_INFO_ID]; }
            set { Items[ITEM_PARENT_RESULT_INFO_ID] = value; }
        }
        [DatabaseFieldAttribute(ITEM_RESULT_INFO_ID)]
        public int ResultInfoId
        {
            get { return (int)Items[ITEM_RESULT_INFO_ID]; }
            set { Items[ITEM_RESULT_INFO_ID] = value; }
        }
        [DatabaseFieldAttribute(ITEM_VALUE)]
        public string Value
        {
            get { return (string)Items[ITEM_VALUE]; }
            set { Items[ITEM_VALUE] = value; }
        }

        [DatabaseFieldAttribute(ITEM_INTERVENTION_RESULT_ID)]
        public int InterventionResultId
        {
            get { return (int)Items[ITEM_INTERVENTION_RESULT_ID]; }
            set { Items[ITEM_INTERVENTION_RESULT_ID] = value; }
        }
        #endregion

        /// <summary>
        /// Returns null rather than an empty array.
        /// </summary>
        public override string[] KeyTags
        {
            get { return null; }
        }
    }
}
