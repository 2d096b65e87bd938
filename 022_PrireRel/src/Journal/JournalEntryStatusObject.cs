/*
 * Stores one status record as a property bag over the inherited Items store. Each typed property
 * reads and writes one ITEM_STATUS_ key, and its DatabaseFieldAttribute repeats that key. Identity
 * rests on the single kontekstID item: UniqueKey formats it as a decimal string and parses it
 * back, and KeyTags names only that item. EntityTag returns the "journalStatus" tag.
 */
using System;

using PrireRel.Data;
using PrireRel.Data.Interfaces;

namespace PrireRel.Journal
{
    /// <summary>
    /// Summary description for JournalEntryStatusObject.
    /// </summary>
    public class JournalEntryStatusObject : DataObject
    {
        /// <summary>
        /// EntityTag returns this text.
        /// </summary>
        public const string XMLTAG_ENTITY = "journalStatus";

        /// <summary>
        /// These are keys into Items. Each key's text equals the DatabaseFieldAttribute literal on
        /// the property that uses it, so the two must change together.
        /// </summary>
        public const string ITEM_STATUS_DOKUMENTERET = "dokumenteret";
        public const string ITEM_STATUS_DOKUMENTERET_AF = "dokumenteretAf";
        public const string ITEM_STATUS_BESLUTTET = "besluttet";
        public const string ITEM_STATUS_BESLUTTET_AF = "besluttetAf";
        /// <summary>
        /// Like the other two date items, this backs a plain DateTime property, not a nullable one.
        /// </summary>
        public const string ITEM_STATUS_FORVENTET_START= "forventetStart";
        public const string ITEM_STATUS_FORVENTET_VARIGHED = "forventetVarighed";
        public const string ITEM_STATUS_GEPJID = "gepjId";
        public const string ITEM_STATUS_AFLOESER = "afloeser";
        public const string ITEM_STATUS_ART = "art";
        public const string ITEM_STATUS_EJER_ART= "ejerArt";
        public const string ITEM_STATUS_KONTEKST_ID= "kontekstID";
        /// <summary>
        /// The constant's name and its text are spelled differently. The property StatusPriorotet
        /// and its attribute both use the text "prioritet".
        /// </summary>
        public const string ITEM_STATUS_PRIOROTET = "prioritet";
        public const string ITEM_STATUS_UDFOERENDE_ENHED = "udfoerendeEnhed";
        /// <summary>
        /// The text here is "udfoerLokation", and the attribute on StatusUdfoerendeLokation repeats
        /// it.
        /// </summary>
        public const string ITEM_STATUS_UDFOERENDE_LOKATION = "udfoerLokation";
        public const string ITEM_STATUS_AARSAG = "aarsag";

        public JournalEntryStatusObject() : base() {}

        #region DataObject overrides
        /// <summary>
        /// UniqueKey round-trips StatusKontekstId: a stored 42 reads as "42", and setting "42"
        /// stores 42.
        /// </summary>
        public override string UniqueKey
        {
            // The getter unboxes kontekstID to int before formatting, so it throws when the stored
            // value is null.
            get{return StatusKontekstId.ToString();}
            // Int32.Parse accepts surrounding whitespace and a leading sign, so setting " +42 "
            // stores 42 and then reads back as "42". A null value throws ArgumentNullException, a
            // non-numeric value throws FormatException, and a value beyond the int range throws
            // OverflowException.
            set{StatusKontekstId = Int32.Parse(value);}
        }
        
        public override string EntityTag(){return XMLTAG_ENTITY;}

        #endregion

        #region DB Attributes

        /// <summary>
        /// Status, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("dokumenteret")]
        public DateTime StatusDokumenteret
        {
            // All three date items here are plain DateTime. Reading one with a null stored value
            // throws instead of returning null.
            get
            {
                return (DateTime)Items[ITEM_STATUS_DOKUMENTERET];
            }

            set
            {
                Items[ITEM_STATUS_DOKUMENTERET] = value;
            }
        }
        /// <summary>
        /// Status, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("dokumenteretAf")]
        public int StatusDokumenteretAf
        {
            // This is a plain int, unboxed on read, so a null stored value throws.
            get
            {
                return (int)Items[ITEM_STATUS_DOKUMENTERET_AF];
            }

            set
            {
                Items[ITEM_STATUS_DOKUMENTERET_AF] = value;
            }
        }
        /// <summary>
        /// Status, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("besluttet")]
        public DateTime StatusBesluttet
        {
            // This is a non-nullable DateTime with the same unboxing rule as StatusDokumenteret.
            get
            {
                return (DateTime)Items[ITEM_STATUS_BESLUTTET];
            }

            set
            {
                Items[ITEM_STATUS_BESLUTTET] = value;
            }
        }
        /// <summary>
        /// Status, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("besluttetAf")]
        public int StatusBesluttetAf
        {
            get
            {
                return (int)Items[ITEM_STATUS_BESLUTTET_AF];
            }

            set
            {
                Items[ITEM_STATUS_BESLUTTET_AF] = value;
            }
        }
        /// <summary>
        /// Status, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("forventetStart")]
        public DateTime StatusForventetStart
        {
            // This is a non-nullable DateTime, so a null stored value throws on read.
            get
            {
                return (DateTime)Items[ITEM_STATUS_FORVENTET_START];
            }

            set
            {
                Items[ITEM_STATUS_FORVENTET_START] = value;
            }
        }
        /// <summary>
        /// Status, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("forventetVarighed")]
        public int StatusForventetVarighed
        {
            // This is a plain int, so a null stored value throws on read.
            get
            {
                return (int)Items[ITEM_STATUS_FORVENTET_VARIGHED];
            }

            set
            {
                Items[ITEM_STATUS_FORVENTET_VARIGHED] = value;
            }
        }
        /// <summary>
        /// Status, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("gepjId")]
        public int StatusGepjid
        {
            // This is a plain int, so a null stored value throws on read.
            get
            {
                return (int)Items[ITEM_STATUS_GEPJID];
            }

            set
            {
                Items[ITEM_STATUS_GEPJID] = value;
            }
        }
        /// <summary>
        /// Status, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("afloeser")]
        public string StatusAfloeser
        {
            // The string items from here on are read with a reference cast and return null for a
            // null stored value.
            get
            {
                return (string)Items[ITEM_STATUS_AFLOESER];
            }

            set
            {
                Items[ITEM_STATUS_AFLOESER] = value;
            }
        }
        /// <summary>
        /// Status, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("art")]
        public string StatusArt
        {
            get
            {
                return (string)Items[ITEM_STATUS_ART];
            }

            set
            {
                Items[ITEM_STATUS_ART] = value;
            }
        }
        /// <summary>
        /// Status, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("ejerArt")]
        public string StatusEjerArt
        {
            get
            {
                return (string)Items[ITEM_STATUS_EJER_ART];
            }

            set
            {
                Items[ITEM_STATUS_EJER_ART] = value;
            }
        }
        /// <summary>
        /// Status, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("kontekstID")]
        public int StatusKontekstId
        {
            // Both directions of UniqueKey go through this property. Its getter throws on a null
            // stored value.
            get
            {
                return (int)Items[ITEM_STATUS_KONTEKST_ID];
            }

            set
            {
                Items[ITEM_STATUS_KONTEKST_ID] = value;
            }
        }
        /// <summary>
        /// Status, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("prioritet")]
        public string StatusPriorotet
        {
            get
            {
                return (string)Items[ITEM_STATUS_PRIOROTET];
            }

            set
            {
                Items[ITEM_STATUS_PRIOROTET] = value;
            }
        }
        /// <summary>
        /// Status, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("udfoerendeEnhed")]
        public string StatusUdfoerendeEnhed
        {
            get
            {
                return (string)Items[ITEM_STATUS_UDFOERENDE_ENHED];
            }

            set
            {
                Items[ITEM_STATUS_UDFOERENDE_ENHED] = value;
            }
        }
        /// <summary>
        /// Status, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("udfoerLokation")]
        public string StatusUdfoerendeLokation
        {
            get
            {
                return (string)Items[ITEM_STATUS_UDFOERENDE_LOKATION];
            }

            set
            {
                Items[ITEM_STATUS_UDFOERENDE_LOKATION] = value;
            }
        }
        /// <summary>
        /// Status, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("aarsag")]
        public string StatusAarsag
        {
            get
            {
                return (string)Items[ITEM_STATUS_AARSAG];
            }

            set
            {
                Items[ITEM_STATUS_AARSAG] = value;
            }
        }

        #endregion


        /// <summary>
        /// Lists only kontekstID, the single item UniqueKey is built from. A new array is returned
        /// on each read.
        /// </summary>
        public override string[] KeyTags
        {
            get
            {
                return new string[] {ITEM_STATUS_KONTEKST_ID};
            }
        }

    }
}
