/*
 * Holds an intervention result and shows it in a list view. The values live in the inherited Items
 * collection under the ITEM_ names, and each property carries the same name in its
 * DatabaseFieldAttribute. A result can hold nested results of its own type and a list of r-info
 * elements, which gives a tree. GetChildObject supplies an empty instance for each child tag the
 * class knows. JournalInterventionResultViewFormat turns one result into a row: the date it was
 * documented, its schema type name and the name of the person who documented it.
 */
using System;
using System.Collections.Generic;

using PrireRel;
using PrireRel.Data;
using PrireRel.General;

using PrireRel.Controls;

namespace PrireRel.Journal
{
    /// <summary>
    /// Summary description for JournalInterventionResultObject.
    /// </summary>
    public class JournalInterventionResultObject : DataObject
    {
        #region Constants (Public)
        /// <summary>
        /// EntityTag returns this tag, and GetChildObject maps the same tag back to a new instance,
        /// so a nested result is recognised by its parent's own tag.
        /// </summary>
        public const string XMLTAG_ENTITY = "journalInterventionResultElement";

        public const string ITEM_INTERVENTION_ID = "interventionId";
        public const string ITEM_RESULT_TYPE = "resType";
        public const string ITEM_TEMPORARY = "midlertidig";
        public const string ITEM_INTERVENTION_RESULT_ID = "interventionsResultatID";
        public const string ITEM_STATUS = "status";
        public const string ITEM_STATUS_DOCUMENTED = "dokumenteret";
        public const string ITEM_STATUS_DOCUMENTED_BY = "dokumenteretAf";
        public const string ITEM_STATUS_DECIDED = "besluttet";
        public const string ITEM_STATUS_DECIDED_BY = "besluttetAf";
        public const string ITEM_SUB_RESULTS = "subResults";
        public const string ITEM_RINFO_ELEMENTS = "rinfoElements";

        #endregion

        #region Methods (DataObject virtual overrides)
        /// <summary>
        /// Returns an empty object of the type for the child tag. "journalRInfoElement", the same
        /// string as JournalRInfoElementObject.XMLTAG_ENTITY, gives an r-info element. This class's
        /// own tag gives a nested result. Any other tag gives null.
        /// </summary>
        public override DataObject GetChildObject(string ChildTagName)
        {
            switch (ChildTagName)
            {
                case "journalRInfoElement":
                    return new JournalRInfoElementObject();
                case XMLTAG_ENTITY:
                    return new JournalInterventionResultObject();
                default:
                    return null;
            }
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        /// <summary>
        /// The key is the intervention-result id written as text. The setter discards its value, so
        /// the key can change only through InterventionResultId.
        /// </summary>
        public override string UniqueKey
        {
            get { return InterventionResultId.ToString(); }
            set { }
        }
        #endregion

        #region Properties interface

        /// <summary>
        /// Each getter casts the stored item directly with no conversion. The stored value must
        /// already have the declared type, for example a boxed int here, or the cast throws.
        /// </summary>
        [DatabaseFieldAttribute(ITEM_INTERVENTION_ID)]
        public int InterventionId
        {
            get { return (int)Items[ITEM_INTERVENTION_ID]; }
            set { Items[ITEM_INTERVENTION_ID] = value; }
        }

        [DatabaseFieldAttribute(ITEM_RESULT_TYPE)]
        public string ResultType
        {
            get { return (string)Items[ITEM_RESULT_TYPE]; }
            set { Items[ITEM_RESULT_TYPE] = value; }
        }

        [DatabaseFieldAttribute(ITEM_TEMPORARY)]
        public string Temporary
        {
            get { return (string)Items[ITEM_TEMPORARY]; }
            set { Items[ITEM_TEMPORARY] = value; }
        }

        [DatabaseFieldAttribute(ITEM_STATUS)]
        public string Status
        {
            get { return (string)Items[ITEM_STATUS]; }
            set { Items[ITEM_STATUS] = value; }
        }
        
        /// <summary>
        /// DateTime is not nullable here, so reading StatusDocumented or StatusDecided needs a real
        /// date stored under the item.
        /// </summary>
        [DatabaseFieldAttribute(ITEM_STATUS_DOCUMENTED)]
        public DateTime StatusDocumented
        {
            get { return (DateTime)Items[ITEM_STATUS_DOCUMENTED]; }
            set { Items[ITEM_STATUS_DOCUMENTED] = value; }
        }

        /// <summary>
        /// StatusDocumentedBy is a numeric user id. Populate turns it into a string and passes it
        /// to DentistManager.GetNameById.
        /// </summary>
        [DatabaseFieldAttribute(ITEM_STATUS_DOCUMENTED_BY)]
        public int StatusDocumentedBy
        {
            get { return (int)Items[ITEM_STATUS_DOCUMENTED_BY]; }
            set { Items[ITEM_STATUS_DOCUMENTED_BY] = value; }
        }

        [DatabaseFieldAttribute(ITEM_STATUS_DECIDED)]
        public DateTime StatusDecided
        {
            get { return (DateTime)Items[ITEM_STATUS_DECIDED]; }
            set { Items[ITEM_STATUS_DECIDED] = value; }
        }

        [DatabaseFieldAttribute(ITEM_STATUS_DECIDED_BY)]
        public int StatusDecidedBy
        {
            get { return (int)Items[ITEM_STATUS_DECIDED_BY]; }
            set { Items[ITEM_STATUS_DECIDED_BY] = value; }
        }

        [DatabaseFieldAttribute(ITEM_INTERVENTION_RESULT_ID)]
        public int InterventionResultId
        {
            get { return (int)Items[ITEM_INTERVENTION_RESULT_ID]; }
            set { Items[ITEM_INTERVENTION_RESULT_ID] = value; }
        }

        /// <summary>
        /// A result's sub-results are of the same type, so they can nest to any depth.
        /// </summary>
        [DatabaseFieldAttribute(ITEM_SUB_RESULTS)]
        public List<JournalInterventionResultObject> SubResults
        {
            get { return (List<JournalInterventionResultObject>)Items[ITEM_SUB_RESULTS]; }
            set { Items[ITEM_SUB_RESULTS] = value; }
        }

        [DatabaseFieldAttribute(ITEM_RINFO_ELEMENTS)]
        public List<JournalRInfoElementObject> RinfoElements
        {
            get { return (List<JournalRInfoElementObject>)Items[ITEM_RINFO_ELEMENTS]; }
            set { Items[ITEM_RINFO_ELEMENTS] = value; }
        }

        /// <summary>
        /// The key tags name InterventionId, while UniqueKey is built from InterventionResultId, so
        /// the two identify a result by different fields.
        /// </summary>
        public override string[] KeyTags
        {
            get { return new string[] { ITEM_INTERVENTION_ID }; }
        }
        #endregion
    }
    /// <summary>
    /// ListView formatter for JournalInterventionResultObject items.
    /// </summary>
    public class JournalInterventionResultViewFormat : ListViewFormat
    {

        /// <summary>
        /// Each constructor sets only one of denman and Schema, but Populate uses both, so Schema
        /// must be assigned before Populate runs; without denman the name column shows "?".
        /// </summary>
        DentistManager denman = null;
        /// <summary>
        /// Public, so a caller that used the DentistManager constructor can set it afterwards,
        /// before Populate runs.
        /// </summary>
        public IJournalSchema Schema;

        /// <summary>
        /// ListView Formatter
        /// </summary>
        /// <param name="dm"></param>
        public JournalInterventionResultViewFormat(DentistManager dm)
        {
            denman = dm;
        }


        /// <summary>
        /// ListView Formatter
        /// </summary>
        /// <param name="_Schema"></param>
        public JournalInterventionResultViewFormat(IJournalSchema _Schema)
        {
            Schema = _Schema;
        }

        /// <summary>
        /// CLVI.Tag must hold a JournalInterventionResultObject, or the cast throws. The row's main
        /// text is StatusDocumented formatted by Convert.ToString in the current culture. Two
        /// sub-items follow in order: the schema type name, then the documenter's name.
        /// </summary>
        public override void Populate(CleverListViewItem CLVI)
        {
            JournalInterventionResultObject item =
                (JournalInterventionResultObject)CLVI.Tag;
            string tmptext = null;

            tmptext = "?";
            tmptext = Convert.ToString(item.StatusDocumented);
            CLVI.Text = tmptext;

            tmptext = Schema.GetSkemaTypeName(item); ;
            CLVI.SubItems.Add(tmptext);

            tmptext = "?";
            // The int id is passed as text. For example, 42 becomes "42" for the lookup.
            if (denman != null)
                tmptext = denman.GetNameById(Convert.ToString(item.StatusDocumentedBy));
            CLVI.SubItems.Add(tmptext);
        }
    }
}
