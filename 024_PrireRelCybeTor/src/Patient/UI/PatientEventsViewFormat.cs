/*
 * Fills one row of a patient events list from the PatientEventObject in the row's Tag, adding one
 * display text and one sort value for each column whose lower-cased header matches a known name.
 * Headers that match no case add no cell.
 */
using System;
using System.Collections;
using PrireRel.Controls;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.Patient.UI
{
    public class PatientEventsViewFormat : ListViewFormat
	{
        public override void Populate(CleverListViewItem CLVI)
        {
            PatientEventObject pEV = (PatientEventObject)CLVI.Tag;
            ArrayList displayItems = new ArrayList();
            ArrayList sortableItems = new ArrayList();

            string currentColumnheaderText = "";
            foreach (System.Windows.Forms.ColumnHeader column in ColumnHeaders)
            {
                currentColumnheaderText = column.Text.ToLower();

                switch (currentColumnheaderText)
                {
                    case "status":
                        displayItems.Add(pEV.CurrentStateText);
                        sortableItems.Add(pEV.CurrentStateText);
                        break;
                    case "cpr nr.":
                        {
                            // A null or empty CPR becomes an empty string rather than going to the
                            // formatter.
                            string cpr = "";
                            if(!string.IsNullOrEmpty(pEV.PatientCpr))
                                cpr = Formatter.MassageCPRString(pEV.PatientCpr);
                            displayItems.Add(cpr);
                            sortableItems.Add(cpr);
                            break;
                        }
                    case "patient navn":
                        {
                            string name = "";
                            if(!string.IsNullOrEmpty(pEV.PatientName))
                                name = pEV.PatientName;
                            displayItems.Add(name);
                            sortableItems.Add(name);
                            break;
                        }
                    case "opdateret af":
                        displayItems.Add(pEV.CurrentStateUserName);
                        sortableItems.Add(pEV.CurrentStateUserName);
                        break;
                    // The cell shows day-first text, but the sort value is the DateTime itself, so
                    // sorting is chronological rather than by the text.
                    case "dato":
                        displayItems.Add(pEV.CurrentStateDate.ToString("dd-MM-yyyy HH:mm:ss"));
                        sortableItems.Add(pEV.CurrentStateDate);
                        break;
                    case "text":
                        displayItems.Add(pEV.Text);
                        sortableItems.Add(pEV.Text);
                        break;
                }
            }
            CLVI.Populate(displayItems, sortableItems);
        }
    }
}
