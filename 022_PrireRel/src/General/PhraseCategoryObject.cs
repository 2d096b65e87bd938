/*
 * Wraps one phrase category row in DataObject's Items collection and exposes its id, its text and
 * the optional clinic and dentist owners as typed properties. The id is both the UniqueKey and the
 * sole key tag, and ToString shows the category text.
 */
using PrireRel.Data;

namespace PrireRel.General
{
    /// <summary>
    /// A category of text phrases: shared (no clinic, no dentist), of a clinic, or personal to a
    /// user (dentistId).
    /// </summary>
    public class PhraseCategoryObject : DataObject
    {
        public const string XMLTAG_ENTITY = "phraseCategory";

        /// <summary>
        /// The item key spells ID in capitals, and the DatabaseField name on PhraseCategoryId
        /// repeats that spelling.
        /// </summary>
        public const string ITEM_PHRASE_CATEGORY_ID = "phraseCategoryID";
        public const string ITEM_PHRASE_CATEGORY_TEXT = "phraseCategoryText";
        public const string ITEM_CLINIC_ID = "clinicId";
        public const string ITEM_DENTIST_ID = "dentistId";

        public PhraseCategoryObject() : base()
        {
        }

        [DatabaseField("phraseCategoryID")]
        public int PhraseCategoryId
        {
            get { return (int)Items[ITEM_PHRASE_CATEGORY_ID]; }
            set { Items[ITEM_PHRASE_CATEGORY_ID] = value; }
        }

        [DatabaseField("phraseCategoryText")]
        public string PhraseCategoryText
        {
            get { return (string)Items[ITEM_PHRASE_CATEGORY_TEXT]; }
            set { Items[ITEM_PHRASE_CATEGORY_TEXT] = value; }
        }

        [DatabaseField("clinicId")]
        public int? ClinicId
        {
            // A null item unboxes to null through the int? cast instead of throwing, as the id's
            // int cast would.
            get { return (int?)Items[ITEM_CLINIC_ID]; }
            set { Items[ITEM_CLINIC_ID] = value; }
        }

        [DatabaseField("dentistId")]
        public int? DentistId
        {
            get { return (int?)Items[ITEM_DENTIST_ID]; }
            set { Items[ITEM_DENTIST_ID] = value; }
        }

        public override string UniqueKey
        {
            get { return Items[ITEM_PHRASE_CATEGORY_ID].ToString(); }
            // The setter goes through PhraseCategoryId, so setting UniqueKey to "7" stores the int
            // 7 and the getter then returns "7". Non-numeric text throws.
            set { PhraseCategoryId = int.Parse(value); }
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        public override string[] KeyTags
        {
            get { return new string[] { ITEM_PHRASE_CATEGORY_ID }; }
        }

        public override string ToString()
        {
            return PhraseCategoryText;
        }
    }
}
