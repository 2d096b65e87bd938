// Stand-in for the eDoc archive web service that the child-health client's eDoc tab (M101, 023's
// DocumentStore/UI/EDoc: EdocUIP, EDocClient and its SOAP client WSeDocAPI) calls; the service is
// outside this code base. Written from those callers: SearchCaseFile and GetDocumentList, each
// taking one XML document as text (shaped as 023's Types.SearchCaseFile / Types.GetDocumentList)
// and giving one back, answered from the documents filed per CPR number in its data folder, and
// the documents' binary links. See README.md.
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Xml.Linq;

namespace EDocStandIn
{
    public class Program
    {
        private static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        private static readonly XNamespace Oio = "http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/";
        private static readonly XNamespace Esdh = "http://www.fujitsu.dk/esdh/xml/schemas/2007/01/05/";

        public static int Main(string[] args)
        {
            if (args.Length < 1 || !int.TryParse(args[0], out int port))
            {
                Console.Error.WriteLine("usage: EDocStandIn <port> [dataFolder]");
                return 1;
            }
            string folder = Path.GetFullPath(args.Length > 1 ? args[1] : "data");
            Directory.CreateDirectory(folder);
            string baseUrl = "http://127.0.0.1:" + port + "/";
            HttpListener listener = new HttpListener();
            listener.Prefixes.Add(baseUrl);
            listener.Start();
            Console.WriteLine("EDocStandIn listening on " + baseUrl + " , data in " + folder);
            while (listener.IsListening)
            {
                HttpListenerContext context = listener.GetContext();
                try
                {
                    if (context.Request.HttpMethod == "GET")
                        SendDocument(folder, context);
                    else
                        Answer(folder, baseUrl, context);
                }
                catch (Exception e)
                {
                    Console.WriteLine(e.Message);
                    context.Response.StatusCode = 500;
                    context.Response.Close();
                }
            }
            return 0;
        }

        /// <summary>
        /// A SOAP 1.1 call: the operation is the body's element, its one parameter the XML text of
        /// the request; the reply is operation + "Response" holding operation + "Result", the XML
        /// text of the answer.
        /// </summary>
        private static void Answer(string folder, string baseUrl, HttpListenerContext context)
        {
            XElement call = XDocument.Load(context.Request.InputStream).Root.Element(Soap + "Body").Elements().First();
            string operation = call.Name.LocalName;
            XDocument request = XDocument.Parse((string)call.Elements().First());
            XElement answer;
            switch (operation)
            {
                case "SearchCaseFile":
                    answer = SearchCaseFile(folder, Field(request, "PersonCivilRegistrationIdentifier"));
                    break;
                case "GetDocumentList":
                    answer = GetDocumentList(folder, baseUrl, Field(request, "CaseFileIdentifier"));
                    break;
                default:
                    throw new ArgumentException("No operation " + operation);
            }
            XElement envelope = new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", Soap),
                new XElement(Soap + "Body", new XElement(call.Name + "Response", new XElement(call.Name.Namespace + (operation + "Result"), answer.ToString()))));
            Send(context, "text/xml; charset=utf-8", new UTF8Encoding(false).GetBytes(envelope.ToString(SaveOptions.DisableFormatting)));
            Console.WriteLine(DateTime.Now.ToString("HH:mm:ss.fff") + " " + operation + " -> " + answer.Descendants().Count(e => e.Name.LocalName == "CaseFileSearchResult" || e.Name.LocalName == "Document"));
        }

        /// <summary>
        /// One case file per CPR folder whose name has the searched CPR number's digits; the case
        /// file is named by the folder.
        /// </summary>
        private static XElement SearchCaseFile(string folder, string cpr)
        {
            string digits = Digits(cpr);
            return new XElement("Root", new XElement("CaseFilesSearchResult",
                Directory.GetDirectories(folder).Select(Path.GetFileName).Where(name => digits.Length > 0 && Digits(name) == digits)
                    .Select(name => new XElement("CaseFileSearchResult", new XElement(Oio + "CaseFileIdentifier", name)))));
        }

        /// <summary>
        /// The case file's documents: each file in its folder, titled by its name without extension,
        /// registered on the file's creation date and dated by its last change, its extension as
        /// type and archive format, and the link that sends its bytes.
        /// </summary>
        private static XElement GetDocumentList(string folder, string baseUrl, string caseFile)
        {
            string caseFolder = Path.Combine(folder, Path.GetFileName(caseFile ?? ""));
            return new XElement("Root", new XElement("Documents",
                (Directory.Exists(caseFolder) ? Directory.GetFiles(caseFolder).OrderBy(f => f) : Enumerable.Empty<string>()).Select(file =>
                {
                    string name = Path.GetFileName(file), extension = Path.GetExtension(file).TrimStart('.');
                    string link = baseUrl + "documents/" + Uri.EscapeDataString(Path.GetFileName(caseFolder)) + "/" + Uri.EscapeDataString(name);
                    return new XElement(Esdh + "Document",
                        new XElement(Esdh + "Links", new XElement(Esdh + "OpenDocument", link), new XElement(Esdh + "ShowDocumentBinary", link)),
                        new XElement(Oio + "DocumentIdentifier", name),
                        new XElement(Oio + "TitleText", Path.GetFileNameWithoutExtension(file)),
                        new XElement(Oio + "RegistrationDate", File.GetCreationTime(file).ToString("yyyy-MM-dd")),
                        new XElement(Oio + "DocumentDate", File.GetLastWriteTime(file).ToString("yyyy-MM-dd")),
                        new XElement(Oio + "AlternativeDescriptionText", name),
                        new XElement(Esdh + "DocumentType", extension.ToUpperInvariant()),
                        new XElement(Esdh + "ArchiveFormatFileExtension", extension));
                })));
        }

        /// <summary>
        /// GET documents/&lt;case file&gt;/&lt;file&gt;: the file's bytes.
        /// </summary>
        private static void SendDocument(string folder, HttpListenerContext context)
        {
            string[] parts = context.Request.Url.AbsolutePath.Split('/').Where(p => p.Length > 0).Select(Uri.UnescapeDataString).ToArray();
            string file = parts.Length == 3 && parts[0] == "documents" ? Path.Combine(folder, Path.GetFileName(parts[1]), Path.GetFileName(parts[2])) : null;
            if (file == null || !File.Exists(file))
            {
                context.Response.StatusCode = 404;
                context.Response.Close();
                return;
            }
            Send(context, "application/octet-stream", File.ReadAllBytes(file));
            Console.WriteLine(DateTime.Now.ToString("HH:mm:ss.fff") + " GET " + context.Request.Url.AbsolutePath);
        }

        private static void Send(HttpListenerContext context, string contentType, byte[] bytes)
        {
            context.Response.StatusCode = 200;
            context.Response.ContentType = contentType;
            context.Response.ContentLength64 = bytes.Length;
            context.Response.OutputStream.Write(bytes, 0, bytes.Length);
            context.Response.Close();
        }

        private static string Field(XDocument request, string localName)
        {
            return request.Descendants().Where(e => e.Name.LocalName == localName).Select(e => (string)e).FirstOrDefault();
        }

        private static string Digits(string text)
        {
            return new string((text ?? "").Where(char.IsDigit).ToArray());
        }
    }
}
