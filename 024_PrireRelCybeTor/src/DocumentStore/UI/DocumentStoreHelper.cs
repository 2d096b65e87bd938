/*
 * Manages a patient's documents in a WebDAV-backed document store. It uploads a patient photo,
 * loads the newest current photo into a PictureBox scaled to fit, uploads other documents after
 * checking the uploader, and downloads documents to temp files for a launched UI function. Every
 * operation builds its own WebDav client from the global settings "WebDavURL",
 * "WebDavProtectedURL" and "Domain". Instance methods work on the patient given to the
 * constructor, while the static methods take the entity or patient as arguments. Photos are
 * matched by entity, non-privileged, type "Patient foto" and a current status other than 2, which
 * is the deleted status that MarkDocumentStoreObjectAsDeleted writes.
 */
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using static PrireRel.Framework.Statics;
using PrireRel.General;
using PrireRel.General.DocumentStore;
using PrireRel.Interfaces;
using PrireRel.CybeTor.Data;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.IO;
using System.Net;
using System.Windows.Forms;
using System.Reflection;
using log4net;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.DocumentStore.UI
{
    public class DocumentStoreHelper
    {
        /// <summary>
        /// Set once by the constructor; its EntityId keys every instance-method lookup and upload.
        /// </summary>
        private IPatient P;
        /// <summary>
        /// Both managers are fetched from the factory when the helper is created and shared by all
        /// instance methods.
        /// </summary>
        private DocumentStoreManager dsdm = DataManagerFactory.DocumentStoreDataManager;
        private ServerLogManager slm = DataManagerFactory.ServerLogDataManager;

        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public DocumentStoreHelper(IPatient ip)
        {
            P = ip;
        }

        /// <summary>
        /// Shows the upload dialog with the document type locked and the privileged option hidden,
        /// so the file always goes up as a non-privileged "Patient foto".
        /// </summary>
        public void uploadPicture()
        {
            string err = "";
            UploadFile form = new UploadFile();
            form.comboBoxDocumentType.Enabled = false;
            form.checkBoxPriviledged.Visible = false;

            try
            {
                if (form.ShowDialog() == DialogResult.OK)
                {
                    bool disableProperties = false;
                    // Any value other than the empty string turns WebDAV properties off; only the
                    // value's presence counts, not its content.
                    if (DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("disableWebDavProperties") != "")
                    {
                        disableProperties = true;
                    }
                    WebDav dav = new WebDav(dsdm, DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("WebDavURL"), DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("WebDavProtectedURL"), DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("Domain"), slm, disableProperties);
                    // Earlier photos are marked deleted before the upload, so the new file is left
                    // as the only current photo that addPatientFoto can find.
                    MarkExistingPhotosAsDeleted(P.EntityId);
                    // Only the result's Msg is kept; null means success, and any other text is
                    // shown to the user below.
                    err = dav.UploadFileToWebDavServer(form.textBoxLocalFilePath.Text, P.EntityId.ToString(), form.richTextBoxDescription.Text, "Patient foto", false).Msg;

                    if (err != null)
                    {
                        MessageBox.Show("Filen kunne ikke gemmes. Følgende fejl blev fundet: " + err);
                    }
                }
            }
            catch (Exception e)
            {
                // Catches failures from the dialog, the marking of old photos and the upload
                // alike, and reports them the same way as an upload error.
                MessageBox.Show("Filen kunne ikke gemmes. Følgende fejl blev fundet: " + e.Message);
            }
        }

        /// <summary>
        /// Applies the same four filters as addPatientFoto, so exactly the photos that could be
        /// displayed are the ones that get a deleted status.
        /// </summary>
        public static void MarkExistingPhotosAsDeleted(int entityId)
        {
            var filter = new DataFilterList();
            filter.Add(new SingleFieldFilter("entityId", entityId));
            filter.Add(new SingleFieldFilter("priviledged", 0));
            // Leaves out documents whose current status is already 2, so photos deleted earlier
            // are not fetched again.
            filter.Add(new DocumentStoreCurrentStatusNotValueFilter(2));
            filter.Add(new SingleFieldFilter("documentType", "Patient foto"));

            var dataList = DataManagerFactory.DocumentStoreDataManager.GetDataList(filter);

            log.DebugFormat("Marking {0} photos as deleted for entity {1}.", dataList.Count, entityId);
            foreach (var photo in dataList)
            {
                MarkDocumentStoreObjectAsDeleted((DocumentStoreObject)photo);
            }
        }

        /// <summary>
        /// Deletes by appending a status record with id 2 rather than removing the document; the
        /// record copies Documented, DocumentedBy and DocumentId from the current status.
        /// </summary>
        public static void MarkDocumentStoreObjectAsDeleted(DocumentStoreObject dso)
        {
            // Status[0] is taken as the current status, so a document with an empty Status list
            // throws here.
            var oldStatus = dso.Status[0];
            var newStatus = new DocumentStoreStatusObject();
            if(oldStatus.DocumentStoreStatusId == 2) {
                // Document is already marked as deleted. Avoid writing a new DocumentStoreStatus record.
                return;
            }

            newStatus.DocumentStoreStatusId = 2;
            newStatus.Documented = oldStatus.Documented;
            newStatus.DocumentedBy = oldStatus.DocumentedBy;
            newStatus.DocumentId = oldStatus.DocumentId;

            // The new status is written under the signed-in user's id.
            DataManagerFactory.DocumentStoreDataManager.AddDocumentStoreStatus(newStatus, TMCUser.UserId);

            // Both cache resets run only after the status record has been written.
            DataManagerFactory.DocumentStoreDataManager.ClearCriteriaCache();
            DataManagerFactory.DocumentStoreDataManager.ResetCacheTimeStamp(dso);
        }

        /// <summary>
        /// Finds the patient's current photos and shows one of them. With several matches the one
        /// with the latest StatusObject.Documented wins; for photos documented at 09:00 and 10:00,
        /// the 10:00 one is shown.
        /// </summary>
        public void addPatientFoto(PictureBox pb)
        {
            DataFilterList filters = new DataFilterList();
            filters.Add(new SingleFieldFilter("entityId", P.EntityId));
            filters.Add(new SingleFieldFilter("priviledged", 0));
            filters.Add(new DocumentStoreCurrentStatusNotValueFilter(2));
            filters.Add(new SingleFieldFilter("documentType", "Patient foto"));

            DataList list = dsdm.GetDataList(filters);
            log.DebugFormat("Amount of pictures found for entityId {0} = {1}", P.EntityId, list.Count);
            if (list.Count > 0)
            {
                // Sorting ascending, then reversing and taking element 0, yields the latest
                // Documented value; with a single match the sort is skipped.
                var picture = (list.Count == 1) ? (DocumentStoreObject)list.First : list.ToList<DocumentStoreObject>().OrderBy(o => o.StatusObject.Documented).Reverse().ToList()[0];
                string pictureHttpAddress = getHttpAddress(picture);
                // getHttpAddress returns null whenever resolving the address threw, and the cause
                // has already been logged there.
                if (pictureHttpAddress != null)
                {
                    setPatientFoto(pb, pictureHttpAddress);
                }
                else
                {
                    log.Error("Unable to load picture. Something went wrong when resolving the url for the picture. See the log for further details.");
                }
            }
            else
            {
                log.Debug("No picture found.");
            }
        }

        private void setPatientFoto(PictureBox pb, string filepath)
        {
            // The image is read from the downloaded bytes; the memory stream stays open for as long as the returned Image lives.
            Image source;
            using (WebClient client = new WebClient())
            {
                // The signed-in user's credentials are sent, as for the other document store requests.
                client.UseDefaultCredentials = true;
                // The whole file is downloaded into memory before it is decoded; download or
                // decode errors are not caught here and pass up through addPatientFoto.
                source = Image.FromStream(new MemoryStream(client.DownloadData(filepath)));
            }
            pb.Image = ConvertImage(source, pb.Width, pb.Height);
            // Clearing the background leaves only the loaded photo visible in the box.
            pb.BackgroundImage = null;
        }

        /// <summary>
        /// Scales to fit, keeping the aspect ratio, and checks width before height. For 800x600 in
        /// 200x200 the ratio is 1.333, giving 200x150. For 100x400 in 200x200 only the height
        /// exceeds, giving round(200*0.25)=50, so 50x200.
        /// </summary>
        public Image ConvertImage(Image source, int MaxWidth, int MaxHeight)
        {
            float ratio = (float)source.Width / (float)source.Height;

            if (source.Width > MaxWidth)
            {
                //mindre end 1 er højere end bredere

                return new Bitmap(source, new Size(MaxWidth, (int)Math.Round(((float)MaxWidth / ratio), 0)));
            }
            else if (source.Height > MaxHeight)
            {
                //større end 1 er bredere en højere

                return new Bitmap(source, new Size((int)Math.Round(((float)MaxHeight * ratio), 0), MaxHeight));
            }
            else
            {
                // An image already within both limits is returned as the same instance, unscaled.
                return source;
            }
        }

        /// <summary>
        /// Builds a WebDav client with the same settings as the upload and resolves the document's
        /// HTTP address; any exception is logged and becomes null.
        /// </summary>
        private string getHttpAddress(DocumentStoreObject dso)
        {
            try
            {
                bool disableProperties = false;
                if (DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("disableWebDavProperties") != "")
                {
                    disableProperties = true;
                }
                WebDav dav = new WebDav(dsdm, DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("WebDavURL"), DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("WebDavProtectedURL"), DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("Domain"), slm, disableProperties);
                return dav.GetHTTPAddess(dso);
            }
            catch (Exception ex)
            {
                log.Error("getHttpAddress error", ex);
                return null;
            }
        }

        /// <summary>
        /// Uploads a file to WebDAV and creates a DocumentStore DataObject with status WebDAV uploaded.
        /// Uses the current user as who did the DocumentStore action.
        /// </summary>
        /// <param name="filepath">File to upload</param>
        /// <param name="description">Description of file</param>
        /// <param name="documentType">Document type of file</param>
        /// <param name="priviledged">Is file priviledged</param>
        /// <returns></returns>
        public UploadResult CreateDocumentStoreDocument(string filepath, string description, string documentType, bool priviledged)
        {
            // The signed-in user's id is the key into the dentist list; the entry found is then
            // checked by the overload below.
            var uploaderDentist = (DentistObject)DataManagerFactory.DentistDataManager.GetDataList()[TMCUser.UserId];
            return CreateDocumentStoreDocument(filepath, description, documentType, uploaderDentist, priviledged);
        }

        /// <summary>
        /// Uploads a file to WebDAV and creates a DocumentStore DataObject with status WebDAV uploaded.
        /// </summary>
        /// <param name="filepath">File to upload</param>
        /// <param name="description">Description of file</param>
        /// <param name="documentType">Document type of file</param>
        /// <param name="dentist">Dentist to use as the uploader</param>
        /// <param name="priviledged">Is file priviledged</param>
        /// <returns></returns>
        public UploadResult CreateDocumentStoreDocument(string filepath, string description, string documentType, DentistObject dentist, bool priviledged)
        {
            try
            {
                // A missing dentist or one with empty initials ends the upload with a failure
                // result before any WebDAV client is built.
                if (dentist == null || dentist.Initials == "")
                {
                    return UploadResult.Failure("Du er ikke oprettet som bruger af systemet. Filen kunne derfor ikke gemmes.");
                }

                bool disableProperties = false;

                if (DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("disableWebDavProperties") != "")
                {
                    disableProperties = true;
                }

                WebDav dav = new WebDav(dsdm, DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("WebDavURL"), DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("WebDavProtectedURL"), DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("Domain"), slm, disableProperties);
                // The upload result is returned as is, so callers read success or the error from
                // it.
                return dav.UploadFileToWebDavServer(filepath, P.EntityId.ToString(), description, documentType, priviledged);
            }
            catch (Exception e)
            {
                // Unlike uploadPicture, exceptions here become a failure result instead of a
                // message box.
                return UploadResult.Failure("Filen kunne ikke gemmes. Følgende fejl blev fundet: " + e.Message);
            }
        }

        public static void SendWebDavDocumentsToNemSMS(IEnumerable<DocumentStoreObject> documents, BaseUIP uip, IPatient patient)
        {
            // Without a message type, no "messageType" argument is passed to the launched
            // function.
            SendWebDavDocumentsToNemSMS(documents, uip, patient, null);
        }

        /// <summary>
        /// Downloads each document to a temp file and maps the local path to its document, then
        /// launches function "M1110" with that map. A file that fails to download is reported and
        /// skipped, and the launch still happens even if the map ends up empty.
        /// </summary>
        public static void SendWebDavDocumentsToNemSMS(IEnumerable<DocumentStoreObject> documents, BaseUIP uip, IPatient patient, int? messageType)
        {
            DocumentStoreManager dsManager = DataManagerFactory.DocumentStoreDataManager;
            ServerLogManager serverLogManager = DataManagerFactory.ServerLogDataManager;

            try
            {
                // Properties are always disabled here, whatever the "disableWebDavProperties"
                // setting holds.
                WebDav dav = new WebDav(dsManager, DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("WebDavURL"), DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("WebDavProtectedURL"), DataManagerFactory.KeywordDataManager.GlobalSettings.GetItemValue("Domain"), serverLogManager, /*disableProperties*/true);
                Dictionary<string, DocumentStoreObject> fileListToSendPaths = new Dictionary<string, DocumentStoreObject>();

                foreach (DocumentStoreObject item in documents)
                {
                    try
                    {
                        DocumentStoreStatusObject sobj = item.Status[0];
                        string path = dav.DownloadFileToTempDir(item);
                        // Dictionary.Add throws on a repeated path; the inner catch reports that
                        // as a file that could not be fetched.
                        fileListToSendPaths.Add(path, item);
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show("Filen '" + item.OriginalFilename + "' kunne ikke hentes.\n" + ex.Message);
                    }
                }

                // Build the UIP function arguments
                FunctionArguments systemArgs = new FunctionArguments();
                systemArgs.Add("FileList", fileListToSendPaths);
                // Passes on the same argument with a new name and to follow suggested standard.
                systemArgs.Add("DocumentStoreFiles", fileListToSendPaths);
                systemArgs.Add("patientObject", patient);
                // The message type is added only when one was given.
                if (messageType != null)
                {
                    systemArgs.Add("messageType", (int) messageType);
                }

                // Launch M1110 with the map of file's paths and DocumentStoreObject's
                LaunchFunctionEventAgrs e = new LaunchFunctionEventAgrs("M1110", systemArgs);
                // The launch request is raised on uip with uip as the sender.
                uip.OnFunctionLaunchRequest(uip, e);
            }
            catch (Exception ex)
            {
                // Reached when building the WebDav client or launching the function throws;
                // failures of single files are handled in the loop above.
                log.Error("webdav open file", ex);
                MessageBox.Show("Der kunne ikke oprettes forbindelse til WebDav serveren. System fejl: " + ex.Message);
            }
        }
    }
}
