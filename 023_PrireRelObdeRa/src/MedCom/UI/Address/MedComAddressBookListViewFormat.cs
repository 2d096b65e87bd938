/*
 * Turns one address record, held in a list item's Tag, into a row of cells with one cell per
 * column header, matched by the header's lower-cased text against a fixed set of labels. For each
 * column it collects a display string and a separate value object in two lists. It then hands both
 * lists to the item in a single Populate call.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.ObdeRa.MedCom.DL;

namespace PrireRel.ObdeRa.MedCom.UI.Address
{
    internal class MedComAddressBookListViewFormat : ListViewFormat
    {
        public override void Populate(CleverListViewItem CLVI)
        {
            // The Tag must hold a MedComAddressObject, because any other type makes this cast
            // throw.
            MedComAddressObject medComAddressObject = (MedComAddressObject)CLVI.Tag;
            // Each switch branch below adds exactly one entry to both lists, so index i in either
            // list always belongs to the i-th column header.
            List<string> strText = new List<string>();
            List<object> objText = new List<object>();
            foreach (ColumnHeader columnHeader in ColumnHeaders)
            {
                // Lower-casing makes the match ignore case: a header reading "EAN Id" or "EAN ID"
                // both hit the "ean id" case.
                switch (columnHeader.Text.ToLower())
                {
                    case "ean id":
                        strText.Add(medComAddressObject.EANIdentifier);
                        objText.Add(medComAddressObject.EANIdentifier);
                        break;
                    case "id":
                        strText.Add(medComAddressObject.Identifier);
                        objText.Add(medComAddressObject.Identifier);
                        break;
                    case "kode":
                        strText.Add(medComAddressObject.IdentifierCode);
                        objText.Add(medComAddressObject.IdentifierCode);
                        break;
                    case "org. navn":
                        strText.Add(medComAddressObject.OrganizationName);
                        objText.Add(medComAddressObject.OrganizationName);
                        break;
                    case "afdeling":
                        strText.Add(medComAddressObject.DepartmentName);
                        objText.Add(medComAddressObject.DepartmentName);
                        break;
                    case "navn":
                        strText.Add(medComAddressObject.UnitName);
                        objText.Add(medComAddressObject.UnitName);
                        break;
                    case "postnr.":
                        strText.Add(medComAddressObject.PostCodeIdentifier);
                        objText.Add(medComAddressObject.PostCodeIdentifier);
                        break;
                    case "favorit":
                        // The cell text is "Ja" or "Nej", while the value list keeps the raw bool.
                        strText.Add(medComAddressObject.Favorite ? "Ja" : "Nej");
                        objText.Add(medComAddressObject.Favorite);
                        break;
                    default:
                        // An unrecognised header still gets a "?" entry in both lists, so the cell
                        // count keeps matching the column count.
                        strText.Add("?");
                        objText.Add("?");
                        break;
                }
            }
            CLVI.Populate(strText, objText);
        }
    }
}
