/*
 * Decides whether a journal entry is shown. It looks up the visual metadata for the entry's
 * diagnosis class and drops the entry only when bit 0x10 of that metadata's tooth-status number is
 * set.
 */
using System;

using PrireRel.Data;
using PrireRel.Data.Filters;

namespace PrireRel.Journal
{
    /// <summary>
    /// Summary description for JournalEntryFilter.
    /// </summary>
    public class JournalEntryFilter : DataFilter
    {
        #region Methods (virtual overrides)

        /// <summary>
        /// Empty override, so this filter adds no criteria values and works only through
        /// IsIncluded.
        /// </summary>
        public override void SetCriteriaValues(ref DataObject Criteria)
        {
        }

        public JournalEntryFilter()
            : base()
        { }

        public override bool IsIncluded(DataObject DataObj)
        {
            JournalEntryObject jeo = (JournalEntryObject)DataObj;
            JournalVisualMetaDataObject journalVisualMetaDataObject = null;

            journalVisualMetaDataObject = Statics.TMCJournalEntryManager.GetJournalVisualMetaDataObject(
                jeo.DiagnosisClassId);
            if (journalVisualMetaDataObject == null)
                return true;
            // Convert.ToInt32 turns a null ToothStatus into 0, which keeps the entry. A
            // non-numeric value throws out of this method. For example, "24" is 0x18, which has
            // 0x10 set, so the result is false.
            if (Convert.ToBoolean(Convert.ToInt32(journalVisualMetaDataObject.ToothStatus) & 0x10))
                return false;
            return true;

        }

        #endregion
    }
}
