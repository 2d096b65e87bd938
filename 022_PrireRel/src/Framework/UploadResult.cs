using PrireRel.General;

namespace PrireRel.Framework
{
    /// <summary>
    /// The outcome of an upload to the document store: the stored document, or the error text.
    /// Msg is null on success.
    /// </summary>
    public class UploadResult
    {
        public bool Success { get; private set; }

        public string Msg { get; private set; }

        public DocumentStoreObject Document { get; private set; }

        public static UploadResult Failure(string msg)
        {
            UploadResult result = new UploadResult();
            result.Success = false;
            result.Msg = msg;
            return result;
        }

        public static UploadResult Succeeded(DocumentStoreObject document)
        {
            UploadResult result = new UploadResult();
            result.Success = true;
            result.Document = document;
            return result;
        }
    }
}
