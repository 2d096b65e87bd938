/*
 * Builds each row as two parallel lists, shown text and sort key, with one entry per column header
 * in header order. This keeps both lists the same length as ColumnHeaders and aligned with the
 * columns, whatever headers ctrlEdoc defines. AddDate supplies both entries for the two date
 * columns.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList;

namespace PrireRel.ObdeRa.DocumentStore.UI.EDoc
{
    /// <summary>
    /// Fills a row of the eDoc list (ctrlEdoc) from a document of the eDoc service, matched on the
    /// lower-cased header text. A date the service leaves out shows "-" and sorts first.
    /// </summary>
    public class EdocViewFormat : ListViewFormat
    {
        public override void Populate(CleverListViewItem CLVI)
        {
            // Tag must hold a Document, or this cast throws InvalidCastException.
            Document doc = (Document)CLVI.Tag;
            List<string> contents = new List<string>();
            List<object> sortcontents = new List<object>();
            foreach (ColumnHeader header in this.ColumnHeaders)
            {
                // Lower-casing makes the match case-insensitive, so "Oprettet" and "OPRETTET" both
                // pick the registration date.
                switch (header.Text.ToLower())
                {
                    case "oprettet":
                        AddDate(contents, sortcontents, doc.RegistrationDateSpecified, doc.RegistrationDate);
                        break;
                    case "brevdato":
                        AddDate(contents, sortcontents, doc.DocumentDateSpecified, doc.DocumentDate);
                        break;
                    case "dokument navn":
                        contents.Add(doc.TitleText);
                        // A null text value is shown as it is but sorts as "", so the sorter never
                        // compares a null.
                        sortcontents.Add(doc.TitleText ?? "");
                        break;
                    case "sagsbehandler":
                        contents.Add(doc.CaseManager);
                        sortcontents.Add(doc.CaseManager ?? "");
                        break;
                    case "dokument type":
                        contents.Add(doc.DocumentType);
                        sortcontents.Add(doc.DocumentType ?? "");
                        break;
                    case "beskrivelse":
                        contents.Add(doc.AlternativeDescriptionText);
                        sortcontents.Add(doc.AlternativeDescriptionText ?? "");
                        break;
                    // An unknown header still adds an entry to both lists, which keeps the later
                    // columns aligned.
                    default:
                        contents.Add("");
                        sortcontents.Add("");
                        break;
                }
            }
            CLVI.Populate(contents, sortcontents);
        }

        private static void AddDate(List<string> contents, List<object> sortcontents, bool specified, DateTime date)
        {
            // The shown date is day, month and four-digit year, joined by dashes.
            contents.Add(specified ? date.ToString("dd-MM-yyyy") : "-");
            // new DateTime() is DateTime.MinValue, which is earlier than any real date, so missing
            // dates come first in an ascending sort.
            sortcontents.Add(specified ? date : new DateTime());
        }
    }
}
