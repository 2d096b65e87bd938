/*
 * Pairs a display text with an optional DiagnoseItem so that a list of these can be bound to a
 * combo box. CreateDepartmentJournalUIP builds such a list for the parent-journal box, placing an
 * "(ingen)" entry with a null diagnosis first.
 */
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.UI.CreateDepartmentJournal
{
    /// <summary>
    /// a structure for coumbobox items
    /// </summary>
    public class ComboBoxItem
    {
        public const int CONST_WILDCARD_VALUE = -123;

        /// <summary>
        /// overloaded constructor
        /// </summary>
        public ComboBoxItem(string desc, DiagnoseItem diag)
        {
            this._desc = desc;
            this._diag = diag;
        }

        // data members
        DiagnoseItem _diag = null;
        string _desc = "";

        #region <<< public accessors >>>

        public string Desc
        {
            get { return _desc; }
            set { _desc = value; }
        }

        public int Gepj
        {
            // Returns CONST_WILDCARD_VALUE (-123) when no diagnosis is held, as for the "(ingen)"
            // entry; otherwise it returns the diagnosis's GepjId.
            get
            {
                if (this._diag == null )
                    return CONST_WILDCARD_VALUE;
                
                return this._diag.GepjId;
            }
        }

        public DiagnoseItem Diag
        {
            get { return _diag; }
            set { _diag = value; }
        }
        #endregion
    }
}
