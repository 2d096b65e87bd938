/*
 * Fills one list view row from the KeywordItem stored in its Tag. For each column it recognises,
 * it builds a display text and a sort value, then hands both lists to the row in a single call.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.General;
using PrireRel.Controls;


namespace PrireRel.ObdeRa.Journal.UI.ContinuationView
{
    public class PhraseViewFormat : ListViewFormat
    {
        internal PhraseViewFormat() { }

        public override void Populate(CleverListViewItem CLVI)
        {
            // create a new value list in every iteration
            // - otherwise it will contain all previous iterations
            KeywordItem item = (KeywordItem)CLVI.Tag;
            List<string> ValueList = new List<string>();
            List<object> OrderList = new List<object>();

            foreach (ColumnHeader ch in this.ColumnHeaders)
            {
                // Header text is lower-cased before matching, so "Nr." and "NR." both match.
                // Columns with any other title add nothing to either list, which keeps the two
                // lists equal in length and aligned by column.
                switch(ch.Text.ToLower()) {
                    case "nr.":
                        ValueList.Add(item.SortNo.ToString());
                        // The display list gets SortNo as a string, while the order list gets the
                        // number itself.
                        OrderList.Add(item.SortNo);
                        break;
                    case "frase":
                        ValueList.Add(item.Value);
                        OrderList.Add(item.Value);
                        break;
                    default:
                        break;
                }
            }//foreach(ColumnHeader ch in this.ColumnHeaders)

            CLVI.Populate(ValueList, OrderList);
        }
    }
}
