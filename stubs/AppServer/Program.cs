// Stand-in for the application server that the dental client (031) and the child-health client (001)
// talk to; it is not part of this code base. Listens on 127.0.0.1 and answers the clients' XML
// requests (XmlProtocol) and the care API's REST calls (CareApi). See README.md.
using System;
using System.IO;
using System.Net;
using System.Text;
using System.Threading;

namespace AppServer
{
    public class Program
    {
        private readonly HttpListener listener = new HttpListener();
        private readonly XmlProtocol xml;
        private readonly CareApi careApi;
        private readonly WebDav webDav;
        private readonly object requestLock = new object();

        public static int Main(string[] args)
        {
            if (args.Length < 1 || !int.TryParse(args[0], out int port))
            {
                Console.Error.WriteLine("usage: AppServer <port> [dataFolder]");
                return 1;
            }
            string dataFolder = args.Length > 1 ? Path.GetFullPath(args[1]) : DefaultDataFolder();
            Program server = new Program(port, dataFolder);
            server.listener.Start();
            Console.WriteLine("AppServer listening on http://127.0.0.1:" + port + "/ , data in " + dataFolder);
            while (server.listener.IsListening)
            {
                HttpListenerContext context = server.listener.GetContext();
                ThreadPool.QueueUserWorkItem(_ => server.Answer(context));
            }
            return 0;
        }

        public Program(int port, string dataFolder)
        {
            string programFolder = AppDomain.CurrentDomain.BaseDirectory;
            Stores stores = new Stores(dataFolder);
            stores.Seed(Path.Combine(programFolder, "seed.xml"));
            xml = new XmlProtocol(stores, new CommandTable(Path.Combine(programFolder, "commands.xml")));
            careApi = new CareApi(dataFolder, new Booking(stores), stores);
            webDav = new WebDav(dataFolder);
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Prefixes.Add("http://localhost:" + port + "/");
        }

        /// <summary>
        /// The folder "data" beside AppServer.csproj (looked for upwards from the program), else
        /// beside the program.
        /// </summary>
        private static string DefaultDataFolder()
        {
            for (DirectoryInfo dir = new DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory); dir != null; dir = dir.Parent)
            {
                if (File.Exists(Path.Combine(dir.FullName, "AppServer.csproj")))
                {
                    return Path.Combine(dir.FullName, "data");
                }
            }
            return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data");
        }

        /// <summary>
        /// A path below /webdav/ goes to the WebDAV store; else an XML body goes to the XML protocol,
        /// anything else (JSON, no body) to the care API. Logs one line per request.
        /// </summary>
        private void Answer(HttpListenerContext context)
        {
            HttpListenerRequest request = context.Request;
            HttpListenerResponse response = context.Response;
            string line;
            try
            {
                if (WebDav.Handles(request.Url.AbsolutePath))
                {
                    lock (requestLock)
                    {
                        line = webDav.Answer(context);
                    }
                    Console.WriteLine(DateTime.Now.ToString("HH:mm:ss.fff") + " " + line);
                    return;
                }
                string body;
                using (StreamReader reader = new StreamReader(request.InputStream, Encoding.UTF8))
                {
                    body = reader.ReadToEnd();
                }
                string reply;
                bool isXml = body.TrimStart('\uFEFF', ' ', '\t', '\r', '\n').StartsWith("<");
                lock (requestLock)
                {
                    if (isXml)
                    {
                        ReadBasic(request.Headers["Authorization"], out string user, out string password);
                        reply = xml.Handle(body, user, password, out string summary);
                        line = request.HttpMethod + " " + request.Url.AbsolutePath + " " + summary + (user != null ? " (user " + user + ")" : "");
                    }
                    else
                    {
                        reply = careApi.Handle(request.HttpMethod, request.Url.AbsolutePath, body, xml.DentistIdOfBearer(request.Headers["Authorization"]));
                        line = request.HttpMethod + " " + request.Url.AbsolutePath + " care API -> " + reply.Length + " chars";
                    }
                }
                byte[] bytes = new UTF8Encoding(false).GetBytes(reply);
                response.StatusCode = 200;
                response.ContentType = isXml ? "text/xml; charset=utf-8" : "application/json; charset=utf-8";
                response.ContentLength64 = bytes.Length;
                response.OutputStream.Write(bytes, 0, bytes.Length);
            }
            catch (Exception e)
            {
                line = request.HttpMethod + " " + request.Url.AbsolutePath + " failed: " + e.Message;
                try { response.StatusCode = 500; } catch (InvalidOperationException) { }
            }
            finally
            {
                try { response.Close(); } catch (Exception) { }
            }
            Console.WriteLine(DateTime.Now.ToString("HH:mm:ss.fff") + " " + line);
        }

        private static void ReadBasic(string header, out string user, out string password)
        {
            user = null;
            password = null;
            if (header == null || !header.StartsWith("Basic ", StringComparison.OrdinalIgnoreCase))
            {
                return;
            }
            string pair = Encoding.UTF8.GetString(Convert.FromBase64String(header.Substring(6).Trim()));
            int colon = pair.IndexOf(':');
            user = colon < 0 ? pair : pair.Substring(0, colon);
            password = colon < 0 ? "" : pair.Substring(colon + 1);
        }
    }
}
