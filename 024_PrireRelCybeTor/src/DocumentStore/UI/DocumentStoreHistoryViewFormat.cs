using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Reflection;
using log4net;
using PrireRel.Data;
using PrireRel.Controls;
using PrireRel.General;
using PrireRel.General.DocumentStore;
using PrireRel.CybeTor.Data;


//NCPILLS-205: M110 DKAL message content/details/properties extensions (ListViewFormat).
namespace PrireRel.CybeTor.DocumentStore.UI
{
    /// <summary>
    /// List view format for the Document Store History ListView (control).
    /// </summary>
    public class DocumentStoreHistoryViewFormat : ListViewFormat
    {
        private int documentId;

        /// <summary>
        /// Represents a log4net logger.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Default constructor.
        /// </summary>
        /// <param name="documentId">
        /// The Document Store document ID to indentify the entries.
        /// </param>
        public DocumentStoreHistoryViewFormat(int documentId)
        {
            this.documentId = documentId;
        }

        /// <summary>
        /// Populate the list of items in the control (ListView).
        /// </summary>
        /// <param name="CLVI">
        /// The cleavely marked listview item (interface for 'ListView' derivatives.
        /// </param>
        public override void Populate(CleverListViewItem CLVI)
        {
            // Each list item's Tag must hold a DocumentStoreHistoryComputedObject, otherwise the
            // cast throws.
            DocumentStoreHistoryComputedObject dh = (DocumentStoreHistoryComputedObject)CLVI.Tag;
            List<string> itemData = new List<string>();
            List<object> tagData = new List<object>();

            // Cells are produced in column order, and each column adds exactly one display value
            // and one tag value, so the two lists stay aligned with the columns.
            foreach (ColumnHeader column in ColumnHeaders)
            {
                // Columns are matched on their lowercased header text, so renaming or translating
                // a header sends that column to the "?" default.
                switch (column.Text.ToLower())
                {
                    case "status":
                        itemData.Add(dh.StatusDescription);
                        tagData.Add(dh.StatusDescription);
                        break;
                    case "dato":
                        // The pattern "yyy" prints the year with at least three digits, which for
                        // current years is the same as four, e.g. 05-03-2021 14:07.
                        itemData.Add(dh.Documented.ToString("dd-MM-yyy HH:mm"));
                        // The tag keeps the DateTime itself rather than the text, presumably so
                        // the list can work with the date value instead of the formatted string.
                        tagData.Add(dh.Documented);
                        break;
                    case "udførende":
                        itemData.Add(dh.DocumentedByInitials);
                        tagData.Add(dh.DocumentedByInitials);
                        break;
                    case "modtager":
                        itemData.Add(dh.Recipient);
                        tagData.Add(dh.Recipient);
                        break;
                    case "afsender":
                        itemData.Add(dh.Sender);
                        tagData.Add(dh.Sender);
                        break;
                    default:
                        itemData.Add("?");
                        tagData.Add("?");
                        break;
                }
            }
            CLVI.Populate(itemData, tagData);
        }
    }
}
