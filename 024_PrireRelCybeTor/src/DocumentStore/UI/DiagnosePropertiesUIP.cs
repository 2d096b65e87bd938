using System;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;
using System.Reflection;
using log4net;
using PrireRel.General;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Properties;
using PrireRel.Framework;
using PrireRel.CybeTor.Data;
using PrireRel.Data;
using PrireRel.Controls.Interfaces;

//NCPILLS-205: M110 DKAL message details/content/properties window (UC).
namespace PrireRel.CybeTor.DocumentStore.UI
{
    /// <summary>
    /// Document Store History (entries) - properties (drilldown) window.
    /// </summary>
    public class DiagnosePropertiesUIP : ToolContextUIPBase
    {
        private ctrlDocumentStoreHistory ctrl;
        private DocumentStoreObject document;
        private CommandBase MenuItemClose;
        
        /// <summary>
        /// Represents a log4net logger.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Default constructor.
        /// </summary>
        public DiagnosePropertiesUIP()
        {
            IsDirty = false;

            FunctionID = "M110";
            FunctionName = "DOKUMENTHISTORIK";

            setModalLevel(enumWindowModal.None);
        }

        /// <summary>
        /// Method called to start/launch this specific function.
        /// </summary>
        /// <exception cref="System.NotSupportedException">
        /// If this method is called explicitly. Non-null function context data is expected.
        /// </exception>
        public override void startFunction()
        {
            // The parameterless start is rejected outright because the window has nothing to show
            // without a document; callers must use the overload that takes FunctionArguments.
            throw new NotSupportedException("M110: DocumentStoreHistory properties can not be invoked without initial arguments.");
        }

        /// <summary>
        /// Method called to start/launch this specific function, given initial function/context data.
        /// </summary>
        /// <param name="args">
        /// Data context for document properties - <see cref="PrireRel.General.DocumentStoreObject">DocumentStoreObject</see>
        /// </param>
        /// <exception cref="System.ArgumentNullException">
        /// If no DocumentStoreObject with key ''document'' was given, or it is <code>null</code> (Nothing).
        /// </exception>
        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);

            // Both a missing "document" key and a key holding null end in the same
            // ArgumentNullException, so the rest of the method can assume a non-null document.
            if (args.Contains("document"))
            {
                // The cast throws InvalidCastException rather than ArgumentNullException if the
                // key holds some other type.
                document = (DocumentStoreObject)args["document"];
                if (document == null)
                    throw new ArgumentNullException("document", "M110 expects a Document to be passed in. But it was either null or not supplied.");
            }
            else
                throw new ArgumentNullException("document", "M110 expects a Document to be passed in. But it was either null or not supplied.");

            ctrl = new ctrlDocumentStoreHistory();

            // Only a Close command is offered: the Cancel, Apply and OK items are cleared, so the
            // window is read-only from the user's point of view.
            MainControl = ctrl;
            MenuItemCancel = null;
            MenuItemApply = null;
            MenuItemOK = null;

            MenuItemClose = new CommandBase("&Luk");
            MenuItemClose.TabIndex = 12;
            MenuItemClose.Click += new EventHandler(MenuItemClose_Click);
            // Making Close the escape-key command means Esc goes through the same IsDirty check as
            // clicking Close.
            MenuItemEscapeKey = MenuItemClose;
            AddDynamicMenuItem(MenuItemClose);

            // FillData runs last, after the control and menu exist, so the control is fully set up
            // before it is populated.
            FillData(ctrl, document);
        }

        /// <summary>
        /// Event handler for MenuItemClose in toolstrip
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void MenuItemClose_Click(object sender, EventArgs e)
        {
            FunctionArguments args = new FunctionArguments();
            // The window always reports "invalidated" as false, so the caller gets no signal to
            // reload the list after closing it.
            args.Add("invalidated", false);

            if (IsDirty)
            {
                // IsDirty is cleared before asking, so answering No leaves the window open and a
                // second Close then completes without asking again.
                IsDirty = false;
                // Both branches complete with status Canceled; there is no path that reports a
                // successful or applied result.
                if (DisplayUserMessage(Resources.diagnosePropertiesUIPConfirmClose, MessageBoxButtons.YesNo) == DialogResult.Yes)
                    OnFunctionCompletion(this, new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Canceled, args));
            }
            else
                OnFunctionCompletion(this, new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Canceled, args));
        }

        /// <summary>
        /// Event method called when function UIP is activated.
        /// </summary>
        public override void OnUIPActivated()
        {
            base.OnUIPActivated();
        }

        /// <summary>
        /// Populate the presented form/controls with data.
        /// </summary>
        /// <param name="ctrlDSH">
        /// The context control for DocumentStoreHistory.
        /// </param>
        /// <param name="doc">
        /// The Document Store document to be presented.
        /// </param>
        private void FillData(ctrlDocumentStoreHistory ctrlDSH, DocumentStoreObject doc)
        {
            ctrlDSH.DocumentName = doc.OriginalFilename;
            ctrlDSH.DocumentType = doc.DocumentType;
            ctrlDSH.Description = doc.DocumentDescription;

            // Only Status[0] is read here and below, so the document must carry at least one
            // status entry or this throws; the first entry is taken as the current one.
            string documentedByInitials = DataManagerFactory.DentistDataManager.GetInitialsById(Convert.ToString(doc.Status[0].DocumentedBy));
            // For example, a document created on 5 March 2021 at 14:07 by a dentist with initials
            // "AB" shows "Oprettet 05-03-2021 14:07 af AB".
            ctrlDSH.CreateDateBy = "Oprettet " + doc.Status[0].Documented.ToString("dd-MM-yyyy HH:mm") + " af " + documentedByInitials;

            // Decided is nullable; without a decision time the status text falls back to "(ukendt
            // status)" and no status id is resolved.
            if (doc.Status[0].Decided != null)
                ctrlDSH.StatusDate = "Status pr. " + doc.Status[0].Decided.Value.ToString("dd-MM-yyyy HH:mm") + ": " + DocumentStoreViewFormat.ResolveStatusText(doc.Status[0].DocumentStoreStatusId, "n/a");
            else
                ctrlDSH.StatusDate = "(ukendt status)";

            DocumentStoreHistoryComputedManager dshcm = DataManagerFactory.DocumentStoreHistoryComputedDataManager;
            // The same document id feeds both the history query and the row format, so the rows
            // and their formatting refer to one document.
            ctrlDSH.listViewDocumentStoreHistory.Populate(dshcm.FindDocumentStoreHistoriesComputed(doc.DocumentId),
                                                                                new DocumentStoreHistoryViewFormat(doc.DocumentId));

        }

        /// <summary>
        /// Gets the size to which the control can be resized.
        /// </summary>
        public override Size MaximumSize
        {
            // The very large size effectively leaves the window's resizing unlimited in both
            // directions.
            get { return new Size(9999, 9999); }
        }
    }
}
