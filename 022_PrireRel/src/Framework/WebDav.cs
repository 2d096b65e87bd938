/*
 * Stores, fetches, opens and moves document-store files over WebDAV with HttpWebRequest. Both
 * upload entry points turn their input into bytes and a name and pass them to Upload, which PUTs
 * the bytes under a fresh unique name, optionally PROPPATCHes descriptive properties onto it and
 * then records the document through the document store manager. GetHTTPAddess rebuilds a file's
 * address from its Priviledged flag and unique name, and the download and protect methods use that
 * address or the public one. Every request goes through Send, and every failure caught here is
 * passed to Log as well as back to the caller.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Text;
using PrireRel.General;

namespace PrireRel.Framework
{
    /// <summary>
    /// Keeps the files of the document store on a WebDAV server: an upload stores the file under a
    /// unique name and records it as a document of the entity; privileged files live under the
    /// protected URL. The signed-in Windows user's credentials are sent, so the domain needs no
    /// separate handling.
    /// </summary>
    public class WebDav
    {
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        private DocumentStoreManager documentStoreManager;
        private string url;
        private string protectedUrl;
        private ServerLogManager serverLogManager;
        /// <summary>
        /// When true, uploads skip the PROPPATCH step and only the PUT and the document record are
        /// made.
        /// </summary>
        private bool disableProperties;

        public WebDav(DocumentStoreManager documentStoreManager, string url, string protectedUrl, string domain, ServerLogManager serverLogManager, bool disableProperties)
        {
            this.documentStoreManager = documentStoreManager;
            // Trailing slashes are cut so that joining with "/" plus a name gives one slash; a url
            // ending in "docs/" becomes "docs", and a file then sits at "docs/" plus its name, not
            // "docs//" plus its name.
            this.url = url.TrimEnd('/');
            this.protectedUrl = protectedUrl.TrimEnd('/');
            this.serverLogManager = serverLogManager;
            this.disableProperties = disableProperties;
        }

        public UploadResult UploadFileToWebDavServer(string localFile, string entityId, string description, string documentType, bool priviledged)
        {
            // The whole file is read into memory, and only its file name, without the folder, is
            // kept as the original name.
            return Upload(File.ReadAllBytes(localFile), Path.GetFileName(localFile), entityId, description, documentType, priviledged);
        }

        public UploadResult UploadStringToWebDavServer(string content, string fileName, string entityId, string documentType, string fileType, bool priviledged)
        {
            // The content is sent as UTF-8 and the name keeps the given file name's stem with
            // fileType as its extension, e.g. "notes.txt" with "rtf" gives "notes.rtf"; the
            // document type is passed both as description and as document type.
            return Upload(Encoding.UTF8.GetBytes(content), Path.GetFileNameWithoutExtension(fileName) + "." + fileType, entityId, documentType, documentType, priviledged);
        }

        private UploadResult Upload(byte[] content, string originalFilename, string entityId, string description, string documentType, bool priviledged)
        {
            // Format "N" gives 32 hex digits with no dashes, and the original extension is kept,
            // so "scan.pdf" becomes those digits plus ".pdf"; the MIME type below is still taken
            // from the original name.
            string uniqueFilename = Guid.NewGuid().ToString("N") + Path.GetExtension(originalFilename);
            string fileUrl = (priviledged ? protectedUrl : url) + "/" + uniqueFilename;
            try
            {
                // The PUT comes first because PROPPATCH acts on the resource the PUT creates.
                Send("PUT", fileUrl, content, null);
                if (!disableProperties)
                {
                    // HtmlEncode escapes characters such as &, < and > so each value stays plain
                    // text inside its XML element.
                    string properties = "<?xml version=\"1.0\" encoding=\"utf-8\"?>" +
                        "<D:propertyupdate xmlns:D=\"DAV:\" xmlns:P=\"urn:prirerel:documentstore\"><D:set><D:prop>" +
                        "<P:entityId>" + WebUtility.HtmlEncode(entityId) + "</P:entityId>" +
                        "<P:documentType>" + WebUtility.HtmlEncode(documentType) + "</P:documentType>" +
                        "<P:description>" + WebUtility.HtmlEncode(description) + "</P:description>" +
                        "<P:originalFilename>" + WebUtility.HtmlEncode(originalFilename) + "</P:originalFilename>" +
                        "</D:prop></D:set></D:propertyupdate>";
                    Send("PROPPATCH", fileUrl, Encoding.UTF8.GetBytes(properties), null);
                }

                DocumentStoreObject document = new DocumentStoreObject();
                // Convert.ToInt32 throws on a non-numeric entityId, and the catch below turns that
                // into a Failure like any server error.
                document.Items["entityId"] = Convert.ToInt32(entityId);
                document.DocumentType = documentType;
                document.DocumentDescription = description;
                document.OriginalFilename = originalFilename;
                document.UniqueFilename = uniqueFilename;
                document.ContentType = System.Web.MimeMapping.GetMimeMapping(originalFilename);
                // Stored as 1 or 0; GetHTTPAddess treats only 1 as protected.
                document.Priviledged = priviledged ? 1 : 0;
                DocumentStoreStatusObject status = new DocumentStoreStatusObject();
                // The new document gets a single status entry marking it current, stamped with the
                // local time and the signed-in user's id.
                status.DocumentStoreStatusId = DocumentStoreStatusObject.STATUSID_CURRENT;
                status.Documented = DateTime.Now;
                status.DocumentedBy = Statics.CurrentUser.UserId;
                document.Status = new List<DocumentStoreStatusObject> { status };
                // The object returned by Create, not the local one, is what the caller receives.
                return UploadResult.Succeeded((DocumentStoreObject)documentStoreManager.Create(document));
            }
            catch (Exception e)
            {
                // Any exception from the requests, the id conversion or the create lands here, is
                // logged with the target address and comes back as the Failure's message.
                Log("Upload of " + originalFilename + " to " + fileUrl + " failed: " + e.Message);
                return UploadResult.Failure(e.Message);
            }
        }

        public string GetHTTPAddess(DocumentStoreObject document)
        {
            // Any Priviledged value other than 1 gives the public address.
            return (document.Priviledged == 1 ? protectedUrl : url) + "/" + document.UniqueFilename;
        }

        /// <summary>
        /// Fetches the document into a new temp folder under its original name and returns the
        /// path, so documents that share a name get paths of their own.
        /// </summary>
        public string DownloadFileToTempDir(DocumentStoreObject document)
        {
            return FileHelper.SaveToTempFile(Send("GET", GetHTTPAddess(document), null, null), document.OriginalFilename);
        }

        /// <summary>
        /// Fetches the document and opens it with the program the machine has for it. Returns null
        /// when the document was opened, else the error text.
        /// </summary>
        public string DownloadFileToLocalHost(DocumentStoreObject document)
        {
            try
            {
                string file = DownloadFileToTempDir(document);
                // Mono tries to run the file itself rather than the program the machine has for
                // it; there xdg-open finds that program.
                if (Environment.OSVersion.Platform == PlatformID.Unix)
                    Process.Start("xdg-open", "\"" + file + "\"");
                else
                    Process.Start(file);
                // Null signals success; any exception from the fetch, the temp file or starting
                // the process is returned as text instead.
                return null;
            }
            catch (Exception e)
            {
                Log("Download of " + document.UniqueFilename + " failed: " + e.Message);
                return e.Message;
            }
        }

        /// <summary>
        /// Moves the file to the protected URL. False when the server refuses.
        /// </summary>
        public bool ProtectFile(string uniqueFilename)
        {
            try
            {
                Dictionary<string, string> headers = new Dictionary<string, string>();
                // Overwrite "F" asks the WebDAV server to refuse the move when a file of that name
                // already exists at the destination.
                headers["Destination"] = protectedUrl + "/" + uniqueFilename;
                headers["Overwrite"] = "F";
                // The source is always taken from the public URL.
                Send("MOVE", url + "/" + uniqueFilename, null, headers);
                return true;
            }
            catch (Exception e)
            {
                Log("Protecting " + uniqueFilename + " failed: " + e.Message);
                return false;
            }
        }

        private byte[] Send(string method, string address, byte[] body, Dictionary<string, string> headers)
        {
            // Sends one request and returns the whole response body as bytes; GetResponse throws a
            // WebException on an error status, so callers learn of a refused request only through
            // that exception.
            HttpWebRequest request = (HttpWebRequest)WebRequest.Create(address);
            request.Method = method;
            // DefaultCredentials are those of the signed-in Windows user; PreAuthenticate lets
            // later requests send them without first waiting for a challenge.
            request.Credentials = CredentialCache.DefaultCredentials;
            request.PreAuthenticate = true;
            if (headers != null)
            {
                foreach (KeyValuePair<string, string> header in headers)
                {
                    request.Headers[header.Key] = header.Value;
                }
            }
            if (body != null)
            {
                // ContentLength must be set before the request stream is opened; here bodies are
                // written only for PUT and PROPPATCH, while GET and MOVE send none.
                request.ContentLength = body.Length;
                using (Stream stream = request.GetRequestStream())
                {
                    stream.Write(body, 0, body.Length);
                }
            }
            // The response, its stream and the buffer are disposed in reverse order once the body
            // has been copied out.
            using (HttpWebResponse response = (HttpWebResponse)request.GetResponse())
            using (Stream stream = response.GetResponseStream())
            using (MemoryStream memory = new MemoryStream())
            {
                stream.CopyTo(memory);
                return memory.ToArray();
            }
        }

        private void Log(string message)
        {
            // Every message goes to the local log; the server log also gets it, but only when a
            // manager was given.
            log.Error(message);
            if (serverLogManager != null)
            {
                serverLogManager.LogError(message);
            }
        }
    }
}
