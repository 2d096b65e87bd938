/*
 * Fills one list-view row for a person: each column header picks a value, and display texts and
 * sort keys are built in parallel, one entry per column in header order, then passed to the item
 * together.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Interfaces;
using PrireRel.Framework;

namespace PrireRel.ObdeRa.Activity.UI.CreateMultipleActivities
{
    public class MultiActivitiesViewFormat : ListViewFormat
    {
        public MultiActivitiesViewFormat()
        {
        }
        #region ListViewFormat Members

        /// <summary>
        /// The item's Tag must hold an IPerson; any other non-null object makes the cast throw.
        /// </summary>
        public override void Populate(CleverListViewItem CLVI)
        {
            IPerson p=(IPerson)CLVI.Tag;
            System.Collections.Generic.List<string> displayList=new System.Collections.Generic.List<string>();
            System.Collections.Generic.List<object> sortingList=new System.Collections.Generic.List<object>();
            foreach(ColumnHeader ch in ColumnHeaders)
            {
                // Header text is lowercased first, so headers such as "CPR" or "Navn" also match.
                switch(ch.Text.ToLower())
                {
                    case "cpr":
                        displayList.Add(Formatter.MassageCPRString(p.PersonCpr));
                        // The sort key is the same formatted string, so this column sorts as text.
                        sortingList.Add(Formatter.MassageCPRString(p.PersonCpr));
                        break;
                    case "navn":
                        displayList.Add(p.PersonFirstName + " " + p.PersonLastName);
                        sortingList.Add(p.PersonFirstName + " " + p.PersonLastName);
                        break;
                    // Unrecognised columns still get a "?" entry in both lists, which keeps them
                    // aligned with the headers.
                    default:
                        displayList.Add("?");
                        sortingList.Add("?");
                        break;
                }
            }
            CLVI.Populate(displayList,sortingList);
        }

        #endregion
    }
}
