/*
 * Represents a tooth status together with the visual elements that belong to it. The present and
 * permanent values are held as strings. Its key is the ToothStatus text, and child
 * "journalVisualElement" tags become JournalVisualElementObject instances.
 */
using System.Collections.Generic;

using PrireRel.Data;

namespace PrireRel.Journal
{
    /// <summary>
    /// Summary description for JournalVisualStatusObject.
    /// </summary>
    public class JournalVisualStatusObject : DataObject
    {

        #region Methods (DataObject virtual overrides)
        /// <summary>
        /// Only "journalVisualElement" gives a child, which fills the VisualElements list. Any
        /// other tag gives null.
        /// </summary>
        public override DataObject GetChildObject(string ChildTagName)
        {
            switch (ChildTagName)
            {
                case "journalVisualElement":
                    return new JournalVisualElementObject();
                default:
                    return null;
            }
        }

        public JournalVisualStatusObject()
            : base()
        { }

        #endregion

        #region Constants (Public)
        public const string XMLTAG_ENTITY = "journalVisualStatus";

        /// <summary>
        /// The field name is "tandstatus" in lower case, which differs from
        /// JournalVisualMetaDataObject's "tandStatus".
        /// </summary>
        public const string ITEM_TOOTH_STATUS = "tandstatus";
        public const string ITEM_TOOTH_PRESENT = "tandtilstede";
        public const string ITEM_TOOTH_PERMANENT = "tandBlivende";
        public const string ITEM_VISUAL_ELEMENTS = "visualElements";
        #endregion

        #region Properties interface

        /// <summary>
        /// The list is cast straight from Items, so it is null until something stores a list there.
        /// </summary>
        [DatabaseFieldAttribute(ITEM_VISUAL_ELEMENTS)]
        public List<JournalVisualElementObject> VisualElements
        {
            get { return (List<JournalVisualElementObject>)Items[ITEM_VISUAL_ELEMENTS]; }
            set { Items[ITEM_VISUAL_ELEMENTS] = value; }
        }

        [DatabaseFieldAttribute(ITEM_TOOTH_STATUS)]
        public string ToothStatus
        {
            get { return (string)Items[ITEM_TOOTH_STATUS]; }
            set { Items[ITEM_TOOTH_STATUS] = value; }
        }

        /// <summary>
        /// ToothPresent and ToothPermanent are stored as strings, not bools, so any check on them
        /// must compare the text.
        /// </summary>
        [DatabaseFieldAttribute(ITEM_TOOTH_PRESENT)]
        public string ToothPresent
        {
            get { return (string)Items[ITEM_TOOTH_PRESENT]; }
            set { Items[ITEM_TOOTH_PRESENT] = value; }
        }

        [DatabaseFieldAttribute(ITEM_TOOTH_PERMANENT)]
        public string ToothPermanent
        {
            get { return (string)Items[ITEM_TOOTH_PERMANENT]; }
            set { Items[ITEM_TOOTH_PERMANENT] = value; }
        }

        public override string UniqueKey
        {
            // The key is the tooth-status text itself. Two status objects with the same status
            // therefore share a key.
            get { return ToothStatus; }
            set { ToothStatus = value; }
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }
        #endregion

        public override string[] KeyTags
        {
            get
            {
                return new string[] { ITEM_TOOTH_STATUS };
            }
        }
    }
}
