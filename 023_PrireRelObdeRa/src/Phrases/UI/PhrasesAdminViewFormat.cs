/*
 * Builds the text shown in each column of a phrase list row, plus a separate value used for
 * sorting that column, from the PhraseObject stored in the item's Tag.
 */
using System.Collections.Generic;
using System.Windows.Forms;

using PrireRel.Controls;
using PrireRel.General;

namespace PrireRel.ObdeRa.Phrases.UI
{
    public class PhrasesAdminViewFormat : ListViewFormat
    {
        public override void Populate(CleverListViewItem CLVI)
        {
            PhraseObject phrase = (PhraseObject)CLVI.Tag;

            var values = new List<string>();
            var sortValues = new List<object>();

            foreach (ColumnHeader ch in ColumnHeaders)
            {
                // Headers are matched in lower case, so the match ignores case. values and
                // sortValues get one entry per header in header order, which keeps them aligned
                // with the columns.
                switch (ch.Text.ToLower())
                {
                    case "sortering":
                        values.Add(phrase.SortOrder.ToString());
                        // The order number is padded to ten digits so text sorting matches number
                        // sorting: 7 gives "0000000007", which sorts before 12 as "0000000012".
                        // The appended phrase text breaks ties between equal order numbers.
                        sortValues.Add(phrase.SortOrder.ToString("D10") + phrase.PhraseText);
                        break;

                    case "tekst":
                        // Only the first 100 characters are displayed, but sorting uses the full
                        // text.
                        values.Add(phrase.PhraseText.Length > 100 ? phrase.PhraseText.Substring(0, 100) : phrase.PhraseText);
                        sortValues.Add(phrase.PhraseText);
                        break;

                    // An unknown header gets "?" both as display text and as sort value, so every
                    // column still has an entry.
                    default:
                        values.Add("?");
                        sortValues.Add("?");
                        break;
                }
            }

            CLVI.Populate(values, sortValues);
        }
    }
}
