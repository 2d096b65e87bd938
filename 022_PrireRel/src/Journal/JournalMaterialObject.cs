/*
 * Records one drug or material used in an intervention: the drug id, its measure and unit as text,
 * and the id of the intervention it belongs to. All values are kept in Items.
 */
using PrireRel.Data;

namespace PrireRel.Journal
{
    /// <summary>
    /// Summary description for JournalMaterialObject.
    /// </summary>
    public class JournalMaterialObject : DataObject
    {
        #region Methods (DataObject)
        /// <summary>
        /// Every instance returns the same key "-1", and the setter ignores its value. UniqueKey
        /// therefore cannot tell materials apart, while KeyTags names the drug id.
        /// </summary>
        public override string UniqueKey
        {
            get { return "-1"; }
            set { }
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }
        #endregion Methods (DataObject)

        #region Constants (Public)
        public const string XMLTAG_ENTITY = "journalMaterial";

        public const string ITEM_DRUG_ID = "drugId";
        public const string ITEM_DRUG_MEASURE = "drugMeasure";
        public const string ITEM_DRUG_UNIT = "drugUnit";
        /// <summary>
        /// Despite its constant name, this maps to the field "interventionId", the same field name
        /// as JournalInterventionResultObject.ITEM_INTERVENTION_ID.
        /// </summary>
        public const string ITEM_GEPJ_ID = "interventionId";
        #endregion

        #region Properties interface
        [DatabaseFieldAttribute(ITEM_DRUG_ID)]
        public string DrugId
        {
            get { return (string)Items[ITEM_DRUG_ID]; }
            set { Items[ITEM_DRUG_ID] = value; }
        }

        /// <summary>
        /// The measure is stored as a string, so the value is not checked as a number.
        /// </summary>
        [DatabaseFieldAttribute(ITEM_DRUG_MEASURE)]
        public string DrugMeasure
        {
            get { return (string)Items[ITEM_DRUG_MEASURE]; }
            set { Items[ITEM_DRUG_MEASURE] = value; }
        }

        [DatabaseFieldAttribute(ITEM_DRUG_UNIT)]
        public string DrugUnit
        {
            get { return (string)Items[ITEM_DRUG_UNIT]; }
            set { Items[ITEM_DRUG_UNIT] = value; }
        }

        [DatabaseFieldAttribute(ITEM_GEPJ_ID)]
        public int GepjID
        {
            get { return (int)Items[ITEM_GEPJ_ID]; }
            set { Items[ITEM_GEPJ_ID] = value; }
        }
        #endregion

        public override string[] KeyTags
        {
            get { return new string[] { ITEM_DRUG_ID }; }
        }






    }
}
