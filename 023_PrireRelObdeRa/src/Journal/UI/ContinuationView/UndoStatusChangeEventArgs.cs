/*
 * Event data listing the continuation items whose status change is to be undone; the array is set
 * once at construction.
 */
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Journal.UI.ContinuationView
{
    public class UndoStatusChangeEventArgs : System.EventArgs
    {
        public UndoStatusChangeEventArgs(ContinuationItem[] continuationItems)
        {
            ContinuationItems  = continuationItems;
        }
        public ContinuationItem[] ContinuationItems { get; private set; }
    }
}
