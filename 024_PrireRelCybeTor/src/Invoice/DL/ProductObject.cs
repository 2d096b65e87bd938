using System;
using PrireRel.Data;

namespace PrireRel.CybeTor.Invoice.DL
{
    public class ProductObject : DataObject
    {
        /// <summary>
        /// Tag that EntityTag returns as the name of this entity.
        /// </summary>
        public const string XMLTAG_ENTITY = "pridaNiaProduct";

        /// <summary>
        /// Each ITEM_ constant is the key one property below uses in Items, and it matches that
        /// property's DatabaseField attribute name, so the spelling of each pair has to stay
        /// identical.
        /// </summary>
        public const string ITEM_PRODUCT_ID = "productId";
        public const string ITEM_PRODUCT_CODE = "productCode";
        public const string ITEM_PRODUCT_VERSION = "productVersion";
        public const string ITEM_DESCRIPTION = "description";
        public const string ITEM_PATIENT_SHARE = "patientShare";
        public const string ITEM_INSUARANCE_GRANT = "insuaranceGrant";
        public const string ITEM_IS_ONE_TIME_GRANT = "isOneTimeGrant";
        public const string ITEM_GRP1_GRANT = "grp1Grant";
        public const string ITEM_GRP2_GRANT = "grp2Grant";
        public const string ITEM_GRP3_GRANT = "grp3Grant";
        public const string ITEM_GRP1_EXCESS_GRANT_PERC = "grp1ExcessGrantPerc";
        public const string ITEM_GRP2_EXCESS_GRANT_PERC = "grp2ExcessGrantPerc";
        public const string ITEM_GRP3_EXCESS_GRANT_PERC = "grp3ExcessGrantPerc";
        public const string ITEM_IS_COVERED_WITH_CARD = "isCoveredWithCard";
        public const string ITEM_AGREEMENT_TYPE = "agreementType";
        public const string ITEM_VALID_FROM = "validFrom";
        public const string ITEM_VALID_UNTIL = "validUntil";

        public override string EntityTag() { return XMLTAG_ENTITY; }
        /// <summary>
        /// The string key is ProductId as text: 7 becomes "7", and setting "7" stores 7.
        /// Int32.Parse throws on non-numeric or out-of-range text.
        /// </summary>
        public override string UniqueKey { get => ProductId.ToString(); set => ProductId = Int32.Parse(value); }
        /// <summary>
        /// A new single-element array is built on every read, so changing the returned array does
        /// not affect later reads.
        /// </summary>
        public override string[] KeyTags => new string[] { ITEM_PRODUCT_ID };

        /// <summary>
        /// Adds nothing to the base constructor, so any setup of Items comes from DataObject.
        /// </summary>
        public ProductObject() : base() { }

        [PrireRel.Data.DataObject.DatabaseField("productId")]
        public int ProductId { get => (int)Items[ITEM_PRODUCT_ID]; set => Items[ITEM_PRODUCT_ID] = value; }

        /// <summary>
        /// Reading casts the stored object straight to int, so the Items entry must be a boxed int.
        /// A boxed long or a null there throws when the property is read.
        /// </summary>
        [PrireRel.Data.DataObject.DatabaseField("productCode")]
        public int ProductCode { get => (int)Items[ITEM_PRODUCT_CODE]; set => Items[ITEM_PRODUCT_CODE] = value; }

        [PrireRel.Data.DataObject.DatabaseField("productVersion")]
        public int ProductVersion { get => (int)Items[ITEM_PRODUCT_VERSION]; set => Items[ITEM_PRODUCT_VERSION] = value; }

        [PrireRel.Data.DataObject.DatabaseField("description")]
        public string Description { get => (string)Items[ITEM_DESCRIPTION]; set => Items[ITEM_DESCRIPTION] = value; }

        /// <summary>
        /// The unboxing cast needs a boxed double exactly. A value of 5 stored as a boxed int
        /// throws InvalidCastException, while 5.0 works. Values written through the setters are
        /// always doubles.
        /// </summary>
        [PrireRel.Data.DataObject.DatabaseField("patientShare")]
        public double PatientShare { get => (double)Items[ITEM_PATIENT_SHARE]; set => Items[ITEM_PATIENT_SHARE] = value; }

        [PrireRel.Data.DataObject.DatabaseField("insuaranceGrant")]
        public double InsuaranceGrant { get => (double)Items[ITEM_INSUARANCE_GRANT]; set => Items[ITEM_INSUARANCE_GRANT] = value; }

        /// <summary>
        /// A null in Items throws when it is cast to bool, so this flag must hold a value before it
        /// is read.
        /// </summary>
        [PrireRel.Data.DataObject.DatabaseField("isOneTimeGrant")]
        public bool IsOneTimeGrant { get => (bool)Items[ITEM_IS_ONE_TIME_GRANT]; set => Items[ITEM_IS_ONE_TIME_GRANT] = value; }

        [PrireRel.Data.DataObject.DatabaseField("grp1Grant")]
        public double Grp1Grant { get => (double)Items[ITEM_GRP1_GRANT]; set => Items[ITEM_GRP1_GRANT] = value; }

        [PrireRel.Data.DataObject.DatabaseField("grp2Grant")]
        public double Grp2Grant { get => (double)Items[ITEM_GRP2_GRANT]; set => Items[ITEM_GRP2_GRANT] = value; }

        [PrireRel.Data.DataObject.DatabaseField("grp3Grant")]
        public double Grp3Grant { get => (double)Items[ITEM_GRP3_GRANT]; set => Items[ITEM_GRP3_GRANT] = value; }

        /// <summary>
        /// Unlike the fixed grants above, these excess percentages may be null. The cast to double?
        /// turns a null entry into null and also accepts a boxed double, but a DBNull entry would
        /// throw.
        /// </summary>
        [PrireRel.Data.DataObject.DatabaseField("grp1ExcessGrantPerc")]
        public double? Grp1ExcessGrantPerc { get => (double?)Items[ITEM_GRP1_EXCESS_GRANT_PERC]; set => Items[ITEM_GRP1_EXCESS_GRANT_PERC] = value; }

        [PrireRel.Data.DataObject.DatabaseField("grp2ExcessGrantPerc")]
        public double? Grp2ExcessGrantPerc { get => (double?)Items[ITEM_GRP2_EXCESS_GRANT_PERC]; set => Items[ITEM_GRP2_EXCESS_GRANT_PERC] = value; }

        [PrireRel.Data.DataObject.DatabaseField("grp3ExcessGrantPerc")]
        public double? Grp3ExcessGrantPerc { get => (double?)Items[ITEM_GRP3_EXCESS_GRANT_PERC]; set => Items[ITEM_GRP3_EXCESS_GRANT_PERC] = value; }

        [PrireRel.Data.DataObject.DatabaseField("isCoveredWithCard")]
        public bool IsCoveredWithCard { get => (bool)Items[ITEM_IS_COVERED_WITH_CARD]; set => Items[ITEM_IS_COVERED_WITH_CARD] = value; }

        /// <summary>
        /// The string cast passes a null entry through as null.
        /// </summary>
        [PrireRel.Data.DataObject.DatabaseField("agreementType")]
        public string AgreementType { get => (string)Items[ITEM_AGREEMENT_TYPE]; set => Items[ITEM_AGREEMENT_TYPE] = value; }

        /// <summary>
        /// Nullable, so either end of the validity period can be left open as null. Nothing here
        /// checks ValidFrom against ValidUntil.
        /// </summary>
        [PrireRel.Data.DataObject.DatabaseField("validFrom")]
        public DateTime? ValidFrom { get => (DateTime?)Items[ITEM_VALID_FROM]; set => Items[ITEM_VALID_FROM] = value; }

        [PrireRel.Data.DataObject.DatabaseField("validUntil")]
        public DateTime? ValidUntil { get => (DateTime?)Items[ITEM_VALID_UNTIL]; set => Items[ITEM_VALID_UNTIL] = value; }
    }
}
