/*
 * Event data carrying the continuation items an open action applies to; the sequence is stored as
 * given and can be replaced later through its setter.
 */
using System.Collections.Generic;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Journal.UI.ContinuationView
{
    public class OpenEventArgs : System.EventArgs
    {
        public OpenEventArgs(IEnumerable<ContinuationItem> continuationItems)
        {
            this.continuationItems = continuationItems;
        }

        public IEnumerable<ContinuationItem> continuationItems { get; set; }
    }
}
