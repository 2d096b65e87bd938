/*
 * Describes an anatomical location by an anatomy id, a focus and a laterality, each with a
 * separate code field. Its identity is the anatomy id. It can tell whether another location
 * differs from it in exactly one of focus or laterality. ToString joins the two values as
 * "focus.laterality".
 */
using PrireRel.Data;

namespace PrireRel.Journal {
	/// <summary>
	/// Summary description for JournalLocationObject.
	/// </summary>
	public class JournalLocationObject : DataObject
	{
        /// <summary>
        /// The outcome of CompareLocationSequenceRelation. RelatedFocus means only the focus
        /// differs, and RelatedLaterality means only the laterality differs.
        /// </summary>
        public enum LocationSequenceRelation
        {
            Unrelated,
            RelatedFocus,
            RelatedLaterality
        }

        #region Methods (JournalLocationObject)
        /// <summary>
        /// The strings are compared with ==, which is ordinal and case-sensitive, and two nulls
        /// count as equal. A null argument, two identical locations, or locations that differ in
        /// both parts all give Unrelated. For example, "A"/"L" against "B"/"L" gives RelatedFocus.
        /// </summary>
        public LocationSequenceRelation CompareLocationSequenceRelation(JournalLocationObject JLO)
        {
            if (JLO == null)
                return LocationSequenceRelation.Unrelated;
            if (Focus == JLO.Focus && Laterality == JLO.Laterality)
                return LocationSequenceRelation.Unrelated;
            if (Focus != JLO.Focus && Laterality == JLO.Laterality)
                return LocationSequenceRelation.RelatedFocus;
            if (Focus == JLO.Focus && Laterality != JLO.Laterality)
                return LocationSequenceRelation.RelatedLaterality;
            return LocationSequenceRelation.Unrelated;
        }
        #endregion Methods (JournalLocationObject)

        #region Constructors
        public JournalLocationObject() : base() { }
        #endregion Constructors

        #region Methods (DataObject)
        /// <summary>
        /// The setter uses int.Parse, so a non-numeric key throws FormatException. A key read from
        /// the getter parses back to the same id.
        /// </summary>
        public override string UniqueKey
        {
            get { return AnatomyId.ToString(); }
            set { this.AnatomyId = int.Parse(value); }
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }
        #endregion Methods (DataObject)

        #region Properties interface
        [DatabaseFieldAttribute(ITEM_ANATOMY_ID)]
        public int AnatomyId
        {
            get { return (int)Items[ITEM_ANATOMY_ID]; }
            set { Items[ITEM_ANATOMY_ID] = value; }
        }
        [DatabaseFieldAttribute(ITEM_FOCUS_SKSCODE)]
        public string FocusSksCode
        {
            get { return (string)Items[ITEM_FOCUS_SKSCODE]; }
            set { Items[ITEM_FOCUS_SKSCODE] = value; }
        }
        [DatabaseFieldAttribute(ITEM_LATERALITY_SKSCODE)]
        public string LateralitySksCode
        {
            get { return (string)Items[ITEM_LATERALITY_SKSCODE]; }
            set { Items[ITEM_LATERALITY_SKSCODE] = value; }
        }
        [DatabaseFieldAttribute(ITEM_FOCUS)]
        public string Focus
        {
            get { return (string)Items[ITEM_FOCUS]; }
            set { Items[ITEM_FOCUS] = value; }
        }
        [DatabaseFieldAttribute(ITEM_LATERALITY)]
        public string Laterality
        {
            get { return (string)Items[ITEM_LATERALITY]; }
            set { Items[ITEM_LATERALITY] = value; }
        }
        #endregion Properties

        /// <summary>
        /// With Focus "F" and Laterality "L" this gives "F.L". A null or empty laterality gives
        /// just "F", and a null focus adds nothing to the text.
        /// </summary>
        public override string ToString()
        {
            string tmp = null;
            if (Laterality != null && Laterality.Length > 0)
                tmp = "." + Laterality;
            return Focus + tmp;
        }

        public const string XMLTAG_ENTITY = "lokation";
        public const string ITEM_ANATOMY_ID = "anatomiId";
        public const string ITEM_FOCUS = "fokus";
        public const string ITEM_LATERALITY = "lateralitet";
        public const string ITEM_FOCUS_SKSCODE = "fokusKlassId";

        public const string ITEM_LATERALITY_SKSCODE = "lateralitetKlassId";

        /// <summary>
        /// The key tag is the anatomy id, the same value that UniqueKey uses.
        /// </summary>
        public override string[] KeyTags
        {
            get
            {
                return new string[] { ITEM_ANATOMY_ID };
            }
        }
    }
}
