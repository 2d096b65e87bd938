/*
 * Shows and manages the stored documents of one entity. startFunction builds a CtrlDocumentStore,
 * wires its events through Init, reads the required entityObject argument and loads that entity's
 * documents into the list, filtered by entity, privilege and deleted status. The handlers create
 * documents from a dialog, from dropped files, folders or virtual-file streams, download selected
 * files to open them or drag them out, and change document state by adding new status records.
 * Each state change follows the same sequence: write through dsdm, clear its criteria cache, reset
 * cache timestamps for the changed documents, then refresh the list's DataList. Sending to digital
 * post downloads the files to temp and launches function M1110 with them, and in attachment mode
 * the Attach and Cancel buttons end the function through OnFunctionCompletion.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using log4net;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.General.DocumentStore;
using PrireRel.Interfaces;
using PrireRel.NemSMS.DL;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using TTMCare.ObdeRa.DocumentStore.UI;
using DataObject = System.Windows.Forms.DataObject;
using Statics = PrireRel.Framework.Statics;

namespace PrireRel.ObdeRa.DocumentStore.UI
{
    /// <summary>
    /// startFunction(FunctionArguments) must run before any handler, because it creates ctrl and
    /// sets entityId, and every handler reads them.
    /// </summary>
    public class DocumentStoreUIP : BaseUIP
    {
        #region Fields
        /// <summary>
        /// Static so the static SendWebDavDocumentsToNemSMS overloads can log through it as well.
        /// </summary>
        private static readonly ILog log =
            LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Null until startFunction creates it. Each startFunction call builds a fresh control and
        /// passes it to Init, so handlers are wired once per control.
        /// </summary>
        private CtrlDocumentStore ctrl;
        /// <summary>
        /// Copied from entityObject.EntityId. It is the list filter value and the owner of every
        /// document created here, and it is converted to a string to look up a child by ID.
        /// </summary>
        private int entityId;
        private IEntity entityObject;

        private DataList dentistsDL;

        /// <summary>
        /// Taken from the factory when the object is built. The same manager is used for updates,
        /// status records and cache resets.
        /// </summary>
        private DocumentStoreManager dsdm = DataManagerFactory.documentStoreDataManager;
        private ServerLogManager slm = DataManagerFactory.serverLogDataManager;

        /// <summary>
        /// Built with 2, the status id that ctrl_DeleteDocumentStore writes. The same instance is
        /// added in startFunction and removed or re-added by ctrl_ShowDeletedFiles, so Remove looks
        /// for the very object that was added.
        /// </summary>
        private DocumentStoreCurrentStatusNotValueFilter WebDavDeletedFilesFilter = new DocumentStoreCurrentStatusNotValueFilter(2);
        #endregion

        /// <summary>
        /// Sets only the function identity. No control exists until startFunction runs.
        /// </summary>
        public DocumentStoreUIP()
        {
            FunctionID = "M100";
            FunctionName = "Dokumentskab";
        }

        /// <summary>
        /// Passes null arguments, which makes startFunction(FunctionArguments) throw because
        /// entityObject is required. Callers therefore have to use the overload that takes
        /// arguments.
        /// </summary>
        public override void startFunction()
        {
            startFunction(null);
        }

        /// <summary>
        /// Subscribes every control event to its handler and sets the digital-post menu items from
        /// the enableNemSMS global setting. The visibility set here depends only on that setting,
        /// while startFunction also checks the entity type before it sets EnableNemSMS.
        /// </summary>
        private void Init()
        {
            ctrl.OpenDocumentStore += ctrl_OpenDocumentStore;
            ctrl.CreateDocumentStore += ctrl_CreateDocumentStore;
            ctrl.DragDropCreateDocumentStore += Ctrl_DragDropCreateDocumentStore;
            ctrl.DragDropDocumentFromDocumentStore += Ctrl_DragDropDocumentFromDocumentStore;
            ctrl.OpenDocumentStoreClick += ctrl_OpenDocumentStoreClick;
            ctrl.ApproveDocumentStore += ctrl_ApproveDocumentStore;
            ctrl.EditDocumentStore += ctrl_EditDocumentStore;
            ctrl.HideDocumentStore += ctrl_HideDocumentStore;
            ctrl.RecoverDocumentStore += ctrl_RecoverDocumentStore;
            ctrl.DeleteDocumentStore += ctrl_DeleteDocumentStore;
            ctrl.ShowDeletedFiles += ctrl_ShowDeletedFiles;
            ctrl.ReplyToMessage += ctrl_ReplyToMessage;
            ctrl.ShowDocumentStoreHistory += ctrl_ShowDocumentStoreHistory;

            dentistsDL = DataManagerFactory.personDataManager.GetDataList();

            ctrl.menuItemSendToNemSMS.Click += MenuItemSendToNemSMS_Click;
            ctrl.menuItemCreateMailboxDocument.Click += MenuItemCreateMailboxDocument_Click;
            ctrl.menuItemSendToNemSMS.Visible = DataManagerFactory.keywordManager.IsPositive("GlobalSettings", "enableNemSMS");
            // The create-mailbox item copies the send item's visibility, so the two items always
            // appear or hide together.
            ctrl.menuItemCreateMailboxDocument.Visible = ctrl.menuItemSendToNemSMS.Visible;
        }

        /// <summary>
        /// Handles two drop formats. A FileDrop gives real paths, each of which may be a file or a
        /// folder. A FileGroupDescriptor drop gives virtual files, whose names and contents come
        /// from two separate formats.
        /// </summary>
        private void Ctrl_DragDropCreateDocumentStore(object sender, DragEventArgs e)
        {
            if (e.Data.GetDataPresent(DataFormats.FileDrop, false))
            {
                string[] fileNameList = (string[])e.Data.GetData(DataFormats.FileDrop);

                foreach (string element in fileNameList)
                {
                    CreateDocumentStoreDocumentFromFileOrDirectory(element);
                }
            }
            else if (e.Data.GetDataPresent("FileGroupDescriptor"))
            {
                // OutlookDataObject wraps the raw drag data so the FileGroupDescriptor names and
                // the FileContents streams can be read as arrays.
                OutlookDataObject dataObject = new OutlookDataObject(e.Data);
                //get the file names
                string[] filenames = (string[])dataObject.GetData("FileGroupDescriptor");
                //get the file contents
                MemoryStream[] filestreams = (MemoryStream[])dataObject.GetData("FileContents");
                //use the fileindex to get the name and data for the file that was dropped
                int fileIndex = 0;
                // Walks names and streams in parallel by index, so stream i holds the content of
                // file name i. For example, two dropped items give filenames[0..1] matched with
                // filestreams[0..1].
                for (fileIndex = 0; fileIndex < filenames.Length; fileIndex++)
                {
                    CreateDocumentStoreDocumentFromStream(filestreams[fileIndex], filenames[fileIndex]);
                }
            }
        }

        /// <summary>
        /// Looks up the incoming message by MessagePickupId and the child by entityId. It throws
        /// ApplicationException when no child matches, as happens when the entity is not a child.
        /// </summary>
        private void ctrl_ReplyToMessage(object sender, ReplyToDKALIncomingEventArgs e)
        {
            DKALIncomingMessageDataObject dKALIncomingMessage = (DKALIncomingMessageDataObject)DataManagerFactory.DKALIncomingMessageDataManager.GetObjectByID(e.MessagePickupId);

            var child = DataManagerFactory.childDataManager.GetObjectByID(Convert.ToString(entityId));
            if (child == null)
            {
                throw new ApplicationException("Kan ikke sende besked uden barn");
            }
            var launchParams = new LaunchFunctionEventAgrs("M1110");
            launchParams.FuncArgs.Add("ChildObject", child);
            launchParams.FuncArgs.Add("replyToMessage", dKALIncomingMessage);

            // Launches M1110 with the child and the message to reply to.
            OnFunctionLaunchRequest(this, launchParams);

            // TaskID is read after OnFunctionLaunchRequest returns, so the launch call is what
            // fills it in before the new task is brought to front.
            BringUIPtoFront(launchParams.TaskID);
        }

        private void ctrl_ShowDocumentStoreHistory(object sender, EventArgs e)
        {
            ShowHistoryOfSelectedDocument();
        }

        /// <summary>
        /// Runs only when 1 to 10 rows are selected; with 11 or more nothing happens and no message
        /// is shown. Otherwise it launches M110 once per selected document, so 3 selected rows open
        /// three history functions.
        /// </summary>
        private void ShowHistoryOfSelectedDocument()
        {
            if (ctrl.cleverListView1.SelectedItems.Count > 0 && ctrl.cleverListView1.SelectedItems.Count <= 10)
            {
                var selectedDocuments = ctrl.cleverListView1.SelectedDataObjects.OfType<DocumentStoreObject>();

                foreach (var selectedDocument in selectedDocuments)
                {
                    var args = new FunctionArguments();
                    args["document"] = selectedDocument;
                    var launchParams = new LaunchFunctionEventAgrs("M110", args);

                    OnFunctionLaunchRequest(this, launchParams);
                }
            }
        }

        private void MenuItemCreateMailboxDocument_Click(object sender, EventArgs e)
        {
            // Shows the upload dialog. Only a document that was actually created, which means a
            // non-null result, is sent on to digital post.
            var doc = CreateDocumentStoreDocument();
            if (doc != null)
            {
                this.SendWebDavDocumentsToNemSMS(new DocumentStoreObject[] { doc });
            }
        }

        /// <summary>
        /// Ends an attachment-picker session successfully. With MultiSelect it returns the checked
        /// objects under "attachments", otherwise the single selected object under "attachment".
        /// MedCom mode turns MultiSelect off, so it always gets the single key; DKAL mode leaves
        /// MultiSelect unchanged.
        /// </summary>
        private void AttachDocument_Click(object sender, EventArgs e)
        {
            var returnParams = new FunctionCompleteEventArgs
            {
                CompletionStatus = enumFunctionCompletionStatus.Successful,
            };

            if (ctrl.cleverListView1.MultiSelect)
            {
                returnParams.ReturnValues["attachments"] = ctrl.cleverListView1.CheckedDataObjects;
            }
            else
            {
                returnParams.ReturnValues["attachment"] = ctrl.cleverListView1.SelectedDataObject;
            }
            OnFunctionCompletion(this, returnParams);
        }

        /// <summary>
        /// Ends the session as Canceled with no return values.
        /// </summary>
        private void CancelAttaching_Click(object sender, EventArgs e)
        {
            var returnParams = new FunctionCompleteEventArgs
            {
                CompletionStatus = enumFunctionCompletionStatus.Canceled,
            };

            OnFunctionCompletion(this, returnParams);
        }

        /// <summary>
        /// Checks the current status (Status[0]) of each selected document and stops at the first
        /// one already sent. Answering No cancels the whole send, including documents that were
        /// never sent.
        /// </summary>
        private void MenuItemSendToNemSMS_Click(object sender, EventArgs e)
        {
            bool cont = true;
            var selecteds = ctrl.cleverListView1.SelectedDataObjects.OfType<DocumentStoreObject>();
            foreach (var doc in selecteds)
            {
                if (doc.Status[0].SentToNemSMS != null)
                {
                    // The wording depends on how many rows are selected, not on how many were sent
                    // before. For example, 3 selected with 1 previously sent still reads "Et eller
                    // flere af de valgte dokumenter".
                    cont = MessageBox.Show((selecteds.Count() > 1 ? "Et eller flere af de valgte dokumenter" : "Dokumentet")
                        + " er tidligere sendt til digital post.\nØnsker du at gensende?",
                        "Bekræft genudsendelse",
                        MessageBoxButtons.YesNo,
                        MessageBoxIcon.Question,
                        MessageBoxDefaultButton.Button1) == DialogResult.Yes;
                    break;
                }
            }

            if (cont)
            {
                this.SendWebDavDocumentsToNemSMS(selecteds);
            }
        }

        private void SendWebDavDocumentsToNemSMS(IEnumerable<DocumentStoreObject> documents)
        {
            // The 'as' cast gives null when the entity is not a ChildObject, and that null is
            // passed on as the child launch argument.
            var child = DataManagerFactory.childDataManager.GetObjectByID(Convert.ToString(this.entityId)) as ChildObject;

            SendWebDavDocumentsToNemSMS(documents, this, child);
        }

        /// <summary>
        /// Writes the dropped stream to a file in a fresh temp folder, named with Path.GetFileName
        /// so any directory part of the dropped name is dropped. The document is then created from
        /// that file and the folder is deleted recursively.
        /// </summary>
        private void CreateDocumentStoreDocumentFromStream(MemoryStream filestream, string filename)
        {
            var folderPath = FileHelper.CreateUniqueTempFolder("PrireRel");
            var filePath = Path.Combine(folderPath, Path.GetFileName(filename));
            // The using block closes the file before the document is created, so the creation step
            // reads a complete, unlocked file.
            using (FileStream outputFileStream = File.Create(filePath))
            {
                filestream.WriteTo(outputFileStream);
            }
            CreateDocumentStoreDocumentDragDrop(filePath);
            Directory.Delete(folderPath, true);
        }

        /// <summary>
        /// Recurses into folders, handling subfolders first and then files. Dropping A containing
        /// b.txt and C/d.txt creates d.txt and then b.txt, all for the same entity. The folder
        /// structure itself is not kept.
        /// </summary>
        private void CreateDocumentStoreDocumentFromFileOrDirectory(string fileOrDirectoryName)
        {
            if (Directory.Exists(fileOrDirectoryName))
            {
                foreach (var subDirectory in Directory.GetDirectories(fileOrDirectoryName))
                {
                    CreateDocumentStoreDocumentFromFileOrDirectory(subDirectory);
                }
                foreach (var file in Directory.GetFiles(fileOrDirectoryName))
                {
                    CreateDocumentStoreDocumentFromFileOrDirectory(file);
                }
            }
            else
            {
                CreateDocumentStoreDocumentDragDrop(fileOrDirectoryName);
            }
        }

        /// <summary>
        /// Starts a drag out of the list. It downloads each selected document to temp, copies the
        /// download under its original name and hands the copies to the shell as a file-drop list.
        /// The sender must be the CtrlDocumentStore, because it is cast to reach the list.
        /// </summary>
        private void Ctrl_DragDropDocumentFromDocumentStore(object sender, ItemDragEventArgs e)
        {
            var webDav = new WebDav(dsdm, DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("WebDavURL"), DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("WebDavProtectedURL"), DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("Domain"), slm, true);

            var filelist = new System.Collections.Specialized.StringCollection();
            // Keep a list over files & their correct name, used when copying.
            var fileListForCopy = new Dictionary<string, string>();
            foreach (DocumentStoreObject documentStoreObject in ((CtrlDocumentStore)sender).cleverListView1.SelectedDataObjects)
            {
                // Documents whose current status id is 2 or 3 are left out. If every selected
                // document is excluded, a drag with an empty file list still starts.
                if (documentStoreObject.StatusObject.DocumentStoreStatusId != 2 &&
                    documentStoreObject.StatusObject.DocumentStoreStatusId != 3)
                {
                    // The temp path returned by the download is the key and the original name is
                    // the value. Dictionary.Add throws if two downloads return the same path.
                    fileListForCopy.Add(webDav.DownloadFileToTempDir(documentStoreObject), documentStoreObject.OriginalFilename);
                }
            }

            // Copy the files to temp folder using the correct file names
            foreach (KeyValuePair<string, string> keyValuePair in fileListForCopy)
            {
                // Each download is copied under its original file name so the drop target receives
                // readable names rather than the temp names, each in its own temp folder, so two
                // selected documents with the same original name stay separate files.
                var fileForCopy = Path.Combine(FileHelper.CreateUniqueTempFolder("PrireRel"), Path.GetFileName(keyValuePair.Value));
                // File.Copy cannot overwrite existing files
                if (File.Exists(fileForCopy))
                {
                    File.Delete(fileForCopy);
                }
                File.Copy(keyValuePair.Key, fileForCopy);
                filelist.Add(fileForCopy);
            }

            // This is the Windows Forms DataObject through the alias in the usings.
            // SetFileDropList gives drop targets real file paths.
            var dataObject = new DataObject();
            dataObject.SetFileDropList(filelist);
            ((CtrlDocumentStore)sender).cleverListView1.DoDragDrop(dataObject, DragDropEffects.Copy);
        }

        private void CreateDocumentStoreDocumentDragDrop(string filePath)
        {
            // Dropped files get an empty description and document type and are not privileged. A
            // failure is logged and shown, but the remaining dropped files are still processed.
            var result = DocumentStoreHelper.CreateDocumentStoreDocument(filePath, string.Empty, this.entityId, string.Empty, false);
            if (!result.Success)
            {
                log.Warn(result.Msg);
                MessageBox.Show(result.Msg);
            }
        }

        /// <summary>
        /// Creates the control, makes it MainControl and wires it before reading the arguments, so
        /// a missing entityObject throws only after a control has been built.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            ctrl = new CtrlDocumentStore();
            MainControl = ctrl;

            // hook up to the event functions.
            Init();

            //Get args
            if (args != null && args.Contains("entityObject"))
            {
                entityObject = (IEntity)args["entityObject"];
                entityId = entityObject.EntityId;
            }
            else
            {
                // Thrown when args is null or has no entityObject, which includes every call made
                // through the parameterless startFunction.
                throw new Exception("entityObject is missing from arguments");
            }

            // args cannot be null here, because the branch above threw. The DKAL flag is checked
            // first, so if both flags are true only DKAL mode applies. Both flags must be stored
            // as bool, or the cast throws.
            if (args.Contains("isForDkalAttachment") && (bool)args["isForDkalAttachment"])
            {
                ctrl.cleverListView1.CheckBoxes = true;
                ctrl.checkBoxShowDeletedFiles.Visible = false;
                ctrl.buttonAttach.Visible = true;
                ctrl.buttonCancel.Visible = true;

                ctrl.buttonCancel.Click += CancelAttaching_Click;
                ctrl.buttonAttach.Click += AttachDocument_Click;
            }
            else if (args.Contains("isForMedComAttachment") && (bool)args["isForMedComAttachment"])
            {
                ctrl.cleverListView1.MultiSelect = false;
                ctrl.checkBoxShowDeletedFiles.Visible = false;
                ctrl.buttonAttach.Visible = true;
                ctrl.buttonCancel.Visible = true;

                ctrl.buttonCancel.Click += CancelAttaching_Click;
                ctrl.buttonAttach.Click += AttachDocument_Click;
            }


            // The entity filter is always applied. Privileged documents are hidden unless the user
            // has the LORVAFENDentist role, and deleted ones are hidden while the new control's
            // checkbox is unchecked.
            DataFilterList datafilterlist = new DataFilterList();
            datafilterlist.Add(new SingleFieldFilter("entityId", entityId));

            //Filter priviledged files from the view
            if (!Statics.TMCUser.Roles.Contains("LORVAFENDentist"))
                datafilterlist.Add(new SingleFieldFilter("priviledged", 0));
            //By default deleted files are not shown for any userrole
            if (!ctrl.checkBoxShowDeletedFiles.Checked)
                datafilterlist.Add(WebDavDeletedFilesFilter);

            // The format is assigned before the column config is loaded and before the data list
            // is bound, so both work against these columns.
            ctrl.cleverListView1.ListViewFormat = new DocumentStoreViewFormat();
            ctrl.cleverListView1.LoadColumnConfig();
            ctrl.cleverListView1.DataList = dsdm.GetDataList(datafilterlist);

            ctrl.cleverListView1.KeyDown += cleverListView1_KeyDown;

            //nemsms works on children or guradian
            EntityType entityType = entityObject.EntityType;

            // Digital post is enabled only when the global setting is positive and the entity is a
            // child or a guardian. Only in that case is the "Sendt til digital postkasse" column
            // widened to 130.
            if (DataManagerFactory.keywordManager.IsPositive("GlobalSettings", "enableNemSMS") &&
                (entityType == EntityType.CHILD ||
                entityType == EntityType.GUARDIAN))
            {
                ctrl.EnableNemSMS = true;

                foreach (System.Windows.Forms.ColumnHeader column in ctrl.cleverListView1.ListViewFormat.ColumnHeaders)
                {
                    // The header is matched case-insensitively under the current culture.
                    if (column.Text.Equals("Sendt til digital postkasse", StringComparison.CurrentCultureIgnoreCase))
                    {
                        column.Width = 130;
                    }
                }
            }
            else
            {
                ctrl.EnableNemSMS = false;
            }
        }

        /// <summary>
        /// Enter opens the selected documents and Alt+Enter shows their history.
        /// </summary>
        private void cleverListView1_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter)
            {
                if (e.Alt)
                {
                    ShowHistoryOfSelectedDocument();
                    e.Handled = true;
                }
                else
                {
                    if (e.Control)
                    {
                        // Ctrl+Enter returns without setting Handled, so the list's default
                        // handling of the key still applies.
                        return;
                    }
                    OpenDocument();

                    e.Handled = true;
                }
            }
        }

        /// <summary>
        /// Creates one document from the upload dialog. It checks that the path exists before
        /// calling the helper. Helper failures come back as result.Msg, while thrown exceptions are
        /// caught and shown with their message.
        /// </summary>
        private void ctrl_CreateDocumentStore(object sender, EventArgs e)
        {
            UploadFile uploadfile = new UploadFile();
            try
            {
                if (uploadfile.ShowDialog() == DialogResult.OK)
                {
                    if (!File.Exists(uploadfile.textBoxLocalFilePath.Text))
                    {
                        MessageBox.Show("Filen findes ikke.");
                    }
                    else
                    {
                        var result = DocumentStoreHelper.CreateDocumentStoreDocument(uploadfile.textBoxLocalFilePath.Text, uploadfile.richTextBoxDescription.Text,
                                    entityId, uploadfile.comboBoxDocumentType.Text, uploadfile.checkBoxPriviledged.Checked);
                        if (!result.Success)
                        {
                            log.Warn(result.Msg);
                            MessageBox.Show(result.Msg);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Filen kunne ikke gemmes. Følgende fejl blev fundet: " + ex.Message);
            }
        }

        /// <summary>
        /// Returns the created document, or null when the dialog is cancelled or creation fails. An
        /// optional filename pre-fills the path. Unlike ctrl_CreateDocumentStore, it has no
        /// existence check and no try/catch, so exceptions reach the caller.
        /// </summary>
        private DocumentStoreObject CreateDocumentStoreDocument(string filename = "")
        {
            UploadFile uploadfile = new UploadFile();
            if (!string.IsNullOrEmpty(filename))
            {
                uploadfile.textBoxLocalFilePath.Text = filename;
            }

            if (uploadfile.ShowDialog() == DialogResult.OK)
            {
                var result = DocumentStoreHelper.CreateDocumentStoreDocument(uploadfile.textBoxLocalFilePath.Text, uploadfile.richTextBoxDescription.Text,
                            entityId, uploadfile.comboBoxDocumentType.Text, uploadfile.checkBoxPriviledged.Checked);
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

        private void ctrl_OpenDocumentStore(object sender, EventArgs e)
        {
            // Both open events end in OpenDocument, so double-click and the menu behave the same
            // way.
            ctrl_OpenDocumentStoreClick(sender, e);
        }

        private void ctrl_OpenDocumentStoreClick(object sender, EventArgs e)
        {
            OpenDocument();
        }

        /// <summary>
        /// Does nothing with an empty selection. One WebDav instance serves every selected
        /// document. The outer catch reports failures in building it or reading the selection, and
        /// the inner catch keeps one bad document from stopping the rest.
        /// </summary>
        private void OpenDocument()
        {
            if (ctrl.cleverListView1.SelectedItems.Count == 0)
                return;

            string returnvalue = "";

            try
            {
                WebDav webDav = new WebDav(dsdm, DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("WebDavURL"), DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("WebDavProtectedURL"), DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("Domain"), slm, true);
                foreach (DocumentStoreObject documentStoreObject in ctrl.cleverListView1.SelectedObjects)
                {
                    try
                    {
                        // Status[0] is taken as the current status. Reading it throws when the
                        // list is empty, and the inner catch turns that into the "kunne ikke
                        // åbnes" message.
                        DocumentStoreStatusObject _DocumentStoreStatusObject = documentStoreObject.Status[0];
                        returnvalue = webDav.DownloadFileToLocalHost(documentStoreObject);

                        // DownloadFileToLocalHost returns null on success and error text
                        // otherwise. The deleted-status warning is shown only after a successful
                        // open.
                        if (returnvalue != null)
                        {
                            MessageBox.Show("Dokumentet '" + documentStoreObject.OriginalFilename + "' kunne ikke åbnes. Følgende fejl blev fundet: " + returnvalue);
                        }
                        else
                            if (_DocumentStoreStatusObject.DocumentStoreStatusId == 2)
                        {
                            MessageBox.Show("Advarsel: Det valgte dokumentet '" + documentStoreObject.OriginalFilename + "' er markeret som slettet.");
                        }
                    }
                    catch
                    {
                        MessageBox.Show("Filen '" + documentStoreObject.OriginalFilename + "' kunne ikke åbnes.");
                    }
                }
            }
            catch (Exception e)
            {
                MessageBox.Show("Der kunne ikke oprettes forbindelse til WebDav serveren. System fejl: " + e.Message);
            }
        }

        /// <summary>
        /// Asks once for the whole selection and then approves each document's current status,
        /// recording the user id. Users without the LORVAFENDentist role pass through the dialog
        /// with no change.
        /// </summary>
        private void ctrl_ApproveDocumentStore(object sender, EventArgs e)
        {
            if (ctrl.cleverListView1.SelectedItems.Count == 0)
                return;

            ArrayList documents = new ArrayList();
            bool changed = false;
            if (MessageBox.Show("Er du sikker på at du vil beskytte dokumentet?", "Sletning?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) == DialogResult.Yes)
            {
                foreach (DocumentStoreObject documentStoreObject in ctrl.cleverListView1.SelectedObjects)
                {
                    // Only LORVAFENDentist users can protect documents here. For other roles the
                    // confirmation is shown but nothing changes.
                    if (Statics.TMCUser.Roles.Contains("LORVAFENDentist"))
                    {
                        changed = true;
                        dsdm.ApproveDocumentStatus(documentStoreObject.Status[0], Statics.TMCUser.UserId); //A to admit (for not yet assigned)
                        documents.Add(documentStoreObject);
                    }
                }
            }
            // changed is true only if at least one approval ran, so the cache reset and refresh
            // are skipped when nothing was written.
            if (changed)
            {

                dsdm.ClearCriteriaCache();
                // The ArrayList is converted to a typed array with ToArray(typeof(...)) because
                // ResetCacheTimeStamp takes DocumentStoreObject[].
                dsdm.ResetCacheTimeStamp((DocumentStoreObject[])documents.ToArray(typeof(DocumentStoreObject)));
                ctrl.cleverListView1.DataList.Refresh(); //reloads the view
            }
        }

        /// <summary>
        /// Opens one edit dialog per selected document, pre-filled with its type and description.
        /// Each confirmed dialog is saved at once with dsdm.Update.
        /// </summary>
        private void ctrl_EditDocumentStore(object sender, EventArgs e)
        {
            if (ctrl.cleverListView1.SelectedItems.Count == 0)
                return;

            foreach (DocumentStoreObject documentStoreObject in ctrl.cleverListView1.SelectedObjects)
            {
                EditFile editFile = new EditFile(
                    documentStoreObject.DocumentType,
                    documentStoreObject.DocumentDescription);

                if (editFile.ShowDialog() == DialogResult.OK)
                {
                    documentStoreObject.ContentType = "Not Implemented";
                    // A blank field is stored as a single space, not an empty string. For example,
                    // clearing the description saves " ".
                    if (editFile.comboBoxDocumentType.Text != "")
                        documentStoreObject.DocumentType = editFile.comboBoxDocumentType.Text;
                    else
                        documentStoreObject.DocumentType = " ";
                    if (editFile.richTextBoxDescription.Text != "")
                        documentStoreObject.DocumentDescription = editFile.richTextBoxDescription.Text;
                    else
                        documentStoreObject.DocumentDescription = " ";
                    dsdm.Update(documentStoreObject);
                }
            }
        }

        /// <summary>
        /// Protects every selected document that is not already privileged. It first calls
        /// ProtectFile on the server, then sets Priviledged to 1, saves the document and adds a
        /// status record. An exception at any point ends the loop and skips the cache reset and
        /// refresh.
        /// </summary>
        private void ctrl_HideDocumentStore(object sender, EventArgs e)
        {
            if (ctrl.cleverListView1.SelectedItems.Count == 0)
                return;

            ArrayList documents = new ArrayList();
            WebDav webDav = new WebDav(dsdm, DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("WebDavURL"), DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("WebDavProtectedURL"), DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("Domain"), slm, true);
            bool changed = false;
            try
            {
                foreach (DocumentStoreObject documentStoreObject in ctrl.cleverListView1.SelectedObjects)
                {
                    // Documents that are already privileged are skipped without a message.
                    if (documentStoreObject.Priviledged != 1)
                    {
                        if (webDav.ProtectFile(documentStoreObject.UniqueFilename))
                        {
                            changed = true;
                            DocumentStoreStatusObject _DocumentStoreStatusObject = documentStoreObject.Status[0];
                            DocumentStoreStatusObject new_DocumentStoreStatusObject = new DocumentStoreStatusObject();

                            documentStoreObject.Priviledged = 1;
                            // The new record copies the current status id, so it logs the change
                            // without moving the document to another state.
                            new_DocumentStoreStatusObject.DocumentStoreStatusId = _DocumentStoreStatusObject.DocumentStoreStatusId;
                            new_DocumentStoreStatusObject.Documented = _DocumentStoreStatusObject.Documented;
                            new_DocumentStoreStatusObject.DocumentedBy = _DocumentStoreStatusObject.DocumentedBy;
                            new_DocumentStoreStatusObject.DocumentId = _DocumentStoreStatusObject.DocumentId;
                            documents.Add(documentStoreObject);
                            dsdm.Update(documentStoreObject);
                            dsdm.AddDocumentStoreStatus(new_DocumentStoreStatusObject, Statics.TMCUser.UserId);
                        }
                        else
                        {
                            MessageBox.Show("Dokumentet '" + documentStoreObject.OriginalFilename + "' kunne ikke åbnes.");
                        }
                    }
                }

                if (changed)
                {
                    dsdm.ClearCriteriaCache();
                    dsdm.ResetCacheTimeStamp((DocumentStoreObject[])documents.ToArray(typeof(DocumentStoreObject)));
                    ctrl.cleverListView1.DataList.Refresh(); //reloads the view
                }
            }
            catch
            {
                MessageBox.Show("Dokumentet kunne ikke beskyttes. Du har muligvis ikke de rigtige rettigheder.");
            }
        }

        /// <summary>
        /// Acts only on documents whose current status id is 2. Each one gets a new status record
        /// carrying the old Documented, DocumentedBy and DocumentId values. Documents in any other
        /// state are ignored.
        /// </summary>
        private void ctrl_RecoverDocumentStore(object sender, EventArgs e)
        {
            if (ctrl.cleverListView1.SelectedItems.Count == 0)
                return;

            bool changed = false;
            ArrayList documents = new ArrayList();

            foreach (DocumentStoreObject documentStoreObject in ctrl.cleverListView1.SelectedObjects)
            {
                DocumentStoreStatusObject _DocumentStoreStatusObject = documentStoreObject.Status[0];
                if (_DocumentStoreStatusObject.DocumentStoreStatusId == 2)
                {
                    DocumentStoreStatusObject new_DocumentStoreStatusObject = new DocumentStoreStatusObject();
                    //LORVAFENDentist will "recover" documents to ok state, other personell will "recover" documents to new state.
                    if (Statics.TMCUser.Roles.Contains("LORVAFENDentist"))
                        new_DocumentStoreStatusObject.DocumentStoreStatusId = 1;
                    else
                        new_DocumentStoreStatusObject.DocumentStoreStatusId = 0;

                    new_DocumentStoreStatusObject.Documented = _DocumentStoreStatusObject.Documented;
                    new_DocumentStoreStatusObject.DocumentedBy = _DocumentStoreStatusObject.DocumentedBy;
                    new_DocumentStoreStatusObject.DocumentId = _DocumentStoreStatusObject.DocumentId;
                    documents.Add(documentStoreObject);
                    dsdm.AddDocumentStoreStatus(new_DocumentStoreStatusObject, Statics.TMCUser.UserId);
                    changed = true;
                }
            }
            if (changed)
            {
                dsdm.ClearCriteriaCache();
                dsdm.ResetCacheTimeStamp((DocumentStoreObject[])documents.ToArray(typeof(DocumentStoreObject)));
                ctrl.cleverListView1.DataList.Refresh(); //reloads the view
            }
        }

        /// <summary>
        /// Marks documents as deleted by adding a status record with id 2. The stored file is not
        /// touched here, and documents already at 2 are skipped, so deleting twice adds no second
        /// record.
        /// </summary>
        private void ctrl_DeleteDocumentStore(object sender, EventArgs e)
        {
            if (ctrl.cleverListView1.SelectedItems.Count == 0)
                return;

            bool changed = false;

            ArrayList documents = new ArrayList();

            foreach (DocumentStoreObject documentStoreObject in ctrl.cleverListView1.SelectedObjects)
            {
                DocumentStoreStatusObject _DocumentStoreStatusObject = documentStoreObject.Status[0];
                DocumentStoreStatusObject new_DocumentStoreStatusObject = new DocumentStoreStatusObject();

                if (_DocumentStoreStatusObject.DocumentStoreStatusId != 2)
                {
                    changed = true;
                    new_DocumentStoreStatusObject.DocumentStoreStatusId = 2;
                    new_DocumentStoreStatusObject.Documented = _DocumentStoreStatusObject.Documented;
                    new_DocumentStoreStatusObject.DocumentedBy = _DocumentStoreStatusObject.DocumentedBy;
                    new_DocumentStoreStatusObject.DocumentId = _DocumentStoreStatusObject.DocumentId;
                    documents.Add(documentStoreObject);
                    dsdm.AddDocumentStoreStatus(new_DocumentStoreStatusObject, Statics.TMCUser.UserId);
                }
            }

            if (changed)
            {
                dsdm.ClearCriteriaCache();
                dsdm.ResetCacheTimeStamp((DocumentStoreObject[])documents.ToArray(typeof(DocumentStoreObject)));
                ctrl.cleverListView1.DataList.Refresh();
            }
        }

        /// <summary>
        /// Removes the shared filter when the checkbox is checked and adds it back when it is
        /// cleared, then refreshes the list so it reloads with the current filter set.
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

        /// <summary>
        ///  Defaults messageType to null
        /// </summary>
        public static void SendWebDavDocumentsToNemSMS(IEnumerable<DocumentStoreObject> documents, BaseUIP uip, ChildObject child)
        {
            SendWebDavDocumentsToNemSMS(documents, uip, child, null);
        }

        /// <summary>
        ///  Sends the given files using the given uip.
        ///  Child is added to the launch arguments, and messageType if specified.
        /// </summary>
        public static void SendWebDavDocumentsToNemSMS(IEnumerable<DocumentStoreObject> documents, BaseUIP uip, ChildObject child, int? messageType)
        {
            var _dsdm = DataManagerFactory.documentStoreDataManager;
            var _slm = DataManagerFactory.serverLogDataManager;
            try
            {
                var webDav = new WebDav(_dsdm, DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("WebDavURL"), DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("WebDavProtectedURL"), DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("Domain"), _slm, true);

                Dictionary<string, DocumentStoreObject> DocumentStoreFiles = new Dictionary<string, DocumentStoreObject>();
                foreach (var documentStoreObject in documents)
                {
                    try
                    {
                        // Reading Status[0] throws when a document has no status, and the
                        // per-document catch reports it as a failed fetch.
                        var status = documentStoreObject.Status[0];
                        var file = webDav.DownloadFileToTempDir(documentStoreObject);
                        // A duplicate temp path makes Add throw, and that document is reported
                        // through the same per-document message.
                        DocumentStoreFiles.Add(file, documentStoreObject);
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show("Filen '" + documentStoreObject.OriginalFilename + "' kunne ikke hentes.\n" + ex.Message);
                    }
                }


                var args = new FunctionArguments();
                // The same dictionary instance is passed under both "FileList" and
                // "DocumentStoreFiles".
                args.Add("FileList", DocumentStoreFiles);
                args.Add("DocumentStoreFiles", DocumentStoreFiles);
                args.Add("ChildObject", child);
                // messageType is added only when it has a value, so the null passed by the shorter
                // overload leaves the key out entirely.
                if (messageType.HasValue)
                {
                    args.Add("messageType", messageType.Value);
                }

                var launchParams = new LaunchFunctionEventAgrs("M1110", args);



                uip.OnFunctionLaunchRequest(uip, launchParams);
            }
            catch (Exception ex)
            {
                log.Error("webdav open file", ex);
                MessageBox.Show("Der kunne ikke oprettes forbindelse til WebDav serveren. System fejl: " + ex.Message);
            }
        }
    }
}
