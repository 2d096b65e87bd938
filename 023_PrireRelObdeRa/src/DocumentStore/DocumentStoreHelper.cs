/*
 * Uploads a file to the WebDAV-backed document store for an entity and reports the outcome as an
 * UploadResult instead of throwing. The path overload does the work: it requires a person with
 * initials, reads the WebDAV URLs, the domain and a property switch from global settings, and
 * passes the file to WebDav.UploadFileToWebDavServer. The byte-array overload writes the bytes to
 * a file in a new temporary folder, reuses the path overload, and then removes the file and
 * folder. The overloads without a person look up the current user from TMCUser.UserId and
 * delegate.
 */
using System;
using System.IO;
using PrireRel.Framework;
using static PrireRel.Framework.Statics;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Person.DL;

namespace PrireRel.ObdeRa.DocumentStore
{
    public static class DocumentStoreHelper
    {
        public static UploadResult CreateDocumentStoreDocument(string filepath, string description,
            int entityId, string documentType, bool priviledged)
        {
            // Resolves the logged-in user's person record; if it comes back null, the overload it
            // calls turns that into a failure result.
            var person = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(
                TMCUser.UserId.ToString());
            return CreateDocumentStoreDocument(filepath, description, entityId, documentType, person, priviledged);
        }
        public static UploadResult CreateDocumentStoreDocument(string filepath, string description,
            int entityId, string documentType, PersonObject person, bool priviledged)
        {
            try
            {
                // An upload needs a registered person with non-empty initials; otherwise a failure
                // is returned before any setting is read.
                if (person == null || person.Initials == "")
                {
                    return UploadResult.Failure("Du er ikke oprettet som bruger af systemet. Filen kunne derfor ikke gemmes.");
                }
                bool disableWebDavProperties = false;

                // Any non-empty value turns WebDAV properties off; the setting's actual content is
                // not examined.
                if (DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("disableWebDavProperties") != "")
                {
                    disableWebDavProperties = true;
                }

                return new WebDav(DataManagerFactory.documentStoreDataManager,
                              DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("WebDavURL"),
                              DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("WebDavProtectedURL"),
                              DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("Domain"),
                              DataManagerFactory.serverLogDataManager, disableWebDavProperties).UploadFileToWebDavServer(
                    filepath, Convert.ToString(entityId), description, documentType, priviledged);
            }
            catch (Exception e)
            {
                // Exceptions from reading settings or from the upload become a failure result
                // carrying the exception message, so callers only need to check the result.
                return UploadResult.Failure("Filen kunne ikke gemmes. Følgende fejl blev fundet: " + e.Message);
            }
        }

        internal static UploadResult CreateDocumentStoreDocument(byte[] file, string fileName, string description, int entityId, string documentType, bool priviledged)
        {
            var person = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(
                TMCUser.UserId.ToString());
            return CreateDocumentStoreDocument(file, fileName, description, entityId, documentType, person, priviledged);
        }

        internal static UploadResult CreateDocumentStoreDocument(byte[] file, string fileName, string description, int entityId, string documentType, PersonObject person, bool priviledged)
        {
            // Set before the try so the finally block can test both paths even when creating the
            // folder throws.
            string tempFolder = "";
            string tempFile = "";
            try
            {
                // Writing into its own folder lets the file keep fileName as its name.
                tempFolder = FileHelper.CreateUniqueTempFolder("PrireRel");
                tempFile = Path.Combine(tempFolder, fileName);
                File.WriteAllBytes(tempFile, file);
                // Upload errors come back as a failure result, but an exception from WriteAllBytes
                // has no catch here and reaches the caller after the cleanup runs.
                return CreateDocumentStoreDocument(tempFile, description, entityId, documentType, person, priviledged);
            }
            finally
            {
                // The file must be deleted before the folder, because Directory.Delete without the
                // recursive flag fails on a folder that is not empty.
                if (File.Exists(tempFile))
                {
                    File.Delete(tempFile);
                }

                if (Directory.Exists(tempFolder))
                {
                    Directory.Delete(tempFolder);
                }
            }
        }
    }
}
