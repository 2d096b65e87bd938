/*
 * Turns a DiagnoseItem and a note into the text shown for one combobox entry, and sorts entries by
 * that text. A null item is shown as "Alle" and compares lower than the item it is compared with.
 */
using System;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.UI.ClinicalPatientDataCard
{
    public class JournalComboboxItem : IComparable
    {
        private string _Text;
        public string Text
        {
            get
            {
                return _Text;
            }
            set
            {
                _Text = value;
            }
        }

        private DiagnoseItem _departmentJournal;
        public DiagnoseItem DepartmentJournal
        {
            get
            {
                return _departmentJournal;
            }
            set
            {
                _departmentJournal = value;
            }

        }

        public JournalComboboxItem(DiagnoseItem di, string note)
        {
            // The label is built from the item before it is stored, and it is never rebuilt if
            // DepartmentJournal is changed later.
            SetTextLabel(di, note);
            DepartmentJournal = di;
        }

        private void SetTextLabel(DiagnoseItem di, string note)
        {
            string s = "Alle";
            if (di != null)
            {
                s = di.Term;
                // With a status, the label becomes "Term - StatusTerm - dd-MM-yyyy", and a
                // non-empty note goes in brackets after the status term. Without a status, only
                // the term is shown.
                if (di.Status != null && note == "")
                {
                    s = s + " - " + di.Status.Term + " - " + di.Status.Documented.Date.ToString("dd-MM-yyyy");
                }
                else if (di.Status != null && note != "")
                {
                    s = s + " - " + di.Status.Term + " (" + note + ") - " + di.Status.Documented.Date.ToString("dd-MM-yyyy");
                }
            }
            Text = s;
        }

        public int CompareTo(object obj)
        {
            // The null ("Alle") entry compares lower, so it sorts ahead of the others.
            if (this.DepartmentJournal == null)
                return -1;

            JournalComboboxItem journal = (JournalComboboxItem)obj;

            if (journal.DepartmentJournal == null)
                return 1;

            return this.Text.CompareTo(journal.Text);
        }

        public override string ToString()
        {
            return Text;
        }
    }

}
