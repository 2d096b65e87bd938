// Stand-in for the archive service (Acadre) that the child-health client's archive tab (M102, 023's
// DocumentStore/UI/Acadre/Acadre.cs) calls over SOAP 1.1 at <BaseUrl>/AcadreServiceV{n}.asmx; the
// service is outside this code base. Written from 023's service and message contracts
// (Acadre/PWS/V4, V6, V7): it answers the operations Acadre calls from the documents filed per CPR
// number in its data folder (Archive). See README.md.
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Xml.Linq;

namespace AcadreStandIn
{
    public class Program
    {
        private static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";

        public static int Main(string[] args)
        {
            if (args.Length < 1 || !int.TryParse(args[0], out int port))
            {
                Console.Error.WriteLine("usage: AcadreStandIn <port> [dataFolder]");
                return 1;
            }
            Archive archive = new Archive(Path.GetFullPath(args.Length > 1 ? args[1] : "data"));
            HttpListener listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Prefixes.Add("http://localhost:" + port + "/");
            listener.Start();
            Console.WriteLine("AcadreStandIn listening on http://127.0.0.1:" + port + "/ , data in " + archive.Folder);
            while (listener.IsListening)
            {
                Answer(archive, listener.GetContext());
            }
            return 0;
        }

        /// <summary>
        /// The operation is the local name of the body's element, served by the file of the path
        /// (AcadreServiceV7 ...); the reply is that element's name + "Response" in its namespace, or
        /// a SOAP fault with HTTP 500. Logs one line per request.
        /// </summary>
        private static void Answer(Archive archive, HttpListenerContext context)
        {
            string service = Path.GetFileNameWithoutExtension(context.Request.Url.AbsolutePath);
            string operation = "?";
            XElement reply;
            try
            {
                XElement request = XDocument.Load(context.Request.InputStream).Root.Element(Soap + "Body").Elements().First();
                operation = request.Name.LocalName;
                reply = new XElement(request.Name + "Response", archive.Answer(service, operation, request));
                context.Response.StatusCode = 200;
            }
            catch (Exception e)
            {
                reply = new XElement(Soap + "Fault", new XElement("faultcode", "s:Server"), new XElement("faultstring", e.Message));
                context.Response.StatusCode = 500;
            }
            XElement envelope = new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "s", Soap), new XElement(Soap + "Body", reply));
            byte[] bytes = new UTF8Encoding(false).GetBytes(envelope.ToString(SaveOptions.DisableFormatting));
            context.Response.ContentType = "text/xml; charset=utf-8";
            context.Response.ContentLength64 = bytes.Length;
            context.Response.OutputStream.Write(bytes, 0, bytes.Length);
            context.Response.Close();
            Console.WriteLine(DateTime.Now.ToString("HH:mm:ss.fff") + " " + service + " " + operation + " -> " + context.Response.StatusCode);
        }
    }
}
