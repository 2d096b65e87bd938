/*
 * Runs the patient document store screen. It loads one patient's stored documents into a list,
 * then turns each user action on that list into calls on the document store data manager or a
 * WebDav client, or into launches of other functions. startFunction must run first: it creates the
 * control, wires its events in Init, requires a patient in the arguments and loads the filtered
 * list, and every handler later reads the selection and patient it set up. Delete, recover,
 * approve and protect append a new status record instead of editing the old one, then clear the
 * data manager's caches and refresh the list. Files enter the store through a dialog, as dropped
 * files or folders, or as dropped file streams, and leave it by opening, dragging out or sending
 * to digital post.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Linq.Expressions;
using System.Reflection;
using System.Windows.Forms;

using log4net;

using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.General.DocumentStore;
using PrireRel.Interfaces;
using PrireRel.NemSMS.DL;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using Statics = PrireRel.Framework.Statics;

namespace PrireRel.CybeTor.DocumentStore.UI
{
    /// <summary>
    /// Screen controller bound to a patient context. Every handler depends on ctrl, which exists
    /// only after startFunction, so none of them may be reached before that call.
    /// </summary>
    public class DocumentStoreUIP : PatientContextUIPBase
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// The document store control. It is created anew in startFunction, and Init subscribes to
        /// its events right after, so it is null until then.
        /// </summary>
        ctrlDocumentStore ctrl;
        private IPatient _patient;
        /// <summary>
        /// Dentist list loaded once in Init and searched by the current user's id whenever a
        /// document is created.
        /// </summary>
        DataList dentistsDL;
        /// <summary>
        /// Kept as a field so ctrl_ShowDeletedFiles adds and removes this same filter instance when
        /// the checkbox is toggled.
        /// </summary>
        DocumentStoreCurrentStatusNotValueFilter WebDavDeletedFilesFilter;
        /// <summary>
        /// Data managers taken from the factory when the object is built; all status writes and
        /// cache resets go through dsdm.
        /// </summary>
        DocumentStoreManager dsdm = DataManagerFactory.DocumentStoreDataManager;
        ServerLogManager slm = DataManagerFactory.ServerLogDataManager;

        /// <summary>
        /// Constructor
        /// </summary>
        public DocumentStoreUIP()
        {

            // Marks this screen as needing a patient; startFunction enforces that by throwing when
            // no patient object is passed.
            this.setWrappingContext(enumUIPContext.Patient);
            FunctionID = "M100";
            FunctionName = "DOKUMENTSKAB";
        }

        public override void startFunction()
        {
            // Calls the overload with null arguments, which always ends in
            // UnableToStartUIPException because the patient check finds no arguments.
            startFunction(null);
        }

        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            // Opens the upload dialog with the given path prefilled, so the user still confirms or
            // cancels before anything is stored.
            if (args.Contains("filename"))
            {
                CreateDocumentStoreDocument((string)args["filename"]);
            }
        }

        #region Private

        /// <summary>
        /// Must run after ctrl is created and before the user can act, because it attaches every
        /// control event to the handlers below.
        /// </summary>
        private void Init()
        {
            ctrl.OpenDocumentStore += new EventHandler(ctrl_OpenDocumentStore);
            ctrl.CreateDocumentStore += new EventHandler(ctrl_CreateDocumentStore);
            ctrl.DragDropCreateDocumentStore += Ctrl_DragDropCreateDocumentStore;
            ctrl.DragDropDocumentFromDocumentStore += Ctrl_DragDropDocumentFromDocumentStore;
            ctrl.OpenDocumentStoreClick += new EventHandler(ctrl_OpenDocumentStoreClick);
            ctrl.ApproveDocumentStore += new EventHandler(ctrl_ApproveDocumentStore);
            ctrl.EditDocumentStore += new EventHandler(ctrl_EditDocumentStore);
            ctrl.HideDocumentStore += new EventHandler(ctrl_HideDocumentStore);
            ctrl.RecoverDocumentStore += new EventHandler(ctrl_RecoverDocumentStore);
            ctrl.DeleteDocumentStore += new EventHandler(ctrl_DeleteDocumentStore);
            ctrl.ShowDeletedFiles += new EventHandler(ctrl_ShowDeletedFiles);
            ctrl.ReplyToMessage += new EventHandler<ReplyToDKALIncomingEventArgs>(ctrl_ReplyToMessage);
            ctrl.ShowDocumentStoreHistory += Ctrl_ShowDocumentStoreHistory;
            dentistsDL = DataManagerFactory.DentistDataManager.GetDataList();
            ctrl.menuItemSendToNemSMS.Click += MenuItemSendToNemSMS_Click;
            ctrl.menuItemCreateMailboxDocument.Click += MenuItemCreateMailboxDocument_Click;
            // Both digital-post menu items are shown only when the global keyword setting
            // enableNemSMS is positive.
            ctrl.menuItemSendToNemSMS.Visible = DataManagerFactory.KeywordDataManager.IsPositive("GlobalSettings", "enableNemSMS");
            ctrl.menuItemCreateMailboxDocument.Visible = ctrl.menuItemSendToNemSMS.Visible;
        }

        private void Ctrl_DragDropCreateDocumentStore(object sender, DragEventArgs e)
        {
            // Plain file drops may hold files and folders; each path is walked by
            // CreateDocumentStoreDocumentFromFileOrDirectory.
            if (e.Data.GetDataPresent(DataFormats.FileDrop, false))
            {
                string[] paths = ((string[])e.Data.GetData(DataFormats.FileDrop));

                foreach (var path in paths)
                {
                    // Handle is a directory
                    CreateDocumentStoreDocumentFromFileOrDirectory(path);
                }
            }
            else if (e.Data.GetDataPresent("FileGroupDescriptor")) // from Outlook
            {
                // In this format the file names and contents arrive as two parallel arrays, read
                // here by the same index.
                OutlookDataObject outlookFiles = new OutlookDataObject(e.Data);
                string[] filenames = (string[])outlookFiles.GetData("FileGroupDescriptor");
                MemoryStream[] filestreams = (MemoryStream[])outlookFiles.GetData("FileContents");

                // Each stream is matched to the name at the same position, so the loop assumes
                // both arrays hold the same number of entries.
                for (int fileIndex = 0; fileIndex < filenames.Length; fileIndex++)
                {
                    CreateDocumentStoreDocumentFromStream(filestreams[fileIndex], filenames[fileIndex]);
                }
            }
        }

        /// <summary>
        /// Writes an in-memory file to disk so the path-based upload can read it. A unique temp
        /// folder lets the file keep its own name without clashing with other files.
        /// </summary>
        private void CreateDocumentStoreDocumentFromStream(MemoryStream filestream, string filename)
        {
            string tempdir = FileHelper.CreateUniqueTempFolder("PrireRel");
            string filepath = Path.Combine(tempdir, filename);

            using (FileStream fs = File.Create(filepath))
            {
                filestream.WriteTo(fs);
            }

            // The upload runs before the delete, so the temp copy exists for the whole upload.
            CreateDocumentStoreDocumentDragDrop(filepath);

            // Removes the temp folder and its file recursively once the upload has returned.
            Directory.Delete(tempdir, true);
        }

        /// <summary>
        /// Walks a dropped folder depth first, subfolders before files. For a folder A holding
        /// subfolder B and a file x.txt, B's files are stored before x.txt. A path that is not an
        /// existing directory is uploaded as a file.
        /// </summary>
        private void CreateDocumentStoreDocumentFromFileOrDirectory(string fileOrDirectoryName)
        {
            if (Directory.Exists(fileOrDirectoryName))
            {
                foreach (string subfileOrDirectoryName in Directory.GetDirectories(fileOrDirectoryName))
                {
                    CreateDocumentStoreDocumentFromFileOrDirectory(subfileOrDirectoryName);
                }

                foreach (string subfileOrDirectoryName in Directory.GetFiles(fileOrDirectoryName))
                {
                    CreateDocumentStoreDocumentFromFileOrDirectory(subfileOrDirectoryName);
                }
                return;
            }
            else
            {
                // Paths that are not existing directories, including missing ones, are passed to
                // the upload unchanged.
                CreateDocumentStoreDocumentDragDrop(fileOrDirectoryName);
            }
        }


        /// <summary>
        /// Drags selected documents out as real files. Each document is downloaded, copied under
        /// its original filename and offered to the drop target as a file list with copy effect.
        /// </summary>
        private void Ctrl_DragDropDocumentFromDocumentStore(object sender, ItemDragEventArgs e)
        {
            WebDav dav = new WebDav(dsdm, DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("WebDavURL"), DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("WebDavProtectedURL"), DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("Domain"), slm, true);
            var FileDropList = new StringCollection();
            var filepathDocumentNameDictionary = new Dictionary<string, string>();
            ctrlDocumentStore sourceControl = (ctrlDocumentStore)sender;

            foreach (DocumentStoreObject item in sourceControl.cleverListView1.SelectedDataObjects)
            {
                // Deleted and protected documents are left out of the drag, so selecting only such
                // documents starts a drag with an empty file list.
                if (item.StatusObject.DocumentStoreStatusId != DocumentStoreStatusObject.STATUSID_DELETED && item.StatusObject.DocumentStoreStatusId != DocumentStoreStatusObject.STATUSID_PROTECTED)
                    filepathDocumentNameDictionary.Add(dav.DownloadFileToTempDir(item), item.OriginalFilename);
            }

            foreach (var pair in filepathDocumentNameDictionary)
            {
                // Each copy is named after the document's original filename in its own unique
                // temp folder, so selected documents sharing an original filename stay separate
                // files in the drop list.
                string tempFilePath = Path.Combine(FileHelper.CreateUniqueTempFolder("PrireRel"), pair.Value);
                // Any file with the same name in the folder is removed first, so the copy cannot
                // fail on an existing target.
                if (File.Exists(tempFilePath))
                    File.Delete(tempFilePath);
                File.Copy(pair.Key, tempFilePath);
                FileDropList.Add(tempFilePath);
            }

            System.Windows.Forms.DataObject obj = new System.Windows.Forms.DataObject();
            obj.SetFileDropList(FileDropList);
            // Blocks until the drop finishes or is cancelled. The temp copies are not removed
            // here.
            sourceControl.cleverListView1.DoDragDrop(obj, DragDropEffects.Copy);
        }

        void ctrl_ReplyToMessage(object sender, ReplyToDKALIncomingEventArgs e)
        {
            // The message is fetched before the patient check, so an exception from that lookup
            // surfaces ahead of the missing-patient error.
            DKALIncomingMessageDataObject msg = (DKALIncomingMessageDataObject)DataManagerFactory.DKALIncomingMessageDataManager.GetObjectByID(e.MessagePickupId);
            if (_patient == null)
            {
                throw new ApplicationException("Kan ikke sende besked uden patient");
            }

            FunctionArguments args = new FunctionArguments();
            args.Add("patientObject", this._patient);
            args.Add("replyToMessage", msg);

            // Launches function M1110 with the patient and the message to answer under the keys
            // patientObject and replyToMessage.
            LaunchFunctionEventAgrs eventArgs = new LaunchFunctionEventAgrs("M1110", args);
            base.OnFunctionLaunchRequest(this, eventArgs);
        }

        void Ctrl_ShowDocumentStoreHistory(object sender, EventArgs e)
        {
            ShowHistoryOfSelectedDocument();
        }

        /// <summary>
        /// Opens one history view per selected document, but only for 1 to 10 selections. Selecting
        /// 12 documents opens nothing and gives no message.
        /// </summary>
        private void ShowHistoryOfSelectedDocument()
        {
            if (ctrl.cleverListView1.SelectedItems.Count > 0 && ctrl.cleverListView1.SelectedItems.Count <= 10)
            {
                foreach (DocumentStoreObject item in ctrl.cleverListView1.SelectedDataObjects.OfType<DocumentStoreObject>())
                {
                    var args = new FunctionArguments();
                    args["document"] = item;

                    var evargs = new LaunchFunctionEventAgrs("M110", args);
                    // Each document gets its own M110 launch with the document under the key
                    // document.
                    OnFunctionLaunchRequest(this, evargs);
                }

            }
        }

        /// <summary>
        /// Creates a document through the upload dialog and sends only that new document to digital
        /// post. A cancelled or failed upload returns null, and nothing is sent.
        /// </summary>
        private void MenuItemCreateMailboxDocument_Click(object sender, EventArgs e)
        {
            DocumentStoreObject document = CreateDocumentStoreDocument();
            if (document != null)
            {
                SendWebDavDocumentsToNemSMS(new DocumentStoreObject[] { document });
            }
        }

        /// <summary>
        /// Sends the selected documents to digital post and asks once for confirmation if any of
        /// them was sent before.
        /// </summary>
        private void MenuItemSendToNemSMS_Click(object sender, EventArgs e)
        {
            bool showMessageBox = true;

            var selectedDocuments = ctrl.cleverListView1.SelectedDataObjects.OfType<DocumentStoreObject>();
            foreach (var document in selectedDocuments)
            {
                // Status[0] is treated as the latest status; a non-null SentToNemSMS there marks
                // an earlier send.
                if (document.Status[0].SentToNemSMS != null)
                {
                    // The wording depends on how many documents are selected, not on how many were
                    // sent before. With three selected and one sent earlier, it reads "Et eller
                    // flere af de valgte dokumenter".
                    showMessageBox = MessageBox.Show(
                         (selectedDocuments.Count() > 1 ? "Et eller flere af de valgte dokumenter" : "Dokumentet") + " er tidligere sendt til digital post.\nØnsker du at gensende?",
                         "Bekræft genudsendelse",
                         MessageBoxButtons.YesNo,
                         MessageBoxIcon.Question,
                         MessageBoxDefaultButton.Button1) == DialogResult.Yes;
                    // One confirmation covers the whole selection, so the loop stops at the first
                    // document already sent.
                    break;
                }
            }

            if (showMessageBox)
            {
                // A "No" answer sends nothing, not even the documents that were never sent. With
                // no selection, an empty sequence is passed on.
                SendWebDavDocumentsToNemSMS(selectedDocuments);
            }
        }
        private void SendWebDavDocumentsToNemSMS(IEnumerable<DocumentStoreObject> documents)
        {
            // Sends through the shared helper, with this screen and the current patient.
            DocumentStoreHelper.SendWebDavDocumentsToNemSMS(documents, this, _patient);
        }

        #endregion

        /// <summary>
        /// Startup order matters: the base starts first, then the control is created and wired,
        /// then the patient is required, and only then is the list built.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);

            ctrl = new ctrlDocumentStore();
            this.MainControl = ctrl;
            Init();

            // The patient must come in under the key patientObject. Without it, startup stops with
            // UnableToStartUIPException after the control has been created.
            if (args != null && args.Contains("patientObject"))
            {
                _patient = (IPatient)args["patientObject"];
                this.PatientObject = _patient;
            }
            else
            {
                throw new UnableToStartUIPException("Patient Object Missing from arguments");
            }
            WebDavDeletedFilesFilter = new DocumentStoreCurrentStatusNotValueFilter(DocumentStoreStatusObject.STATUSID_DELETED);
            DataFilterList fl = new DataFilterList();
            // The list always shows only documents whose entityId matches this patient.
            fl.Add(new SingleFieldFilter("entityId", PatientObject.EntityId));

            // Users without the LORVAFENDentist role also get priviledged = 0, so privileged
            // documents are hidden from them in the list.
            if (!Statics.TMCUser.Roles.Contains("LORVAFENDentist"))
            {
                fl.Add(new SingleFieldFilter("priviledged", 0));
            }

            // The checkbox is read here as the control is first built, so the deleted filter is
            // added unless the control starts with it checked.
            if (!ctrl.checkBoxShowDeletedFiles.Checked)
            {
                fl.Add(WebDavDeletedFilesFilter);
            }

            ctrl.cleverListView1.ListViewFormat = new DocumentStoreViewFormat();
            // Column configuration is loaded after the view format is set, and the data list is
            // assigned after both.
            ctrl.cleverListView1.LoadColumnConfig();
            ctrl.cleverListView1.DataList = dsdm.GetDataList(fl);

            ctrl.cleverListView1.KeyDown += cleverListView1_KeyDown;

            // When digital post is enabled, the column "Sendt til digital postkasse" is set to 130
            // wide. The header text is matched ignoring case.
            if (DataManagerFactory.KeywordDataManager.IsPositive("GlobalSettings", "enableNemSMS"))
            {
                foreach (ColumnHeader columnHeader in ctrl.cleverListView1.ListViewFormat.ColumnHeaders)
                {
                    if (columnHeader.Text.Equals("Sendt til digital postkasse", StringComparison.CurrentCultureIgnoreCase))
                    {
                        columnHeader.Width = 130;
                    }
                }
            }

            // Menu items
            base.MenuItemPrint.Click += new EventHandler(buttonPrint_Click);
            // Create, Delete and Save on the shared menu are disabled; this screen uses its own
            // control actions for those instead.
            base.MenuItemCreate.Enabled = false;
            base.MenuItemDelete.Enabled = false;
            base.MenuItemSave.Enabled = false;
        }

        /// <summary>
        /// Enter opens the selection and Alt+Enter shows its history. Ctrl+Enter does nothing and
        /// is left unhandled, so it passes on to other handlers.
        /// </summary>
        private void cleverListView1_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                if (e.Alt)
                {
                    ShowHistoryOfSelectedDocument();
                    e.Handled = true;
                }
                else if (e.Control)
                {
                }
                else
                {
                    OpenDocument();
                    e.Handled = true;
                }
            }
        }

        private void ctrl_CreateDocumentStore(object sender, EventArgs e)
        {
            CreateDocumentStoreDocument();
        }


        /// <summary>
        /// Shows the UploadFile dialog, prefilled with filename when it is not empty. Returns the
        /// created document, or null on cancel or failure; a failure is logged as a warning and
        /// shown to the user.
        /// </summary>
        private DocumentStoreObject CreateDocumentStoreDocument(string filename = "")
        {
            UploadFile UF = new UploadFile();
            if (!String.IsNullOrEmpty(filename))
            {
                UF.textBoxLocalFilePath.Text = filename;
            }
            if (UF.ShowDialog() == DialogResult.OK)
            {
                // The uploading dentist is found by the current user's id as a string key in the
                // list loaded in Init.
                DentistObject dentist = (DentistObject)dentistsDL.GetDataObjectByKey(Statics.TMCUser.UserId.ToString());
                DocumentStoreHelper DSH = new DocumentStoreHelper(_patient);
                // Type, description and the privileged flag all come from the dialog fields the
                // user filled in.
                var result = DSH.CreateDocumentStoreDocument(UF.textBoxLocalFilePath.Text, UF.richTextBoxDescription.Text, UF.comboBoxDocumentType.Text, dentist, UF.checkBoxPriviledged.Checked);
                if (result.Success)
                {
                    return result.Document;
                }
                else
                {
                    log.Warn(result.Msg);
                    MessageBox.Show(result.Msg);
                }
            }
            return null;
        }

        /// <summary>
        /// Used for drops: there is no dialog, the description and type are empty, the document is
        /// never marked privileged, and the helper's result is ignored, so failures are not
        /// reported here.
        /// </summary>
        private void CreateDocumentStoreDocumentDragDrop(string filePath)
        {
            DentistObject dentist = (DentistObject)dentistsDL.GetDataObjectByKey(Statics.TMCUser.UserId.ToString());
            DocumentStoreHelper DSH = new DocumentStoreHelper(_patient);
            DSH.CreateDocumentStoreDocument(filePath, String.Empty, String.Empty, dentist, false);
        }

        private void ctrl_OpenDocumentStore(object sender, EventArgs e)
        {
            ctrl_OpenDocumentStoreClick(sender, e);
        }

        private void ctrl_OpenDocumentStoreClick(object sender, EventArgs e)
        {
            OpenDocument();
        }

        /// <summary>
        /// Downloads and opens each selected document. One failing document only shows its own
        /// message and the rest are still opened; only a failure to create the WebDav client stops
        /// them all.
        /// </summary>
        private void OpenDocument()
        {
            if (ctrl.cleverListView1.SelectedDataObjects.Count == 0)
            {
                return;
            }
            string exceptionMsg = "";

            try
            {
                WebDav dav = new WebDav(dsdm, DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("WebDavURL"), DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("WebDavProtectedURL"), DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("Domain"), slm, true);

                foreach (DocumentStoreObject item in ctrl.cleverListView1.SelectedDataObjects)
                {
                    try     //Vi vil gerne pr element kunne fejle sådan at man kunne åbne f.eks. 5 filer mage at én fejl.
                    {
                        DocumentStoreStatusObject statusObject = item.Status[0];  //Get latest status
                        // A null return means the download succeeded; any other value is an error
                        // text shown to the user.
                        exceptionMsg = dav.DownloadFileToLocalHost(item);

                        if (exceptionMsg != null)
                        {
                            MessageBox.Show("Dokumentet '" + item.OriginalFilename + "' kunne ikke åbnes. Følgende fejl blev fundet: " + exceptionMsg);
                        }
                        else if (statusObject.DocumentStoreStatusId == DocumentStoreStatusObject.STATUSID_DELETED)
                        {
                            MessageBox.Show("Advarsel: Det valgte dokumentet '" + item.OriginalFilename + "' er markeret som slettet.");
                        }
                    }
                    catch (Exception)
                    {
                        MessageBox.Show("Filen '" + item.OriginalFilename + "' kunne ikke åbnes.");
                    }
                }

            }
            catch (Exception ex)
            {
                log.Error("webdav open file", ex);
                MessageBox.Show("Der kunne ikke oprettes forbindelse til WebDav serveren. System fejl: " + ex.Message);
            }
        }

        /// <summary>
        /// After a confirmation, writes an approval for each selected document's latest status, but
        /// only when the user has the LORVAFENDentist role; other users change nothing.
        /// </summary>
        private void ctrl_ApproveDocumentStore(object sender, EventArgs e)
        {
            if (ctrl.cleverListView1.SelectedDataObjects.Count == 0)
            {
                return;
            }
            ArrayList changedObjectArray = new ArrayList();

            if (MessageBox.Show("Er du sikker på at du vil beskytte dokumentet?", "Sletning?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) == DialogResult.Yes)
            {
                foreach (DocumentStoreObject item in ctrl.cleverListView1.SelectedDataObjects)
                {
                    if (Statics.TMCUser.Roles.Contains("LORVAFENDentist"))
                    {
                        dsdm.ApproveDocumentStatus(item.Status[0], Statics.TMCUser.UserId);
                        changedObjectArray.Add(item);
                    }
                }
            }

            // Runs whether or not the user confirmed, so the caches are cleared and the list
            // refreshed even when nothing changed.
            dsdm.ClearCriteriaCache();
            dsdm.ResetCacheTimeStamp((DocumentStoreObject[])changedObjectArray.ToArray(typeof(DocumentStoreObject)));
            ctrl.cleverListView1.DataList.Refresh();
        }

        private void ctrl_EditDocumentStore(object sender, EventArgs e)
        {
            if (ctrl.cleverListView1.SelectedDataObjects.Count == 0)
            {
                return;
            }
            // With one document selected, the dialog is prefilled with its type and description.
            // With several selected it starts empty, and the values entered are applied to each of
            // them.
            EditFile EF = null;
            if (ctrl.cleverListView1.SelectedDataObjects.Count == 1)
            {
                DocumentStoreObject ds = (DocumentStoreObject)ctrl.cleverListView1.SelectedDataObjects[0];
                EF = new EditFile(ds.DocumentType, ds.DocumentDescription);
            }
            else
            {
                EF = new EditFile("", "");
            }
            ArrayList changedObjectArray = new ArrayList();
            if (EF.ShowDialog() == DialogResult.OK)
            {
                foreach (DocumentStoreObject item in ctrl.cleverListView1.SelectedDataObjects)
                {
                    DocumentStoreStatusObject statusObject = item.Status[0];

                    item.ContentType = "Not Implemented";

                    // An empty field is stored as a single space instead of an empty string. With
                    // several documents selected, leaving a field empty replaces each one's value
                    // with a space.
                    if (EF.comboBoxDocumentType.Text != "")
                    {
                        item.DocumentType = EF.comboBoxDocumentType.Text;
                    }
                    else
                    {
                        item.DocumentType = " ";
                    }

                    if (EF.richTextBoxDescription.Text != "")
                    {
                        item.DocumentDescription = EF.richTextBoxDescription.Text;
                    }
                    else
                    {
                        item.DocumentDescription = " ";
                    }

                    // Each document is saved on its own as the loop goes.
                    dsdm.Update(item);
                }
            }
        }

        /// <summary>
        /// Protects each selected document on the WebDav server, then marks it privileged and
        /// records a new status. Protected documents are then hidden from users without the dentist
        /// role by the list filter.
        /// </summary>
        private void ctrl_HideDocumentStore(object sender, EventArgs e)
        {
            if (ctrl.cleverListView1.SelectedDataObjects.Count == 0)
            {
                return;
            }
            ArrayList changedObjectArray = new ArrayList();

            WebDav dav = new WebDav(dsdm, DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("WebDavURL"), DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("WebDavProtectedURL"), DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("Domain"), slm, true);
            try
            {
                foreach (DocumentStoreObject item in ctrl.cleverListView1.SelectedDataObjects)
                {
                    // Only a document the server reports as protected is changed in the store; for
                    // one that is not, the user gets a message and the loop moves on.
                    if (dav.ProtectFile(item.UniqueFilename))
                    {
                        DocumentStoreStatusObject statusObject = item.Status[0];
                        DocumentStoreStatusObject newStatusObject = new DocumentStoreStatusObject();

                        item.Priviledged = 1;
                        // The new status copies the current status id, so the document's state
                        // stays the same while a new status record is added under the current
                        // user.
                        newStatusObject.DocumentStoreStatusId = statusObject.DocumentStoreStatusId;
                        newStatusObject.Documented = statusObject.Documented;
                        newStatusObject.DocumentedBy = statusObject.DocumentedBy;
                        newStatusObject.DocumentId = statusObject.DocumentId;

                        changedObjectArray.Add(item);
                        dsdm.Update(item);
                        dsdm.AddDocumentStoreStatus(newStatusObject, Statics.TMCUser.UserId);
                    }
                    else
                    {
                        MessageBox.Show("Dokumentet '" + item.OriginalFilename + "' kunne ikke åbnes.");
                    }
                }
                // Reached only when the whole loop completes. An exception on any item skips the
                // remaining items, the cache reset and the refresh, and the user is told about
                // missing rights.
                dsdm.ClearCriteriaCache();
                dsdm.ResetCacheTimeStamp((DocumentStoreObject[])changedObjectArray.ToArray(typeof(DocumentStoreObject)));
                ctrl.cleverListView1.DataList.Refresh();
            }
            catch
            {
                MessageBox.Show("Dokumentet kunne ikke beskyttes. Du har muligvis ikke de rigtige rettigheder.");
            }
        }


        /// <summary>
        /// Restores deleted documents by appending a new status built from the latest one; other
        /// documents are skipped and left out of the cache reset.
        /// </summary>
        private void ctrl_RecoverDocumentStore(object sender, EventArgs e)
        {
            if (ctrl.cleverListView1.SelectedDataObjects.Count == 0)
            {
                return;
            }
            ArrayList changedObjectArray = new ArrayList();

            foreach (DocumentStoreObject item in ctrl.cleverListView1.SelectedDataObjects)
            {
                DocumentStoreStatusObject statusObject = item.Status[0];
                DocumentStoreStatusObject newStatusObject = new DocumentStoreStatusObject();

                // Only deleted documents get a new status id: approved when a dentist recovers
                // them, current otherwise. Documents in any other state are skipped.
                if (statusObject.DocumentStoreStatusId == DocumentStoreStatusObject.STATUSID_DELETED)
                {
                    if (Statics.TMCUser.Roles.Contains("LORVAFENDentist"))
                    {
                        newStatusObject.DocumentStoreStatusId = DocumentStoreStatusObject.STATUSID_APPROVED;
                    }
                    else
                    {
                        newStatusObject.DocumentStoreStatusId = DocumentStoreStatusObject.STATUSID_CURRENT;
                    }
                }
                else
                {
                    continue;
                }

                // The new status keeps the document link and the documented fields of the status
                // it replaces; only the status id changes.
                newStatusObject.Documented = statusObject.Documented;
                newStatusObject.DocumentedBy = statusObject.DocumentedBy;
                newStatusObject.DocumentId = statusObject.DocumentId;

                changedObjectArray.Add(item);
                dsdm.AddDocumentStoreStatus(newStatusObject, Statics.TMCUser.UserId);
            }

            // Clears the caches and refreshes the list once after the loop, for the recovered
            // documents only.
            dsdm.ClearCriteriaCache();
            dsdm.ResetCacheTimeStamp((DocumentStoreObject[])changedObjectArray.ToArray(typeof(DocumentStoreObject)));
            ctrl.cleverListView1.DataList.Refresh();
        }

        /// <summary>
        /// Deletes in the store only by appending a deleted status; the file is not touched.
        /// Documents already deleted are skipped, so running it twice adds no second status.
        /// </summary>
        private void ctrl_DeleteDocumentStore(object sender, EventArgs e)
        {
            if (ctrl.cleverListView1.SelectedDataObjects.Count == 0)
            {
                return;
            }
            ArrayList changedObjectArray = new ArrayList();

            foreach (DocumentStoreObject item in ctrl.cleverListView1.SelectedDataObjects)
            {
                DocumentStoreStatusObject statusObject = item.Status[0];
                DocumentStoreStatusObject newStatusObject = new DocumentStoreStatusObject();

                if (statusObject.DocumentStoreStatusId != DocumentStoreStatusObject.STATUSID_DELETED)
                {
                    newStatusObject.DocumentStoreStatusId = DocumentStoreStatusObject.STATUSID_DELETED;
                    newStatusObject.Documented = statusObject.Documented;
                    newStatusObject.DocumentedBy = statusObject.DocumentedBy;
                    newStatusObject.DocumentId = statusObject.DocumentId;

                    changedObjectArray.Add(item);

                    dsdm.AddDocumentStoreStatus(newStatusObject, Statics.TMCUser.UserId);
                }
            }

            // After the refresh, deleted documents leave the list unless deleted files are being
            // shown.
            dsdm.ClearCriteriaCache();
            dsdm.ResetCacheTimeStamp((DocumentStoreObject[])changedObjectArray.ToArray(typeof(DocumentStoreObject)));
            ctrl.cleverListView1.DataList.Refresh();
        }

        /// <summary>
        /// Toggles the deleted-document filter on the live data list. Checked removes it so deleted
        /// documents show; unchecked adds the same instance back.
        /// </summary>
        private void ctrl_ShowDeletedFiles(object sender, EventArgs e)
        {
            if (ctrl.checkBoxShowDeletedFiles.Checked)
            {
                ctrl.cleverListView1.DataList.Filters.Remove(WebDavDeletedFilesFilter);
            }
            else
            {
                ctrl.cleverListView1.DataList.Filters.Add(WebDavDeletedFilesFilter);
            }
            ctrl.cleverListView1.DataList.Refresh();
        }

        private void buttonPrint_Click(object sender, EventArgs e)
        {
            // The wrapper window can be null, and then printing is skipped without a message.
            Form w = WrapperWindow;
            if (w != null)
            {
                PrintTools.PrintForm(w, Framework.Statics.StyleSheetFileName);
            }
        }
    }
}
