using System;

using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Journal.UI.ManageContinuation
{
    /// <summary>
    /// Event arguments for the PrintContinuation event. 
    /// Contains a ContinuationItem.
    /// </summary>
    public class PrintContinuationEventArgs : EventArgs
    {
        public ContinuationItem ContinuationItem { get; set; }
        /// <summary>
        /// Stores the item as passed; the constructor does not check it for null.
        /// </summary>
        public PrintContinuationEventArgs (ContinuationItem continuationItem)
        {
            ContinuationItem = continuationItem;
        }
    }
}
