/*
 * Hides items whose metadata tooth status carries the HIDE_LINE_IN_JOURNAL flag, unless
 * ShowHiddenLines is switched on. The tooth status is read as text, parsed as an integer, and the
 * flag is tested with a bitwise and.
 */
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters
{
    /// <summary>
    /// HiddenLinesFilter
    /// </summary>
    public class HiddenLinesFilter : BaseJournalItemFilter
    {
        private bool _showHiddenLines;

        public HiddenLinesFilter()
        {
            this._showHiddenLines = false;
        }

        public bool ShowHiddenLines
        {
            get { return this._showHiddenLines; }
            set
            {
                // OnUpdate runs only when the value changes.
                if (value != this._showHiddenLines)
                {
                    this._showHiddenLines = value;
                    this.OnUpdate();
                }
            }
        }

        /// <summary>
        /// Determines whether the specified journal item is included.
        /// </summary>
        /// <param name="jbm">The journal item.</param>
        /// <returns>
        /// <c>true</c> if the specified journal item is included; otherwise, <c>false</c>.
        /// </returns>
        public override bool IsIncluded(Model.JournalBaseItem jbm)
        {
            // These items are kept: those without metadata, those with a missing or empty tooth
            // status, and those whose tooth status text is not an integer.
            if (!_showHiddenLines)
            {
                if (null != jbm.Metadata)
                {
                    if (null != jbm.Metadata.ToothStatus)
                    {
                        if (jbm.Metadata.ToothStatus.ToString() != "")
                        {
                            int intHidden;
                            if (int.TryParse(jbm.Metadata.ToothStatus.ToString(), out intHidden))
                            {
                                // Other bits in the value are ignored, so any value that includes
                                // the flag bit is hidden.
                                if (0 != ((intHidden & (int)PrireRel.Journal.Enums.TIBZStatusFlags.HIDE_LINE_IN_JOURNAL)))
                                    return false;
                            }
                        }
                    }
                }
            }
            return true;
        }
    }
}
