/*
 * Reads case documents from the Acadre SOAP services for a CPR number and downloads their files.
 * Each public operation builds a fresh WCF client by reflection for the service version named in
 * the client type's namespace. It then sets credentials and the optional SOAP user header on that
 * client and makes every request through Call, which lifts the synchronization context for the
 * length of the call. Users and document status and category descriptions live in static
 * dictionaries shared by all Acadre instances, so GetUser and the description lookups only see
 * what Initialize has loaded. Connection settings come either from the constructor arguments or
 * from the AcadreSettings keyword.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;
using System.Linq;
using System.Net;
using System.ServiceModel;
using System.ServiceModel.Channels;
using System.ServiceModel.Dispatcher;
using System.ServiceModel.Description;
using System.Text.RegularExpressions;
using System.Threading;

using PrireRel.ObdeRa.Acadre.PWS.V4;
using PrireRel.ObdeRa.Acadre.PWS.V6;
using PrireRel.ObdeRa.Acadre.PWS.V7;

using PrireRel.ObdeRa.Data;

using PrireRel.Framework;
using PrireRel.General;

using log4net;

namespace PrireRel.ObdeRa.DocumentStore.UI.Acadre
{
    /// <summary>
    /// A downloaded document: the name and bytes returned by the document service, together with
    /// the version they were requested for.
    /// </summary>
    public class AcadreFile
    {
        public string Filename { get; private set; }
        public string VersionNumber { get; private set; }
        public byte[] Filedata { get; private set; }

        public AcadreFile(string filename, string version, byte[] filedata)
        {
            Filename = filename;
            VersionNumber = version;
            Filedata = filedata;
        }
    }

    /// <summary>
    /// Base for Acadre objects that carry a service-side Id; only subclasses set the Id.
    /// </summary>
    public abstract class AcadreContainer
    {
        public string Id { get; protected set; }

        protected AcadreContainer()
        {
        }
    }

    public class AcadreUser : AcadreContainer
    {
        public string Initials { get; private set; }
        public string Name { get; private set; }

        /// <summary>
        /// Copies the service user's Id, initials and name; the Id becomes the key in Acadre's
        /// static user table.
        /// </summary>
        public AcadreUser(UserType user)
        {
            this.Id = user.Id;
            this.Initials = user.Initials;
            this.Name = user.Name;
        }
    }

    public class Acadre
    {
        /// <summary>
        /// The member names, not the numbers, are sent to the case service as case-type
        /// restrictions through the CaseType overload of GetDocumentMetadataForCpr.
        /// </summary>
        public enum CaseType
        {
            // Byggesagsadministration
            BGSAG = 1,
            // Borgersager
            BUSAG = 2,
            // Ejendomssager
            EJSAG = 3,
            // Elinstallationssager
            EMSAG = 4,
            // Personalesager
            PERSAG = 5,
            // Præmiepensionsrådssager
            PPRSAG = 6
        }
        /// <summary>
        /// Name of the keyword that holds BaseUrl, EnableSoapUserHeader and OverrideCredentials for
        /// the parameterless constructor.
        /// </summary>
        public const string KEYWORD = "AcadreSettings";

        private string url;
        /// <summary>
        /// Built from url on first use by GetServiceVersionUrl and kept for the life of the
        /// instance, with {0} as the slot for the service version.
        /// </summary>
        private string urlTemplate;

        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        public NetworkCredential Credentials { get; private set; }
        /// <summary>
        /// User name for the SOAP user header; stays null when neither a header user nor override
        /// credentials are given.
        /// </summary>
        public string SoapUsername { get; private set; }
        public bool EnableSoapUserHeader { get; private set; }

        /// <summary>
        /// Static: once a completed Initialize has set it, later Initialize(false) calls on any
        /// instance return at once.
        /// </summary>
        private static bool isInitialized = false;
        private static Dictionary<string, AcadreUser> users = new Dictionary<string, AcadreUser>();
        /// <summary>
        /// Keyed by the description's type plus its literal, so a status and a category with the
        /// same literal keep separate entries.
        /// </summary>
        private static Dictionary<Tuple<Type, string>, string> acadreDescriptions = new Dictionary<Tuple<Type, string>, string>();

        /// <summary>
        /// Returns "-" for any literal that Initialize has not loaded for type T.
        /// </summary>
        private static string GetDescription<T>(string id)
        {
            var key = new Tuple<Type, string>(typeof(T), id);
            if (acadreDescriptions.ContainsKey(key))
            {
                return acadreDescriptions[key];
            }
            else
            {
                return "-";
            }
        }

        private static void AddDescription<T>(string id, string description)
        {
            var key = new Tuple<Type, string>(typeof(T), id);
            // Add throws ArgumentException if the same type and literal arrive twice, which aborts
            // Initialize with isInitialized still false.
            acadreDescriptions.Add(key, description);
        }

        public static string GetDocumentTypeDescription(string id)
        {
            return GetDescription<DocumentTypeType>(id);
        }

        public static string GetDocumentStatusDescription(string id)
        {
            return GetDescription<DocumentStatusType>(id);
        }

        public static string GetDocumentCategoryDescription(string id)
        {
            return GetDescription<DocumentCategoryType>(id);
        }

        /// <summary>
        /// A null or empty id gives null; any other id that Initialize has not loaded throws
        /// KeyNotFoundException from the dictionary.
        /// </summary>
        public static AcadreUser GetUser(string id)
        {
            if (string.IsNullOrEmpty(id))
            {
                return null;
            }
            else
            {
                return users[id];
            }
        }

        public Acadre(string baseurl, NetworkCredential cred, string soapUser, bool enableSoapUserHeader)
        {
            this.url = baseurl;
            this.Credentials = cred;
            // An empty soapUser leaves SoapUsername null, even when the header is enabled.
            if (!string.IsNullOrEmpty(soapUser))
            {
                this.SoapUsername = soapUser;
            }
            this.EnableSoapUserHeader = enableSoapUserHeader;
            log.Debug("Using Acadre base url " + baseurl);

        }

        /// <summary>
        /// Reads all settings from the AcadreSettings keyword. Throws ApplicationException when the
        /// keyword is missing or when BaseUrl does not begin with "http" in any letter case.
        /// Credentials default to those of the logged-on Windows user.
        /// </summary>
        public Acadre()
        {
            Keyword keyword = DataManagerFactory.keywordManager.GetKeyword(KEYWORD);
            if (keyword == null)
                throw new ApplicationException("Nøgleord " + Acadre.KEYWORD + " mangler. Acadre modul kan ikke fungere uden dette keyword");

            var baseurl = keyword.GetItemValue("BaseUrl");
            if (string.IsNullOrEmpty(baseurl) || !baseurl.ToLower().StartsWith("http"))
            {
                throw new ApplicationException("Nøgleord " + KEYWORD + ".BaseUrl er ugyldig eller mangler. Acadre modul kan ikke fungere uden en gyldig URL til Acadre web servicen");
            }
            this.url = baseurl;
            this.Credentials = CredentialCache.DefaultNetworkCredentials;
            this.EnableSoapUserHeader = DataManagerFactory.keywordManager.IsPositive(KEYWORD, "EnableSoapUserHeader");
            if (this.EnableSoapUserHeader)
            {
                // The header user is the program's current user unless OverrideCredentials below
                // replaces it.
                this.SoapUsername = Statics.CurrentUser.UserName;
            }

            string overrideCred = keyword.GetItemValue("OverrideCredentials");
            if (!string.IsNullOrEmpty(overrideCred))
            {
                OverrideCredentials(overrideCred);
            }
        }

        /// <summary>
        /// Parses "user@domain:password" or "user:password" by splitting on both separators. For
        /// example, "u@d:p" gives the parts u, d and p, so the user is u, the domain d and the
        /// password p; "u:p" gives user u and password p. The parsed user also becomes
        /// SoapUsername.
        /// </summary>
        private void OverrideCredentials(string acadreCredentialString)
        {
            string password = acadreCredentialString.Split('@', ':').Last();
            string user = acadreCredentialString.Split('@', ':').First();
            if (acadreCredentialString.Contains("@"))
            {
                // domain user
                string domain = acadreCredentialString.Split('@', ':')[1];
                this.Credentials = new NetworkCredential(user, password, domain);
                log.Debug("Credentials for Acadre: " + user + " @ " + domain);
            }
            else
            {
                // not a domain user
                this.Credentials = new NetworkCredential(user, password);
                log.Debug("Credentials for Acadre: " + user);
            }
            this.SoapUsername = user;
        }

        public List<DocumentResponseType1> GetDocumentMetadataForCpr(string cpr)
        {
            // Passes no case types; the service receives an empty restriction array.
            return GetDocumentMetadataForCpr(cpr, new List<string>());
        }
        /// <summary>
        /// Restricts the search to the given case types by their enum names; for example, BUSAG and
        /// PERSAG become the strings "BUSAG" and "PERSAG".
        /// </summary>
        public List<DocumentResponseType1> GetDocumentMetadataForCpr(string cpr, IEnumerable<CaseType> caseTypes)
        {
            var list = caseTypes.Select(c => c.ToString());
            return GetDocumentMetadataForCpr(cpr, list);
        }
        /// <summary>
        /// Makes one case search for the identity, then one GetMainDocument call for each document
        /// of each case. The result therefore holds one entry per document, in case order. Cases
        /// whose Documents is null add nothing.
        /// </summary>
        private List<DocumentResponseType1> GetDocumentMetadataForCpr(string cpr, IEnumerable<string> caseTypes)
        {
            var client = CreateClient<CaseService7Client>();
            PrepareAcadreClient(client);

            var restrictToCaseTypes = caseTypes.ToArray();
            var inClassesContainingSearchItem = new ClassificationCriterionType[0];
            var caseContainers = Call(() => client.GetCasesForIdentity(cpr, null, null, restrictToCaseTypes, inClassesContainingSearchItem, null, true));
            var mainDocService = CreateClient<MainDocumentService6Client>();
            PrepareAcadreClient(mainDocService);
            var docs = new List<DocumentResponseType1>();
            foreach (var caseCon in caseContainers)
            {
                var caseId = caseCon.Case.CaseFileIdentifier;
                log.Debug("Fandt Acadre case: " + caseCon.Case.CaseFileIdentifier);
                
                if (caseCon.Documents == null)
                {
                    log.Debug(" uden nogen dokumenter");
                    continue;
                }
                else
                {
                    log.Debug(" med " + caseCon.Documents.Count() + " dokumenter");
                }

                foreach (var docCon in caseCon.Documents)
                {
                    var doc = Call(() => mainDocService.GetMainDocument(docCon.Document.DocumentIdentifier));
                    docs.Add(doc);
                }
            }
            return docs;
        }

        /// <summary>
        /// Takes the file reference and version from the document's DocumentVersion, which must be
        /// set.
        /// </summary>
        public AcadreFile GetDocumentFile(DocumentResponseType1 doc)
        {
            var fileId = doc.DocumentVersion.DocumentFileReference;
            var version = doc.DocumentVersion.DocumentVersionIdentifier;
            return this.GetDocumentFile(fileId, version);
        }

        /// <summary>
        /// Makes two calls with the same file version reference: the file name first, then the file
        /// bytes.
        /// </summary>
        public AcadreFile GetDocumentFile(string fileId, string version)
        {
            var docService = CreateClient<DocumentService4Client>();
            PrepareAcadreClient(docService);

            var fileVersion = new FileVersionReferenceType();
            fileVersion.FileReference = fileId;
            fileVersion.Version = version;
            string filename = Call(() => docService.GetFileName(fileVersion));
            byte[] filedata = Call(() => docService.GetPhysicalDocument(fileVersion));

            return new AcadreFile(filename, version, filedata);
        }

        /// <summary>
        /// With clearData false the tables load only once per process; with true they always
        /// reload. The tables are cleared and the flag reset before any service call, so a failing
        /// call leaves empty or partial tables with isInitialized false, and the next
        /// Initialize(false) tries again.
        /// </summary>
        public void Initialize(bool clearData)
        {
            if (isInitialized == true && clearData == false)
            {
                return;
            }
            acadreDescriptions.Clear();
            users.Clear();
            isInitialized = false;
            var client = CreateClient<ConfigurationService7Client>();
            PrepareAcadreClient(client);
            // One request object serves all three list calls.
            var empty = new EmptyRequestType();
            var userList = Call(() => client.GetUserList(empty));
            foreach (var user in userList)
            {
                var acadreUser = new AcadreUser(user);
                // Add throws if a user Id repeats.
                users.Add(acadreUser.Id, acadreUser);
            }
            var documentStatuses = Call(() => client.GetDocumentStatusList(empty));
            foreach (var currentType in documentStatuses)
            {
                AddDescription<DocumentStatusType>(currentType.Literal, currentType.Description);
            }
            var documentCategories = Call(() => client.GetDocumentCategoryList(empty));
            foreach (var currentCategory in documentCategories)
            {
                AddDescription<DocumentCategoryType>(currentCategory.Literal, currentCategory.Description);
            }
            isInitialized = true;
        }

        /// <summary>
        /// Makes one service call with no synchronization context on the calling thread: with the UI
        /// thread's context in place, Mono's WCF client at times never sees the reply and the call
        /// times out.
        /// </summary>
        private static T Call<T>(Func<T> call)
        {
            SynchronizationContext context = SynchronizationContext.Current;
            SynchronizationContext.SetSynchronizationContext(null);
            try
            {
                return call();
            }
            finally
            {
                // Runs on exceptions too, so the calling thread always gets its own context back.
                SynchronizationContext.SetSynchronizationContext(context);
            }
        }

        private Binding GetBinding()
        {
            // Sends credentials at the HTTP transport level and negotiates them with NTLM; the
            // user-name message credential type is set as well.
            BasicHttpBinding binding = new BasicHttpBinding(BasicHttpSecurityMode.TransportCredentialOnly);
            binding.AllowCookies = true;
            binding.Security.Transport.ClientCredentialType = HttpClientCredentialType.Ntlm;
            binding.Security.Transport.Realm = "acadre";
            binding.Security.Message.ClientCredentialType = BasicHttpMessageCredentialType.UserName;
            
            // Set to int.MaxValue so that large files returned by GetPhysicalDocument are not
            // refused by the default message size limit.
            binding.MaxReceivedMessageSize = 2147483647;
            return binding;
        }

        /// <summary>
        /// Finds the client's constructor taking (Binding, EndpointAddress) by reflection and calls
        /// it with the NTLM binding and the address for the version in T's namespace. Returns null
        /// if T has no such constructor.
        /// </summary>
        private T CreateClient<T>() where T : class, new()
        {
            EndpointAddress endpoint = new EndpointAddress(GetServiceVersionUrl(typeof(T)));
            Binding binding = GetBinding();

            T client = default(T);
            ConstructorInfo cInfo = null;
            foreach (ConstructorInfo c in typeof(T).GetConstructors())
            {
                var paramInfos = c.GetParameters();
                if (paramInfos.Count() == 2)
                {
                    if (paramInfos.First(x => x.Position == 0).ParameterType.Equals(typeof(System.ServiceModel.Channels.Binding)))
                    {
                        if (paramInfos.First(x => x.Position == 1).ParameterType.Equals(typeof(EndpointAddress)))
                        {
                            cInfo = c;
                            break;
                        }
                    }
                }
            }

            if (cInfo != null)
            {
                client = cInfo.Invoke(new object[] { binding, endpoint }) as T;
            }
            return client;
        }
        /// <summary>
        /// Run this after CreateClient and before the first call on the client, because WCF takes
        /// the credentials and behaviors from the channel factory when the factory opens.
        /// </summary>
        public void PrepareAcadreClient<T>(ClientBase<T> client) where T : class
        {
            client.ChannelFactory.Credentials.Windows.ClientCredential = this.Credentials;
            // Mono's HTTP transport takes the NTLM user from the user-name credentials and refuses an
            // empty one; the default credentials stand for the logged-on user there.
            client.ChannelFactory.Credentials.UserName.UserName = string.IsNullOrEmpty(this.Credentials.UserName) ? Environment.UserName : this.Credentials.UserName;
            client.ChannelFactory.Credentials.UserName.Password = this.Credentials.Password;
            if (this.EnableSoapUserHeader)
            {
                // Wraps the Acadre SOAP user header for SoapUsername in an endpoint behavior that
                // is added to this client only.
                IEndpointBehavior inspector = new MessageInspectorAdder(new SimpleRequestHeaderInjector(new AcadreSoapUserHeader(SoapUsername)));
                client.ChannelFactory.Endpoint.Behaviors.Add(inspector);
            }
        }

        #region Service url creation
        /// <summary>
        /// Joins the base url and the service page, adding a slash only when it is missing. For
        /// version 7, a base B gives B/AcadreServiceV7.asmx, and a base B/ gives the same result.
        /// </summary>
        private string GetServiceVersionUrl(int version)
        {
            if (urlTemplate == null)
            {
                // lazy fetch of base url
                urlTemplate = url + (url.EndsWith("/") ? "" : "/") + "AcadreServiceV{0}.asmx";
            }
            string str = string.Format(urlTemplate, version);
            log.Debug("using address " + str);
            return str;
        }

        private string GetServiceVersionUrl(Type t)
        {
            // Takes the version from the namespace segment after ".V"; a type in ...PWS.V7 yields
            // 7, which selects AcadreServiceV7.asmx.
            Match match = Regex.Match(t.FullName, @"(\.V)(?<version>[0-9]?)(\.)");
            if (match.Success)
            {
                int version = int.Parse(match.Groups["version"].Value);
                return GetServiceVersionUrl(version);
            }
            // Types outside a versioned namespace get an empty address.
            return "";
        }
        #endregion
    }
}
