/*
 * Summary record of one drug as returned by FindDrugDescriptors: SKU, id, name, distributer,
 * package size, two prices, and ATC code and text. Each property reads and writes the DataObject's
 * Items under the item-name constant of the same field, casting on read. The unique key and key
 * tag are the text drugId, not the integer SKU by which DrugDataManager caches full records.
 * DrugObject extends this type with dosing details and its own entity tag.
 */
using System;

namespace PrireRel.Data.Drug
{
    public class DrugDescriptorObject : DataObject
    {
        #region Constants
        public const string XMLTAG_ENTITY = "lMSDrugDescriptor";
        public const string ITEM_SKU = "drugSKU";
        public const string ITEM_ID = "drugId";
        public const string ITEM_NAME = "drugName";
        public const string ITEM_DISTRIBUTER_NAME = "distributerName";
        public const string ITEM_PACKAGE_SIZE = "packageSize";
        public const string ITEM_PRICE_PR_PACKAGE = "pricePrPackage";
        public const string ITEM_PRICE_PR_DDD = "pricePrDDD";
        public const string ITEM_ATC_CODE = "aTCCode";
        public const string ITEM_ATC_TEXT = "aTCText";
        #endregion
        // FIELD: drugSKU
        [DatabaseField("drugSKU")]
        public Int32 SKU
        {
            get
            {
                // Unboxing cast: a null item, or a value stored as any type other than Int32,
                // throws.
                return (Int32)Items[ITEM_SKU];
            }
            set
            {
                Items[ITEM_SKU] = value;
            }
        }
        // FIELD: drugId
        [DatabaseField("drugId")]
        public String Id
        {
            get
            {
                return (String)Items[ITEM_ID];
            }
            set
            {
                Items[ITEM_ID] = value;
            }
        }
        // FIELD: drugName
        [DatabaseField("drugName")]
        public String Name
        {
            get
            {
                return (String)Items[ITEM_NAME];
            }
            set
            {
                Items[ITEM_NAME] = value;
            }
        }
        // FIELD: distributerName
        [DatabaseField("distributerName")]
        public String DistributerName
        {
            get
            {
                return (String)Items[ITEM_DISTRIBUTER_NAME];
            }
            set
            {
                Items[ITEM_DISTRIBUTER_NAME] = value;
            }
        }
        // FIELD: packageSize
        [DatabaseField("packageSize")]
        public String PackageSize
        {
            get
            {
                // Package size is kept as text, not as a number.
                return (String)Items[ITEM_PACKAGE_SIZE];
            }
            set
            {
                Items[ITEM_PACKAGE_SIZE] = value;
            }
        }
        // FIELD: pricePrPackage
        [DatabaseField("pricePrPackage")]
        public Double PricePrPackage
        {
            get
            {
                // The item must hold a boxed Double; a boxed float, decimal or int throws here.
                return (Double)Items[ITEM_PRICE_PR_PACKAGE];
            }
            set
            {
                Items[ITEM_PRICE_PR_PACKAGE] = value;
            }
        }
        // FIELD: pricePrDDD
        [DatabaseField("pricePrDDD")]
        public Double PricePrDDD
        {
            get
            {
                return (Double)Items[ITEM_PRICE_PR_DDD];
            }
            set
            {
                Items[ITEM_PRICE_PR_DDD] = value;
            }
        }
        // FIELD: aTCCode
        [DatabaseField("aTCCode")]
        public String ATCCode
        {
            get
            {
                return (String)Items[ITEM_ATC_CODE];
            }
            set
            {
                Items[ITEM_ATC_CODE] = value;
            }
        }
        // FIELD: aTCText
        [DatabaseField("aTCText")]
        public String ATCText
        {
            get
            {
                return (String)Items[ITEM_ATC_TEXT];
            }
            set
            {
                Items[ITEM_ATC_TEXT] = value;
            }
        }
        public override string UniqueKey
        {
            get
            {
                // Throws NullReferenceException when no id has been set, because ToString is
                // called on the item directly.
                return Items[ITEM_ID].ToString();
            }
            set
            {
                Items[ITEM_ID] = value;
            }
        }
        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }
        public override string[] KeyTags
        {
            // Same item that UniqueKey reads.
            get { return new string[] { DrugDescriptorObject.ITEM_ID }; }
        }
    }
}
