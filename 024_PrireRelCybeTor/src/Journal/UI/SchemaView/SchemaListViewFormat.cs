/*
 * Fills one list-view row from the SchemaItem stored in the row's Tag. It walks the list's columns
 * in order and picks each cell by the column header's text. For every column it appends a display
 * string to values and a matching original value to origs, so both lists stay the same length and
 * index i belongs to column i. Both lists are then handed to the row's Populate. Date columns keep
 * formatted text for display but the raw DateTime as the original.
 */
using System;
using System.Collections.Generic;
using PrireRel.Controls;
using PrireRel.CybeTor.Journal.BM.Filters;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.UI.SchemaView
{
    public class SchemaListViewFormat : ListViewFormat
    {
        /// <summary>
        /// These strings must equal the header Text values set in the control's designer code,
        /// because cells are matched by text; a header renamed on only one side falls through to
        /// the "?" default.
        /// </summary>
        internal const string H_SCHEMA_NAME         = "Skema";
        internal const string H_STATUS              = "Status";
        internal const string H_CHANGED_BY          = "Skrevet af";
        internal const string H_CHANGED_DATE        = "Rettet";
        internal const string H_ACTION_NAME         = "Behandlinger";
        internal const string H_NOTE                = "Aktuel note";
        internal const string H_NOTE_SYMBOL         = "Nt.";
        internal const string H_LAST_MODIFIED_BY    = "Rettet af";
        internal const string H_APPROVED_DATE       = "Godkendt dato";
        internal const string H_CREATED             = "Oprettet";
        internal const string H_CREATED_BY          = "Oprettet af";
        internal const string H_FULL_NAME           = "Navn";
        internal const string H_TITLE               = "Stillingsbetegnelse";
        internal const string H_DEPARTMENT_JOURNAL  = "Afdelingsjournal";

        /// <summary>
        /// Expects CLVI.Tag to be a SchemaItem; the cast throws for any other tag.
        /// </summary>
        public override void Populate(CleverListViewItem CLVI) {
            SchemaItem item             = (SchemaItem)CLVI.Tag;
            ResultItem resultItem       = item.ResultItem;
            InterventionItem interItem  = item.InterventionItem;

            List<string> values = new List<string>();
            List<object> origs  = new List<object>();

            foreach(System.Windows.Forms.ColumnHeader header in ListView.Columns) {
                string text;

                switch (header.Text) {
                    case H_SCHEMA_NAME:
                        // An exception while reading Term is caught and its message becomes the
                        // cell text, so one failing value does not stop the rest of the row from
                        // being filled.
                        try {
                            text =  resultItem.Term; 
                        } catch (Exception ex) { 
                            text = ex.Message;
                        }
                        values.Add(text);
                        origs.Add(text);
                        break;

                    case H_STATUS:
                        values.Add(resultItem.Status.Term);
                        origs.Add(resultItem.Status.Term);
                        break;

                    case H_CHANGED_BY:
                        // Takes the writer from the documented sign-off nested under the status's
                        // item, unlike the "Rettet af" column, which reads the status's own
                        // Documented initials.
                        values.Add(resultItem.Status.Item.Status.Documented.Name);
                        origs.Add(resultItem.Status.Item.Status.Documented.Name);
                        break;

                    case H_CHANGED_DATE:
                        // Displays day-month-year with a 24-hour clock, so the ninth of November
                        // at 08:30 shows as 09-11, the four-digit year, then 08:30; origs keeps
                        // the DateTime itself.
                        values.Add(resultItem.Status.Item.Status.Documented.Date.ToString("dd-MM-yyyy HH:mm"));
                        origs.Add(resultItem.Status.Item.Status.Documented.Date);
                        break;

                    case H_ACTION_NAME:
                        try {
                            text = interItem.Term;
                        } catch (Exception ex) {
                            text = ex.Message;
                        }
                        values.Add(text);
                        origs.Add(text);
                        break;

                    // Two header texts share this case, and the designer names the approval column
                    // "Beh."; the cell shows the decider's initials only when the status is
                    // approved and is empty otherwise.
                    case "Beh.":
                    case "Godk.":
                        text = "";
                        if(resultItem.Status.isApproved) { text = resultItem.Status.Decided.Initials; }
                        values.Add(text);
                        origs.Add(text);
                        break;

                    case H_NOTE:
                        // The note text comes from JournalHelper, and the same string is used for
                        // both display and original.
                        string note = JournalHelper.GenerateJournalListViewNote(resultItem);
                        values.Add(note);
                        origs.Add(note);
                        break;

                    case H_NOTE_SYMBOL:
                        text = "";
                        // The cell holds only a "*" marker when the result has notes and stays
                        // empty otherwise.
                        if (resultItem.HasNotes) {
                            text = "*";
                        }

                        values.Add(text);
                        origs.Add(text);
                        break;
                    case H_LAST_MODIFIED_BY:
                        values.Add(resultItem.Status.Documented.Initials);
                        origs.Add(resultItem.Status.Documented.Initials);
                        break;
                    case H_APPROVED_DATE:
                        // An unapproved row gets an empty display string but a null original
                        // rather than an empty one.
                        if (resultItem.Status.isApproved) {
                            values.Add(resultItem.Status.Decided.Date.ToString("dd-MM-yyyy HH:mm"));
                            origs.Add(resultItem.Status.Decided.Date);
                        } else {
                            values.Add("");
                            origs.Add(null);
                        }
                        break;
                    case H_CREATED:
                        // The creation columns read the SchemaItem's own sign-off, not the
                        // result's status.
                        DateTime CreatedFormated = item.Created.Date;
                        values.Add(CreatedFormated.ToString("dd-MM-yyyy HH:mm"));
                        origs.Add(CreatedFormated);
                        break;
                    case H_CREATED_BY:
                        text = item.Created.Initials;
                        values.Add(text);
                        origs.Add(text);
                        break;
                    case H_FULL_NAME:
                        text = item.Created.Name;
                        values.Add(text);
                        origs.Add(text);
                        break;
                    case H_TITLE:
                        text = item.Created.JobTitle;
                        values.Add(text);
                        origs.Add(text);
                        break;
                    case H_DEPARTMENT_JOURNAL:
                        // If the helper returns null, the null-conditional and ?? give an empty
                        // string instead.
                        string departmentJournal = JournalHelper.GetDepartmentJournalObjectForIntervention(interItem)?.Term ?? String.Empty;
                        values.Add(departmentJournal);
                        origs.Add(departmentJournal);
                        break;
                    // An unmatched header still adds an entry to both lists, so later columns keep
                    // their positions.
                    default:
                        values.Add("?");
                        origs.Add("?");
                        break;
                }
            }
            CLVI.Populate(values, origs);
        }
    }
}
