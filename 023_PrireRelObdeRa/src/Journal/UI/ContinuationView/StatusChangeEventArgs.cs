/*
 * Event data pairing the continuation items whose status is to change with the new diagnosis
 * status; both are set once in the constructor and are read-only afterwards.
 */
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Journal.UI.ContinuationView
{
    public class StatusChangeEventArgs : System.EventArgs
    {
        public StatusChangeEventArgs(ContinuationItem[] continuationItems, DiagnoseStatus newStatus)
        {
            this.ContinuationItems = continuationItems;
            NewStatus = newStatus;
        }

        public ContinuationItem[] ContinuationItems { get; private set; }
        public DiagnoseStatus NewStatus { get; private set; }
    }
}
