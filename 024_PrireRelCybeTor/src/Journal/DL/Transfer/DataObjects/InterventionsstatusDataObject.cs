/*
 * Holds one intervention status row as typed properties over the inherited Items store. The tag
 * "interventionsstatus" is both its entity tag and its only key tag, and the integer kontekstID,
 * as text, is its unique key. Each property reads and writes only its own Items entry under the
 * matching ITEM_ constant, and the DatabaseFieldAttribute beside it repeats that name as a
 * separate literal. KontekstID is a plain int, the other integer fields are int?, and the rest are
 * strings stored without parsing or checks.
 */
using System;

namespace PrireRel.CybeTor.Journal.DL.Transfer.DataObjects
{
    /// <summary>
    /// Summary description for InterventionsstatusDataObject.
    /// </summary>
    public class InterventionsstatusDataObject : PrireRel.Data.DataObject
    {
        /// <summary>
        /// JournalTransferDataObject.GetChildObject matches the same text as its own literal, so
        /// changing this constant alone does not change which child tag creates this class.
        /// </summary>
        public const string XMLTAG_ENTITY = "interventionsstatus";

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        public override string[] KeyTags
        {
            get
            {
                // A new one-element array is built on every read, so a caller that edits the
                // returned array does not affect later reads.
                return new string[] { XMLTAG_ENTITY };
            }
        }

        public override string UniqueKey
        {
            get
            {
                // The text comes from KontekstID, so the stored entry must be a boxed int; a
                // stored 42 gives "42".
                return KontekstID.ToString();
            }
            set
            {
                // Int32.Parse turns the key back into an int: "42" stores 42, while null throws
                // ArgumentNullException, "abc" throws FormatException and "99999999999" throws
                // OverflowException, and Items is left unchanged in each case.
                KontekstID = Int32.Parse(value);
            }
        }

        // Fields
        public const string ITEM_KONTEKST_ID = "kontekstID";
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("kontekstID")]
        public int KontekstID
        {
            get
            {
                // Unboxing needs a non-null boxed int: a null entry throws NullReferenceException,
                // and a boxed long or a string throws InvalidCastException.
                return (int)Items[ITEM_KONTEKST_ID];
            }
            set
            {
                Items[ITEM_KONTEKST_ID] = value;
            }
        }

        /// <summary>
        /// The attribute repeats the key as a literal, so renaming the constant alone changes the
        /// Items key but not the attribute text.
        /// </summary>
        public const string ITEM_UDFOERENDE_ENHED = "udfoerendeEnhed";
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("udfoerendeEnhed")]
        public int? UdfoerendeEnhed
        {
            get
            {
                // Casting to int? lets a null entry come back as null, but any non-null entry must
                // still be a boxed int.
                return (int?)Items[ITEM_UDFOERENDE_ENHED];
            }
            set
            {
                Items[ITEM_UDFOERENDE_ENHED] = value;
            }
        }

        public const string ITEM_FORVENTET_START = "forventetStart";
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("forventetStart")]
        public string ForventetStart
        {
            get
            {
                // This string cast and the ones below pass null through and throw
                // InvalidCastException for a non-string entry.
                return (string)Items[ITEM_FORVENTET_START];
            }
            set
            {
                Items[ITEM_FORVENTET_START] = value;
            }
        }

        public const string ITEM_FORVENTET_VARIGHED = "forventetVarighed";
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("forventetVarighed")]
        public int? ForventetVarighed
        {
            get
            {
                return (int?)Items[ITEM_FORVENTET_VARIGHED];
            }
            set
            {
                Items[ITEM_FORVENTET_VARIGHED] = value;
            }
        }

        public const string ITEM_PRIORITET = "prioritet";
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("prioritet")]
        public string Prioritet
        {
            get
            {
                return (string)Items[ITEM_PRIORITET];
            }
            set
            {
                Items[ITEM_PRIORITET] = value;
            }
        }

        public const string ITEM_UDFOER_LOKATION = "udfoerLokation";
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("udfoerLokation")]
        public string UdfoerLokation
        {
            get
            {
                return (string)Items[ITEM_UDFOER_LOKATION];
            }
            set
            {
                Items[ITEM_UDFOER_LOKATION] = value;
            }
        }

        public const string ITEM_ART = "art";
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("art")]
        public string Art
        {
            get
            {
                return (string)Items[ITEM_ART];
            }
            set
            {
                Items[ITEM_ART] = value;
            }
        }

        public const string ITEM_AARSAG = "aarsag";
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("aarsag")]
        public string Aarsag
        {
            get
            {
                return (string)Items[ITEM_AARSAG];
            }
            set
            {
                Items[ITEM_AARSAG] = value;
            }
        }

        public const string ITEM_GEPJ_ID = "gEpjID";
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("gEpjID")]
        public int? GEpjID
        {
            get
            {
                return (int?)Items[ITEM_GEPJ_ID];
            }
            set
            {
                Items[ITEM_GEPJ_ID] = value;
            }
        }

        public const string ITEM_AFLOESER = "afloeser";
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("afloeser")]
        public int? Afloeser
        {
            get
            {
                return (int?)Items[ITEM_AFLOESER];
            }
            set
            {
                Items[ITEM_AFLOESER] = value;
            }
        }

        /// <summary>
        /// Dokumenteret and DokumenteretAf are independent string entries, as are Besluttet and
        /// BesluttetAf; nothing here ties one field of a pair to the other.
        /// </summary>
        public const string ITEM_DOKUMENTERET = "dokumenteret";
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("dokumenteret")]
        public string Dokumenteret
        {
            get
            {
                return (string)Items[ITEM_DOKUMENTERET];
            }
            set
            {
                Items[ITEM_DOKUMENTERET] = value;
            }
        }

        public const string ITEM_DOKUMENTERET_AF = "dokumenteretAf";
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("dokumenteretAf")]
        public string DokumenteretAf
        {
            get
            {
                return (string)Items[ITEM_DOKUMENTERET_AF];
            }
            set
            {
                Items[ITEM_DOKUMENTERET_AF] = value;
            }
        }

        public const string ITEM_BESLUTTET = "besluttet";
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("besluttet")]
        public string Besluttet
        {
            get
            {
                return (string)Items[ITEM_BESLUTTET];
            }
            set
            {
                Items[ITEM_BESLUTTET] = value;
            }
        }

        public const string ITEM_BESLUTTET_AF = "besluttetAf";
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("besluttetAf")]
        public string BesluttetAf
        {
            get
            {
                return (string)Items[ITEM_BESLUTTET_AF];
            }
            set
            {
                Items[ITEM_BESLUTTET_AF] = value;
            }
        }

        public const string ITEM_EJER_ART = "ejerArt";
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("ejerArt")]
        public string EjerArt
        {
            get
            {
                return (string)Items[ITEM_EJER_ART];
            }
            set
            {
                Items[ITEM_EJER_ART] = value;
            }
        }

        public const string ITEM_NUMERISK_PRIORITET = "numeriskPrioritet";
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("numeriskPrioritet")]
        public int? NumeriskPrioritet
        {
            get
            {
                // NumeriskPrioritet is a separate entry from the text Prioritet, and this class
                // derives neither one from the other.
                return (int?)Items[ITEM_NUMERISK_PRIORITET];
            }
            set
            {
                Items[ITEM_NUMERISK_PRIORITET] = value;
            }
        }
    }
}
