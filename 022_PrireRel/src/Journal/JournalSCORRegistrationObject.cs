/*
 * Stores a patient-level registration: free text, the times it was documented and decided with
 * numeric user ids for each, and a registration date. All values are kept in Items. The class sets
 * no key: UniqueKey and KeyTags both return null.
 */
using System;

using PrireRel.Data;

namespace PrireRel.Journal
{
    /// <summary>
    /// Journal skema for store registrations needed for Journal V3
    /// </summary>
    public class JournalSCORRegistrationObject : DataObject
    {
        #region Constants (Public)
        public const string XMLTAG_ENTITY = "journalSCORRegistration";

        public const string ITEM_PATIENTID = "patientId";
        public const string ITEM_TEXT = "text";
        public const string ITEM_DOCUMENTED = "documented";
        public const string ITEM_DOCUMENTED_BY = "documentedBy";
        public const string ITEM_DECIDED = "decided";
        public const string ITEM_DECIDED_BY = "decidedBy";
        public const string ITEM_REG_DATE = "regDate";
        #endregion

        #region Properties interface

        /// <summary>
        /// The patient id is a boxed int under "patientId".
        /// </summary>
        [DatabaseFieldAttribute(ITEM_PATIENTID)]
        public int Patientid
        {
            get { return (int)Items[ITEM_PATIENTID]; }
            set { Items[ITEM_PATIENTID] = value; }
        }

        [DatabaseFieldAttribute(ITEM_TEXT)]
        public string Text
        {
            get { return (string)Items[ITEM_TEXT]; }
            set { Items[ITEM_TEXT] = value; }
        }

        /// <summary>
        /// Documented, Decided and RegDate are non-nullable DateTime values. Reading one needs a
        /// date already stored, or the unboxing cast fails.
        /// </summary>
        [DatabaseFieldAttribute(ITEM_DOCUMENTED)]
        public DateTime Documented
        {
            get { return (DateTime)Items[ITEM_DOCUMENTED]; }
            set { Items[ITEM_DOCUMENTED] = value; }
        }

        /// <summary>
        /// DocumentedBy and DecidedBy hold user ids as ints, not names.
        /// </summary>
        [DatabaseFieldAttribute(ITEM_DOCUMENTED_BY)]
        public int DocumentedBy
        {
            get { return (int)Items[ITEM_DOCUMENTED_BY]; }
            set { Items[ITEM_DOCUMENTED_BY] = value; }
        }

        [DatabaseFieldAttribute(ITEM_DECIDED)]
        public DateTime Decided
        {
            get { return (DateTime)Items[ITEM_DECIDED]; }
            set { Items[ITEM_DECIDED] = value; }
        }

        [DatabaseFieldAttribute(ITEM_DECIDED_BY)]
        public int DecidedBy
        {
            get { return (int)Items[ITEM_DECIDED_BY]; }
            set { Items[ITEM_DECIDED_BY] = value; }
        }

        [DatabaseFieldAttribute(ITEM_REG_DATE)]
        public DateTime RegDate
        {
            get { return (DateTime)Items[ITEM_REG_DATE]; }
            set { Items[ITEM_REG_DATE] = value; }
        }
        #endregion

        #region Methods (DataObject)
        public JournalSCORRegistrationObject()
            : base()
        {
        }

        /// <summary>
        /// Always null, and assignment is ignored, so registrations cannot be told apart by this
        /// key.
        /// </summary>
        public override string UniqueKey
        {
            get { return null; }
            set { }
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }
        #endregion Methods (DataObject)


        /// <summary>
        /// Null, matching UniqueKey, so no field is declared as the key.
        /// </summary>
        public override string[] KeyTags
        {
            get { return null; }
        }
    }
}
