/*
 * Holds display metadata for one class id: colours, texts, a code, an instruction URL and a
 * tooth-status value. ToothStatus is a decimal integer held as text, and each Is… method tests one
 * bit of it. JournalEntryFilter tests bit 0x10 in the same value. Child "journalVisualElement"
 * tags become JournalVisualElementObject instances.
 */
using System;

using PrireRel.Data;

namespace PrireRel.Journal
{
    /// <summary>
    /// Class JournalVisualMetaDataObject Objects.
    /// Encapsulates data from JournalVisualMetaDataObject Objects.
    /// </summary>
    public class JournalVisualMetaDataObject : DataObject
    {
        #region Methods (DataObject virtual overrides)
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

        #endregion

        public JournalVisualMetaDataObject()
            : base()
        { }

        public override string UniqueKey
        {
            get { return ClassId; }
            set { ClassId = value; }
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        #region Constants (Public)
        public const string XMLTAG_ENTITY = "journalVisualMetadata";

        public const string ITEM_CLASS_ID = "klassId";
        public const string ITEM_COLOR = "farve";
        public const string ITEM_OBS_TEXT = "obsTekst";
        public const string ITEM_TEXT = "tekst";
        public const string ITEM_TOOTH_STATUS = "tandStatus";
        public const string ITEM_SCOR_CODE = "scorKode";
        public const string ITEM_INSTRUCTION_URL = "instructionURL";
        public const string ITEM_COLOR_CONTINUATION_LINE = "farveKontinuationsLinie";
        #endregion

        #region Properties interface
        [DatabaseFieldAttribute(ITEM_CLASS_ID)]
        public string ClassId
        {
            get { return (string)Items[ITEM_CLASS_ID]; }
            set { Items[ITEM_CLASS_ID] = value; }
        }

        /// <summary>
        /// Nullable, so a missing colour can be stored as null. The cast needs a boxed int or null.
        /// </summary>
        [DatabaseFieldAttribute(ITEM_COLOR)]
        public int? Color
        {
            get { return (int?)Items[ITEM_COLOR]; }
            set { Items[ITEM_COLOR] = value; }
        }

        [DatabaseFieldAttribute(ITEM_OBS_TEXT)]
        public string ObsText
        {
            get { return (string)Items[ITEM_OBS_TEXT]; }
            set { Items[ITEM_OBS_TEXT] = value; }
        }

        [DatabaseFieldAttribute(ITEM_TEXT)]
        public string Text
        {
            get { return (string)Items[ITEM_TEXT]; }
            set { Items[ITEM_TEXT] = value; }
        }

        /// <summary>
        /// Kept as text. The Is… methods below parse it before testing bits.
        /// </summary>
        [DatabaseFieldAttribute(ITEM_TOOTH_STATUS)]
        public string ToothStatus
        {
            get { return (string)Items[ITEM_TOOTH_STATUS]; }
            set { Items[ITEM_TOOTH_STATUS] = value; }
        }

        [DatabaseFieldAttribute(ITEM_SCOR_CODE)]
        public string ScorCode
        {
            get { return (string)Items[ITEM_SCOR_CODE]; }
            set { Items[ITEM_SCOR_CODE] = value; }
        }

        [DatabaseFieldAttribute(ITEM_INSTRUCTION_URL)]
        public string InstructionURL
        {
            get { return (string)Items[ITEM_INSTRUCTION_URL]; }
            set { Items[ITEM_INSTRUCTION_URL] = value; }
        }

        [DatabaseFieldAttribute(ITEM_COLOR_CONTINUATION_LINE)]
        public int? ColorContinuationLine
        {
            get { return (int?)Items[ITEM_COLOR_CONTINUATION_LINE]; }
            set { Items[ITEM_COLOR_CONTINUATION_LINE] = value; }
        }
        #endregion

        public override string[] KeyTags
        {
            get { return new string[] { ITEM_CLASS_ID }; }
        }

        /// <summary>
        /// Parses ToothStatus and tests bit 0x1. A null or non-numeric value makes int.Parse throw,
        /// and that is caught as false. For example, "5" is binary 101, which sets 0x1 and 0x4 but
        /// not 0x2, and "-1" sets every bit.
        /// </summary>
        public bool IsWholeToothOnlySKSCode()
        {
            try
            {
                int value = int.Parse(ToothStatus);
                return ((value & 0x1) != 0);
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Same parse-and-mask pattern, testing bit 0x2. A value that fails to parse gives false.
        /// </summary>
        public bool IsToothAppearingSKSCode()
        {
            try
            {
                int value = int.Parse(ToothStatus);
                return ((value & 0x2) != 0);
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Tests bit 0x4. For example, "4" or "5" gives true, and "3" gives false.
        /// </summary>
        public bool IsToothExtractedSKSCode()
        {
            try
            {
                int value = int.Parse(ToothStatus);
                return ((value & 0x4) != 0);
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Tests bit 0x8. For example, "24" (0x18) gives true.
        /// </summary>
        public bool IsBoldContinuationLineSKSCode()
        {
            try
            {
                int value = int.Parse(ToothStatus);
                return ((value & 0x8) != 0);
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Tests bit 0x10, the same bit JournalEntryFilter checks. Here a value that fails to parse
        /// gives false, while the filter converts with Convert.ToInt32.
        /// </summary>
        public bool IsDoNoShowInContinuationSKSCode()
        {
            try
            {
                int value = int.Parse(ToothStatus);
                return ((value & 0x10) != 0);
            }
            catch (Exception)
            {
                return false;
            }
        }
    }
}
