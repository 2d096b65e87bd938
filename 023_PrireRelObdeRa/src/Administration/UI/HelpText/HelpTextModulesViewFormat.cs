/*
 * Fills one list row for a module whose object travels in the item's Tag. It builds matching
 * display and sort values, one per column, by checking each header's text.
 */
using System.Collections.Generic;
using System.Windows.Forms;

using PrireRel.Controls;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Administration.UI.HelpText
{
    /// <summary>
    /// One row per module (a UIP) that owns help texts: its function ID and name.
    /// </summary>
    public class HelpTextModulesViewFormat : ListViewFormat
    {
        public override void Populate(CleverListViewItem CLVI)
        {
            // Tag must hold a BaseUIP; anything else makes this cast throw.
            BaseUIP uip = (BaseUIP)CLVI.Tag;

            var values = new List<string>();
            var sortValues = new List<object>();

            foreach (ColumnHeader ch in ColumnHeaders)
            {
                // Header text is lowercased, so the "Funktion" and "Navn" headers match. Any other
                // header gets "?", which keeps the value count equal to the column count.
                switch (ch.Text.ToLower())
                {
                    case "funktion":
                        values.Add(uip.FunctionID);
                        sortValues.Add(uip.FunctionID);
                        break;
                    case "navn":
                        values.Add(uip.FunctionName);
                        sortValues.Add(uip.FunctionName);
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
