/*
 * Holds one continuation history entry, which ContinuationHistoryViewFormat.Populate reads from a
 * list item's Tag to fill its columns.
 */
using System;

using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Journal.UI.ContinuationView
{
    class ContinuationHistoryWrapper
    {
        public DateTime DateOfEntry { get; set; }
        public string DiagnoseStatus { get; set; }
        public string InterventionStatus { get; set; }
        public string UserInformation { get; set; }
    }
}
