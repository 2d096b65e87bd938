/*
 * Opens the history view for one document. startFunction requires a non-null "document" argument,
 * creates the control, makes it the main control and then fills it. FillData copies the document's
 * name, type and description, builds the created and status lines from the document's first status
 * entry, and loads that document's computed history rows into the list view.
 * DocumentStoreHistoryViewFormat turns each row into cell texts and sort keys by matching the
 * column header text, so the cells follow whatever column order the list has.
 */
namespace PrireRel.ObdeRa.DocumentStore.UI
{
    using System;
    using System.Reflection;

    using log4net;

    using PrireRel.Controls;
    using PrireRel.General;
    using PrireRel.General.DocumentStore;
    using PrireRel.ObdeRa.Controls;
    using PrireRel.ObdeRa.Data;
    using PrireRel.ObdeRa.Framework;

    public class DocumentStoreHistoryUIP : BaseUIP
    {
        #region Controls -regie
        private CtrlDocumentStoreHistory ctrl;
        #endregion

        private DocumentStoreObject document;

        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public DocumentStoreHistoryUIP()
        {
            this.FunctionID = "M110";
            this.FunctionName = "Dokument historik";
        }

        /// <summary>
        /// This overload always throws, because the view cannot be shown without a document.
        /// </summary>
        public override void startFunction()
        {
            throw new NotSupportedException("M110: DocumentStoreHistory properties can not be invoked without initial arguments.");
        }

        public override void startFunction(PrireRel.ObdeRa.Framework.FunctionArguments args)
        {
            // A missing key and a null value raise the same ArgumentNullException. A value of the
            // wrong type fails earlier, at the cast.
            if (args.Contains("document"))
            {
                this.document = (DocumentStoreObject)args["document"];
                if (this.document == null)
                {
                    throw new ArgumentNullException("document", "M110 expects a Document to be passed in. But it was either null or not supplied.");
                }
            }
            else
            {
                throw new ArgumentNullException("document", "M110 expects a Document to be passed in. But it was either null or not supplied.");
            }

            // A new control is created on each call and assigned as MainControl before FillData
            // writes into it.
            this.ctrl = new CtrlDocumentStoreHistory();
            // Main control contains everything to be displayed
            this.MainControl = this.ctrl;

            FillData(ctrl, document);
        }

        private void FillData(CtrlDocumentStoreHistory ctrlDSH, DocumentStoreObject doc)
        {
            ctrlDSH.DocumentName = doc.OriginalFilename;
            ctrlDSH.DocumentType = doc.DocumentType;
            ctrlDSH.Description = doc.DocumentDescription;

            // Status[0] must exist, so a document with no status entries throws here. DocumentedBy
            // is turned into a string for the initials lookup.
            var Initials = ((PrireRel.ObdeRa.Person.DL.PersonDataManager)DataManagerFactory.personDataManager).GetInitialsById(
                Convert.ToString(doc.Status[0].DocumentedBy));

            ctrlDSH.CreateDateBy = "Oprettet " + doc.Status[0].Documented.ToString("dd-MM-yyyy HH:mm")
                + " af " + Initials;
            // When Decided has no value, the line shows "(ukendt status)". Otherwise it shows the
            // decision time and the resolved status text, with "n/a" passed as the fallback for an
            // unresolved id.
            if (doc.Status[0].Decided.HasValue)
                ctrlDSH.StatusDate = "Status pr. " + doc.Status[0].Decided.Value.ToString("dd-MM-yyyy HH:mm")
                    + ": " + DocumentStoreViewFormat.ResolveStatusText(doc.Status[0].DocumentStoreStatusId, "n/a");
            else
                ctrlDSH.StatusDate = "(ukendt status)";

            DocumentStoreHistoryComputedManager mgr = DataManagerFactory.documentStoreHistoryComputedManager;
            // History rows are fetched by document id, and each row is formatted through the view
            // format as the list view builds its items.
            ctrlDSH.listViewDocumentStoreHistory.Populate(
                mgr.FindDocumentStoreHistoriesComputed(
                    doc.DocumentId),
                    new DocumentStoreHistoryViewFormat(doc.DocumentId));
        }
    }

    public class DocumentStoreHistoryViewFormat : ListViewFormat
    {

        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        private int documentId;

        /// <summary>
        /// Constructor to accept document id
        /// </summary>
        /// <param name="documentId"></param>
        public DocumentStoreHistoryViewFormat(int documentId)
        {
            this.documentId = documentId;
        }
        /// <summary>
        /// Populations only needed if we have
        /// a particular application-requirement
        /// </summary>
        public override void Populate(CleverListViewItem CLVI)
        {
            // Each item's Tag is expected to hold a computed history object, and a different type
            // fails this cast.
            DocumentStoreHistoryComputedObject dsh =
                (DocumentStoreHistoryComputedObject)CLVI.Tag;
            System.Collections.Generic.List<string> Texts = new System.Collections.Generic.List<string>();
            System.Collections.Generic.List<object> SortKeys =new System.Collections.Generic.List<object>();

            foreach (System.Windows.Forms.ColumnHeader ch in this.ColumnHeaders)
            {
                // Matching is on the lower-cased header text, so it does not depend on column
                // position and keeps working when the user reorders the columns. An unknown header
                // gets "?" in both lists, which keeps one text and one sort key for every column.
                switch (ch.Text.ToLower())
                {
                    case "status":
                        Texts.Add(dsh.StatusDescription);
                        SortKeys.Add(dsh.StatusDescription);
                        break;
                    case "dato":
                        Texts.Add(dsh.Documented.ToString("dd-MM-yyy HH:mm"));
                        // The sort key is the DateTime itself, so the date column sorts
                        // chronologically rather than by its day-first text.
                        SortKeys.Add(dsh.Documented);
                        break;
                    case "udførende":
                        Texts.Add(dsh.DocumentedByInitials);
                        SortKeys.Add(dsh.DocumentedByInitials);
                        break;
                    case "modtager":
                        Texts.Add(dsh.Recipient);
                        SortKeys.Add(dsh.Recipient);
                        break;
                    case "afsender":
                        Texts.Add(dsh.Sender);
                        SortKeys.Add(dsh.Sender);
                        break;
                    default:
                        Texts.Add("?"); SortKeys.Add("?");
                        break;
                }
            }

            CLVI.Populate(Texts, SortKeys);
        }
    }
}
