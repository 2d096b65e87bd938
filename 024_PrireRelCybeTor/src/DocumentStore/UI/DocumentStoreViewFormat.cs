/*
 * Turns one document store record into the cells of a list row, with a display text and a typed
 * value for each column, and then colours the row. Columns are matched by their header text in
 * lower case, so the list's headers decide which fields appear and in what order. Creation time
 * and creator come from the last entry in the record's Status list. Status text, decision and mail
 * fields come from the first entry. Dentist ids are turned into initials through the dentist list
 * that the constructor loads.
 */
using System;
using System.Collections.Generic;

using System.Windows.Forms;
using System.Drawing;

using PrireRel.General;
using PrireRel.Controls;
using PrireRel.Controls.Interfaces;
using PrireRel.CybeTor.Data;
using PrireRel.Data;

namespace PrireRel.CybeTor.DocumentStore.UI
{
    public class DocumentStoreViewFormat : ListViewFormat
    {
        private DataList dentistsDL;

        public DocumentStoreViewFormat()
        {
            // The dentist list is loaded once per format instance, so initials resolve against the
            // list as it stood at construction.
            dentistsDL = DataManagerFactory.DentistDataManager.GetDataList();
        }

        /// <summary>
        /// Populate a list item with document store data
        /// </summary>
        /// <param name="CLVI">The list view item that should be populated</param>
        public override void Populate(CleverListViewItem CLVI)
        {
            // The item's Tag must hold a DocumentStoreObject, or this cast throws. Every column
            // below also indexes Status, so the list needs at least one entry.
            DocumentStoreObject documentStoreObject = (DocumentStoreObject)CLVI.Tag;

            List<string> item = new List<string>();
            List<object> baseItem = new List<object>();

            // Each header adds exactly one entry to both lists, which keeps the display texts and
            // the typed values aligned column by column.
            foreach (ColumnHeader col in ColumnHeaders)
            {
                switch (col.Text.ToLower())
                {
                    case "dokument navn":
                        item.Add(documentStoreObject.OriginalFilename);
                        baseItem.Add(documentStoreObject.OriginalFilename);
                        break;
                    case "dokument type":
                        var documentType = documentStoreObject.DocumentType;
                        item.Add(documentType);
                        baseItem.Add(documentType);
                        break;
                    case "beskrivelse":
                        // Only Environment.NewLine sequences become spaces, so on Windows "a\r\nb"
                        // shows as "a b" and the row stays on one line.
                        var description = "";
                        if (documentStoreObject.DocumentDescription != null)
                        {
                            description = documentStoreObject.DocumentDescription
                                .Replace(Environment.NewLine, " ");
                        }
                        item.Add(description);
                        baseItem.Add(description);
                        break;
                    case "oprettet":
                        // The display text is formatted, while the typed list keeps the DateTime
                        // itself.
                        item.Add(documentStoreObject.Status[documentStoreObject.Status.Count - 1].Documented.ToString("dd-MM-yyyy HH:mm"));
                        baseItem.Add(documentStoreObject.Status[documentStoreObject.Status.Count - 1].Documented);
                        break;
                    case "oprettet af":

                        // "?" stays when the documenting id matches no dentist in the list loaded
                        // at construction.
                        string documentedBy = "?";

                         DentistObject dentistObject = (DentistObject)dentistsDL.GetDataObjectByKey(
                             documentStoreObject.Status[documentStoreObject.Status.Count - 1].DocumentedBy.ToString());

                         if (dentistObject != null)
                             documentedBy = dentistObject.Initials;

                        item.Add(documentedBy);
                        baseItem.Add(documentedBy);
                        break;
                    case "status":
                        // An unknown status id shows as "Error" rather than the null that the
                        // one-argument overload would give.
                        item.Add("" + ResolveStatusText(documentStoreObject.Status[0].DocumentStoreStatusId, "Error"));
                        baseItem.Add("" + ResolveStatusText(documentStoreObject.Status[0].DocumentStoreStatusId, "Error"));
                        break;
                    case "status ændret":
                        if (documentStoreObject.Status[0].Decided != null)
                        {
                            item.Add(((DateTime)documentStoreObject.Status[0].Decided).ToString("dd-MM-yyyy HH:mm"));
                            baseItem.Add(((DateTime)documentStoreObject.Status[0].Decided));
                        }
                        else
                        {
                            item.Add("");
                            // A missing decision date is stored as DateTime.MinValue, so the typed
                            // column still holds a DateTime.
                            baseItem.Add(DateTime.MinValue);
                        }
                        break;
                    case "status ændret af":
                        string decidedBy = "";
                        // A missing decider, or an id with no matching dentist, leaves the cell
                        // empty rather than "?".
                        if (documentStoreObject.Status[0].DecidedBy != null)
                        {
                            DentistObject decidedByDentistObject = (DentistObject)dentistsDL.GetDataObjectByKey(
                             documentStoreObject.Status[0].DecidedBy.ToString());

                            if (decidedByDentistObject != null)
                                decidedBy = decidedByDentistObject.Initials;

                        }
                        item.Add(decidedBy);
                        baseItem.Add(decidedBy);
                        break;
                    case "sendt til digital postkasse":
                        // The digital mailbox time is read from the first status entry. When it is
                        // missing, both lists get an empty string instead of a date.
                        var status = documentStoreObject.Status[0];
                        if (status.SentToNemSMS != null)
                        {
                            var sentToNemSms = (DateTime)status.SentToNemSMS;
                            item.Add(sentToNemSms.ToString("dd-MM-yyyy HH:mm"));
                            baseItem.Add(sentToNemSms);
                        }
                        else
                        {
                            item.Add("");
                            baseItem.Add("");
                        }
                        break;
                    // Any header not listed above fills its cell with "?" in both lists.
                    default:
                        item.Add("?");
                        baseItem.Add("?");
                        break;
                }
            }
            // Both lists go to the item together, in column order.
            CLVI.Populate(item, baseItem);
            
            // The checks run in order and each one overwrites ForeColor. A privileged document
            // whose status is 2 or 3 therefore takes the status colour.
            if(documentStoreObject.Priviledged == 1)
                CLVI.ForeColor = Color.FromArgb(1, 65, 137);
            if(documentStoreObject.Status[0].DocumentStoreStatusId == 2)//Slettet
                CLVI.ForeColor = Color.FromArgb(240, 79, 0);
            if(documentStoreObject.Status[0].DocumentStoreStatusId == 3)//Fejl
                CLVI.ForeColor = Color.FromArgb(192, 192, 192);
        }

        public static string ResolveStatusText(int statusId)
        {
            return ResolveStatusText(statusId, null);
        }

        /// <summary>
        /// Ids 0 to 3 have fixed texts, and any other id returns defaultStatusText. For example, 1
        /// gives "Godkendt" and 7 gives the default.
        /// </summary>
        public static string ResolveStatusText(int statusId, string defaultStatusText)
        {
            switch (statusId)
            {
                case 0: return "Nyt";
                case 1: return "Godkendt";
                case 2: return "Slettet";
                case 3: return "Fejl";
                default: return defaultStatusText;
            }
        }
    }
}
