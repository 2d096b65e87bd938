using System.Windows.Forms;
using System.Collections;
using System.Data;

namespace PrireRel.Journal
{
    /// <summary>
    /// Interface to methods that should be used so inputControls can acess standard journal information
    /// </summary>
    public interface IJournalSearchDataProvider
    {
        /// <summary>
        /// Fills the DataSet supplied by the caller instead of returning a new one.
        /// </summary>
        void PopulateDataset(DataSet ds);


        #region Phrase
        /// <summary>
        /// Phrases are passed as an untyped ArrayList; the element type is set by the
        /// implementation.
        /// </summary>
        void SavePhrases(ArrayList AL);
        ArrayList GetPhrases();
        void SetupInputControl(Control Ctrl);
        #endregion
    }
}
