/*
 * Fills one booking type row of an admin list. For each column header it picks the matching field,
 * collects parallel display strings and raw values, passes both to the item, and then tints the
 * row from the object's stored color.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.General;

namespace PrireRel.CybeTor.Admin.UI.BookingType
{
    public class BookingTypeAdminViewFormat : ListViewFormat
    {
        public override void Populate(CleverListViewItem CLVI)
        {
            // The item's Tag must hold a BookingTypeObject, or this cast throws.
            var p = (BookingTypeObject) CLVI.Tag;

            var outputStrings = new List<string>();
            var outputList = new List<object>();

            foreach (ColumnHeader ch in ColumnHeaders)
            {
                // Matching is on lowercased header text, so "ID" hits "id"; any unknown header
                // shows "?".
                switch (ch.Text.ToLower())
                {
                    case " ":
                        outputStrings.Add(" ");
                        outputList.Add(" ");
                        break;
                    case "id":
                        outputStrings.Add(p.BookingTypeId.ToString());
                        outputList.Add(p.BookingTypeId);
                        break;
                    case "navn":
                        outputStrings.Add(p.Description);
                        outputList.Add(p.Description);
                        break;
                    default:
                        outputStrings.Add("?");
                        outputList.Add("?");
                        break;
                }
            }

            CLVI.Populate(outputStrings, outputList);

            CLVI.UseItemStyleForSubItems = false;

            // The stored color gets a "0x" prefix before parsing, so "FF0000" becomes "0xFF0000".
            CLVI.BackColor = System.Drawing.ColorTranslator.FromHtml("0x" + p.Color);
        }
    }
}
