/*
 * Builds the display and sort values of one list row for a help text, one pair per column header
 * in header order, and hands both lists to the item.
 */
using System.Collections.Generic;
using System.Windows.Forms;

using PrireRel.Controls;
using PrireRel.HelpText.DL;

namespace PrireRel.ObdeRa.Administration.UI.HelpText
{
    /// <summary>
    /// One row per help text of a module: the control it belongs to (the name after the last dot)
    /// and its description.
    /// </summary>
    public class HelpTextViewFormat : ListViewFormat
    {
        public override void Populate(CleverListViewItem CLVI)
        {
            // The Tag must hold a HelpTextObject; any other type makes this cast throw.
            HelpTextObject helpText = (HelpTextObject)CLVI.Tag;

            var values = new List<string>();
            var sortValues = new List<object>();

            foreach (ColumnHeader ch in ColumnHeaders)
            {
                // Captions are compared lower-cased, so "Navn" and "NAVN" both take the first
                // case; an unknown caption still adds "?" to both lists, keeping one entry per
                // column.
                switch (ch.Text.ToLower())
                {
                    case "navn":
                        values.Add(HelpTextUIP.GetShortNameFromName(helpText.Name));
                        sortValues.Add(HelpTextUIP.GetShortNameFromName(helpText.Name));
                        break;
                    case "beskrivelse":
                        values.Add(helpText.Description);
                        sortValues.Add(helpText.Description);
                        break;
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
