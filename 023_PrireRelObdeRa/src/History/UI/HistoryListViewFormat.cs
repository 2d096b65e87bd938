/*
 * Fills one history list row. For each column header, in header order, it adds a display text and
 * a separate sort key taken from the HistoryObject in the item's Tag. Which field goes in a cell
 * is chosen by the lowercased header text.
 */
using System;
using System.Collections.Generic;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Framework;
using PrireRel.General;
using System.Windows.Forms;
using NullableTypes;
using static PrireRel.Framework.Statics;
using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.History.UI
{
    public class HistoryListViewFormat : PrireRel.Controls.ListViewFormat
    {
        public override void Populate(CleverListViewItem CLVI)
        {
            // The item's Tag must hold a HistoryObject; the cast throws otherwise.
            var historyobject = (HistoryObject)CLVI.Tag;
            List<String> items = new List<string>();

            // Used for sorting
            List<object> sortingitems = new List<object>();

            foreach (ColumnHeader header in this.ColumnHeaders)
            {
                switch (header.Text.ToLower())
                {
                    case "felt":
                        items.Add(historyobject.PropertyLabel);
                        sortingitems.Add(historyobject.PropertyLabel);
                        break;
                    case "sidst ændret af":
                        items.Add(historyobject.UserId);
                        sortingitems.Add(historyobject.UserId);
                        break;
                    case "ændret dato":
                        // Shown as day-month-year text but sorted by the DateTime itself, so the
                        // order is chronological rather than by the text's leading day digits.
                        items.Add(historyobject.ChangeDate.ToString("dd-MM-yyyy HH:mm"));
                        sortingitems.Add(historyobject.ChangeDate);
                        break;
                    case "ny værdi":
                        items.Add(historyobject.Value);
                        sortingitems.Add(historyobject.Value);
                        break;
                    default:
                        // Headers not matched above still get a cell, which keeps the display and
                        // sort lists aligned with the columns.
                        items.Add("?");
                        sortingitems.Add("?");
                        break;
                }
            }

            // Must sorted on correctly
            CLVI.Populate(items, sortingitems);
        }
    }
}
