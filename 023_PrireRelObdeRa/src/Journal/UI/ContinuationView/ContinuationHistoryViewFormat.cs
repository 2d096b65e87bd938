/*
 * Fills one list-view row from the ContinuationHistoryWrapper stored in the item's Tag, with one
 * cell for each column header. Each header is matched by its lowercased text. Populate builds two
 * parallel lists, one of display strings and one of underlying values, and then passes both to the
 * item.
 */
using System.Collections.Generic;

using PrireRel.Controls;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Journal.UI.ContinuationView
{
    public class ContinuationHistoryViewFormat : ListViewFormat
    {
        public ContinuationHistoryViewFormat()
        {
        }

        public override void Populate(CleverListViewItem CLVI)
        {
            // Tag must hold a ContinuationHistoryWrapper; otherwise contHistItem is null and any
            // known column case throws.
            ContinuationHistoryWrapper contHistItem = CLVI.Tag as ContinuationHistoryWrapper;
            var stringList = new List<string>();
            var objectList = new List<object>();
            // Each pass adds exactly one entry to both lists, so they stay aligned with the column
            // order.
            foreach (System.Windows.Forms.ColumnHeader ch in ColumnHeaders)
            {
                // Lowercasing makes the match case-insensitive, so headers "Dato" and "DATO" both
                // hit the first case.
                switch (ch.Text.ToLower())
                {
                    // Dato column
                    case "dato":
                        stringList.Add(contHistItem.DateOfEntry.ToString());
                        // The value list keeps the raw DateTime, while the display list holds its
                        // culture-formatted text.
                        objectList.Add(contHistItem.DateOfEntry);
                        break;

                    // Person column
                    case "person":
                        stringList.Add(contHistItem.UserInformation);
                        objectList.Add(contHistItem.UserInformation);
                        break;

                    // Diagnosis status column
                    case "status":
                        var statusText = DiagnoseStatus.ResolveStatusText(contHistItem.DiagnoseStatus);
                        stringList.Add(statusText);
                        objectList.Add(statusText);
                        break;

                    // Intervention status column
                    case "samtykke":
                        var interventionText = InterventionStatus.ResolveStatusText(contHistItem.InterventionStatus);
                        stringList.Add(interventionText);
                        objectList.Add(interventionText);
                        break;

                    // Unknown column
                    default:
                        // A placeholder keeps an unmatched column from shifting later cells left.
                        stringList.Add("?");
                        objectList.Add("?");
                        break;
                }
            }

            CLVI.Populate(stringList, objectList);
        }
    }
}
