using System;

using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM
{
    /// <summary>
    /// Tells that a journal item created in a transaction was dropped when the transaction was
    /// cancelled.
    /// </summary>
    public class TransactionCancelledEventArgs : EventArgs
    {
        private readonly JournalBaseItem _journalItem;

        public TransactionCancelledEventArgs(JournalBaseItem journalItem)
        {
            _journalItem = journalItem;
        }

        public JournalBaseItem JournalItem
        {
            get { return _journalItem; }
        }
    }
}
