/*
 * Turns one continuation item into the cells of a list-view row. The lowercased text of each
 * column header picks the value, and two parallel lists are built, one of display strings and one
 * of the underlying objects, before both go to the row's Populate. In class mode, class notes also
 * show the child's first name, last name and CPR, fetched through the child data manager and
 * cached by entity id. The row's font is struck out unless the diagnosis status is completed or
 * started.
 */
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Journal.UI.ContinuationView
{
    public class ContinuationViewFormat : ListViewFormat
    {
        /// <summary>
        /// When true, class-note rows look up and show their child; otherwise the name and CPR
        /// columns stay empty.
        /// </summary>
        private bool classMode;
        /// <summary>
        /// Children already looked up, keyed by entity id and kept for the life of this format, so
        /// each child is fetched once; a null lookup result is cached too and is not retried.
        /// </summary>
        private Dictionary<int, ChildObject> children = new Dictionary<int, ChildObject>();
        public ContinuationViewFormat(bool classMode) : base()
        {
            this.classMode = classMode;
        }
        public override void Populate(CleverListViewItem CLVI)
        {
            var item = (ContinuationItem)CLVI.Tag;
            
            string firstname = "";
            string lastname = "";
            string cpr = "";
            // For every other case the name and CPR stay empty strings, so those columns render
            // blank.
            if (this.classMode && item.ContinuationType == enumContinuationType.ClassNote)
            {
                ChildObject child;
                if (children.ContainsKey(item.getInstanceJeo().EntityId))
                {
                    child = children[item.getInstanceJeo().EntityId];
                }
                else
                {
                    ChildDataManager childDataManager = DataManagerFactory.childDataManager;
                    child = (ChildObject)childDataManager.GetObjectByID(item.getInstanceJeo().EntityId.ToString());
                    children[item.getInstanceJeo().EntityId] = child;
                }

                if (child != null)
                {
                    firstname = child.FirstName;
                    lastname = child.LastName;
                    cpr = child.CprMassaged;
                }
            }


            // A new font is built from the row's current font each time, so a row that is
            // populated again after a status change switches between regular and strikeout.
            if (item.getInstanceJeo().DiagnosisStatusClassId.Equals(DiagnoseStatus.COMPLETED.SKSCode) || item.getInstanceJeo().DiagnosisStatusClassId.Equals(DiagnoseStatus.STARTED.SKSCode))
                CLVI.Font = new System.Drawing.Font(CLVI.Font, System.Drawing.FontStyle.Regular);
            else
                CLVI.Font = new System.Drawing.Font(CLVI.Font, System.Drawing.FontStyle.Strikeout);
            // columns holds the displayed text and objs the value kept for each cell; each case
            // below adds exactly one entry to both, so they stay aligned with ColumnHeaders.
            var columns = new ArrayList();
            var objs = new ArrayList();

            foreach (ColumnHeader column in this.ColumnHeaders)
            {
                switch (column.Text.ToLower())
                {
                    case "dato":
                        // The cell shows the formatted text but keeps the DateTime itself as its
                        // object, so the full value is not lost to the string format.
                        var date = item.Date;
                        var date_ = date.ToString("dd-MM-yyyy HH:mm");
                        columns.Add(date_);
                        objs.Add(date);
                        break;
                    case "fagperson":
                        columns.Add(item.Creator == null ? "(ukendt)" : item.Creator.Name);
                        objs.Add(item.Creator == null ? "(ukendt)" : item.Creator.Name);
                        break;
                    case "fagkategori":
                        columns.Add(item.ContinuationCategoryAsString);
                        objs.Add(item.ContinuationCategoryAsString);
                        break;
                    case "type":
                        columns.Add(item.ContinuationTypeAsString);
                        objs.Add(item.ContinuationTypeAsString);
                        break;
                    case "status":
                        string status = DiagnoseStatus.ResolveStatusText(item.getInstanceJeo().DiagnosisStatusClassId);
                        columns.Add(status);
                        objs.Add(status);
                        break;
                    case "samtykke":
                        string consentStatus = "";
                        // The consent cell is filled only for the two consent categories; other
                        // items get an empty string.
                        if (item.ContinuationCategory == enumContinuationCategory.Consent || item.ContinuationCategory == enumContinuationCategory.ConsentBVL)
                        {
                            consentStatus = InterventionStatus.ResolveStatusText(item.getInstanceJeo().InterventionStatusClassId);
                        }
                        columns.Add(consentStatus);
                        objs.Add(consentStatus);
                        break;
                    case "notat":
                        string obj = "";
                        if (!string.IsNullOrEmpty(item.Text))
                        {
                            obj = item.Text;
                        }
                        // Only the note's first line, up to the first carriage return, is
                        // displayed, while the full text is kept as the object; a null or empty
                        // note yields an empty cell.
                        columns.Add(obj.Split('\r')[0]);
                        objs.Add(obj);
                        break;
                    case "cpr-nr.":
                        columns.Add(cpr);
                        objs.Add(cpr);
                        break;
                    case "fornavn":
                        columns.Add(firstname);
                        objs.Add(firstname);
                        break;
                    case "efternavn":
                        columns.Add(lastname);
                        objs.Add(lastname);
                        break;
                    // A header not matched here shows a question mark, which keeps the cell count
                    // equal to the column count.
                    default:
                        columns.Add("?");
                        objs.Add("?");
                        break;
                }
            }


            CLVI.Populate(columns, objs);
        }
    }
}
