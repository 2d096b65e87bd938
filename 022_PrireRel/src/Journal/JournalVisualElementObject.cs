/*
 * Pairs a class id with an anatomy id. JournalVisualMetaDataObject and JournalVisualStatusObject
 * create it for their "journalVisualElement" children. Its key is the class id alone.
 */
using PrireRel.Data;

namespace PrireRel.Journal
{
    /// <summary>
    /// Summary description for JournalVisualElementObject.
    /// </summary>
    public class JournalVisualElementObject : DataObject
    {
        #region Constants (Public)
        public const string XMLTAG_ENTITY = "journalVisualElement";

        public const string ITEM_CLASS_ID = "klassId";
        public const string ITEM_ANATOMY_ID = "anatomiId";
        #endregion

        #region Properties interface

        [DatabaseFieldAttribute(ITEM_CLASS_ID)]
        public string ClassId
        {
            get { return (string)Items[ITEM_CLASS_ID]; }
            set { Items[ITEM_CLASS_ID] = value; }
        }

        [DatabaseFieldAttribute(ITEM_ANATOMY_ID)]
        public int AnatomyId
        {
            get { return (int)Items[ITEM_ANATOMY_ID]; }
            set { Items[ITEM_ANATOMY_ID] = value; }
        }
        #endregion

        #region Methods (DataObject)
        /// <summary>
        /// No tag is matched, so this always returns null and an element never gets child objects.
        /// </summary>
        public override DataObject GetChildObject(string ChildTagName)
        {
            switch (ChildTagName)
            {
                default:
                    return null;
            }
        }

        public JournalVisualElementObject()
            : base()
        { }

        public override string UniqueKey
        {
            // The anatomy id is not part of the key, so two elements with the same class and
            // different anatomy ids share a key.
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
            get
            {
                return new string[] { ITEM_CLASS_ID };
            }
        }
    }
}
