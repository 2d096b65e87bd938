/*
 * Fills one list row from the Acadre document response stored in the item's Tag. It produces a
 * display string and a sort value for each column header, matched by lowercased header text.
 * Category, status and caseworker come from Acadre lookups, and unknown headers show "?". When the
 * Tag is not a document response, the row is populated with empty lists.
 */
using System;
using System.Collections.Generic;

using PrireRel.ObdeRa.Acadre.PWS.V6;
using System.Windows.Forms;
using static PrireRel.Framework.Statics;
using PrireRel.Controls;

namespace PrireRel.ObdeRa.DocumentStore.UI.Acadre
{
    public class AcadreViewFormat : ListViewFormat
    {
        public AcadreViewFormat()
            : base()
        {
        }

        public override void Populate(CleverListViewItem CLVI)
        {
            DocumentResponseType1 dr = CLVI.Tag as DocumentResponseType1;

            List<string> contents = new List<string>();
            List<object> sortcontents = new List<object>();

            if (dr != null)
            {
                foreach (ColumnHeader header in this.ColumnHeaders)
                {
                    // Matching ignores case because the header text is lowercased, so "Dokument
                    // Navn" hits the first case. Every case adds exactly one entry to each list,
                    // which keeps contents and sortcontents in step with ColumnHeaders.
                    string headerText = header.Text.ToLower();
                    switch (headerText)
                    {
                        case "dokument navn":
                            contents.Add(dr.Document.DocumentTitleText);
                            sortcontents.Add(dr.Document.DocumentTitleText);
                            break;
                        case "kategori":
                            string cat = Acadre.GetDocumentCategoryDescription(dr.Document.DocumentCategoryCode);
                            contents.Add(cat);
                            sortcontents.Add(cat);
                            break;
                        case "status":
                            string status = Acadre.GetDocumentStatusDescription(dr.Document.DocumentStatusCode);
                            contents.Add(status);
                            sortcontents.Add(status);
                            break;
                        case "beskrivelse":
                            string desc = dr.Record.DescriptionText;
                            contents.Add(desc);
                            sortcontents.Add(desc);
                            break;
                        case "oprettet":
                            // A missing document date shows "-" but sorts as DateTime's default
                            // value, which puts such rows before any dated row in ascending order.
                            if (dr.Record.DocumentDateSpecified)
                            {
                                contents.Add(dr.Record.DocumentDate.ToString("dd-MM-yyyy"));
                                sortcontents.Add(dr.Record.DocumentDate);
                            }
                            else
                            {
                                contents.Add("-");
                                sortcontents.Add(new DateTime());
                            }
                            break;

                        case "sagsbehandler":
                            string caseworker = "-";
                            // If no user is found, the caseworker stays "-".
                            AcadreUser user = Acadre.GetUser(dr.Record.CaseFileManagerReference);

                            if (user != null)
                            {
                                caseworker = user.Initials;
                            }

                            contents.Add(caseworker);
                            sortcontents.Add(caseworker);
                            break;

                        case "brevdato":
                            // The display uses dd-MM-yyyy text, but the sort value is the DateTime
                            // itself because the text would order by day first, putting 02-01
                            // before 15-12.
                            string outgoingDate = dr.Record.RegistrationDate.ToString("dd-MM-yyyy");
                            contents.Add(outgoingDate);
                            sortcontents.Add(dr.Record.RegistrationDate);
                            break;

                        default:
                            contents.Add("?");
                            sortcontents.Add("?");
                            break;
                    }
                }
            }
            CLVI.Populate(contents, sortcontents);
        }
    }
}
