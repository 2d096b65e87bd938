/*
 * Wraps an eDoc web service proxy whose operations take and return XML strings, so callers can
 * work with typed request and reply objects instead. Request builders fill in the configured user
 * identifier, and InvokeEdocService serializes the request, calls a proxy method and deserializes
 * the reply. Each reply is first read as an error Root, and a non-null ErrorCode there is raised
 * as an EDocException. GetDocumentListForCpr chains the two operations: it finds a person's case
 * files, then gathers the documents of each one. Debug output goes to standard output and log
 * output goes to standard error.
 */
using System;
using System.Collections.Generic;
using System.Net;

using PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList;
using PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.SearchCaseFile;
using System.Xml.Serialization;
using System.IO;
using System.Xml;


namespace PrireRel.ObdeRa.DocumentStore.UI.EDoc
{
    public class EDocClient
    {
        /// <summary>
        /// One proxy is shared by every call, and its Url and Credentials are set only in the
        /// constructors.
        /// </summary>
        private eDocService.WSeDocAPI service;
        private string userIdentifier;

        /// <summary>
        /// Runs the two-argument constructor first, so the default credentials set there are then
        /// replaced by the ones given here.
        /// </summary>
        public EDocClient(string serviceUrl, string userIdentifier, NetworkCredential credentials)
            : this(serviceUrl, userIdentifier)
        {
            service.Credentials = credentials;
        }

        public EDocClient(string serviceUrl, string userIdentifier)
        {
            service = new eDocService.WSeDocAPI();
            service.Url = serviceUrl;
            // The process's default credentials stay in use unless the three-argument constructor
            // replaces them afterwards.
            service.Credentials = CredentialCache.DefaultCredentials;
            debug("Using eDoc service url " + service.Url);
            this.userIdentifier = userIdentifier;

        }


        /// <summary>
        /// Creates a search request with the user identifier filled in and an empty criteria
        /// object, so callers can set criteria fields without null checks.
        /// </summary>
        public PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.SearchCaseFile.Root NewCaseFileSearchRequest()
        {
            PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.SearchCaseFile.Root req = new PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.SearchCaseFile.Root();
            req.CaseFileSearch = new CaseFileSearch();
            req.CaseFileSearch.UserIdentifier = userIdentifier;
            req.CaseFileSearch.SearchCriterias = new PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.SearchCaseFile.SearchCriterias();
            return req;
        }

        /// <summary>
        /// Returns null when the reply cannot be deserialized, and throws EDocException when the
        /// reply carries an error code.
        /// </summary>
        public PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.SearchCaseFile.Root SearchCaseFile(PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.SearchCaseFile.Root request)
        {
            return InvokeEdocService<PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.SearchCaseFile.Root, PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.SearchCaseFile.Root>(service.SearchCaseFile, request);
        }

        /// <summary>
        /// The fresh request's empty criteria object is replaced by crit. A null response gives an
        /// empty list; otherwise the result sequence is copied into a new list.
        /// </summary>
        public IList<CaseFileSearchResult> SearchCaseFile(PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.SearchCaseFile.SearchCriterias crit)
        {
                IList<CaseFileSearchResult> list = new List<CaseFileSearchResult>();

                PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.SearchCaseFile.Root request = NewCaseFileSearchRequest();
                request.CaseFileSearch.SearchCriterias = crit;

                var response = SearchCaseFile(request); 

                if (response != null)
                    list = new List<CaseFileSearchResult>(response.CaseFilesSearchResult);

                return list;
        }

        /// <summary>
        /// Searches only by PersonCivilRegistrationIdentifier, using cpr exactly as it is given.
        /// </summary>
        public IList<CaseFileSearchResult> GetCaseFilesFromCPR(string cpr)
        {
            PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.SearchCaseFile.SearchCriterias crit = new PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.SearchCaseFile.SearchCriterias();
            crit.PersonCivilRegistrationIdentifier = cpr;
            return SearchCaseFile(crit);
        }

        public PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList.Root NewGetDocumentListRequest()
        {
            // The document-list Root carries UserIdentifier and SearchCriterias at the top level,
            // while the case search nests them under CaseFileSearch.
            return new PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList.Root
                                                              {
                                                                  UserIdentifier = userIdentifier,
                                                                  SearchCriterias = new PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList.SearchCriterias()
                                                              };
        }

        public PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList.Root GetDocumentList(PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList.Root request)
        {
            return InvokeEdocService<PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList.Root, PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList.Root>(service.GetDocumentList, request);
        }

        public IList<PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList.Document> GetDocumentList(string caseFileIdentifier)
        {
            PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList.Root request = NewGetDocumentListRequest();
            request.SearchCriterias = new PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList.SearchCriterias();
            request.SearchCriterias.CaseFileIdentifier = caseFileIdentifier;

            // The request XML and the reply XML are both written to standard output through debug.
            debug(SerializeEdocXml<PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList.Root>(request));

            var response = GetDocumentList(request);
            var ret = new List<Document>();

            debug(SerializeEdocXml<PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList.Root>(response)); 

            // A null response or a missing document list gives an empty list, as in the case
            // search.
            if (response != null && response.Documents != null)
            foreach (Document doc in response.Documents)
            {
				ret.Add(doc); 
            }

            return ret;
        }

        public IList<PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList.Document> GetDocumentListForCpr(string cpr)
        {
            // cpr must not be null. Hyphens are removed, so "ab-cd" is searched as "abcd".
            string normalizedCpr = cpr.Replace("-", "");

            IList<PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.SearchCaseFile.CaseFileSearchResult> caseFiles = GetCaseFilesFromCPR(normalizedCpr);

            IList<PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList.Document> ret = new List<PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList.Document>();
            foreach(PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.SearchCaseFile.CaseFileSearchResult caseFile in caseFiles)
            {
                // Only EDocException is caught, and it is caught per case file. An error reply for
                // one case file is logged and skipped without losing the documents already
                // gathered from the others, while any other exception propagates.
                try
                {
                    foreach(PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList.Document doc in GetDocumentList(caseFile.CaseFileIdentifier))
                    {
                        ret.Add(doc);
                    }
                }
                catch(EDocException e)
                {
                    log(String.Format("GetDocumentList(\" {0} \") raised exception: {1}", caseFile.CaseFileIdentifier, e.ToString()));
                }
            }

            return ret;
        }
       
        
        // XML serialization and de-serialization:


        /// <summary>
        /// XmlSerializer-friendly delegate for the two services we need to invoke below
        /// The signature of the actual methods are not suitable for direct use by the serializer
        /// </summary>
        public delegate string EdocMethod(string inXml);

        /// <summary>
        /// XmlSerializer-friendly invoker, that will instantiate the proper
        /// edoc web service class and call the desired method
        /// Service proxy class is retrieved from service.
        /// </summary>
        public TR InvokeEdocService<T, TR>(EdocMethod method, T paramObj)
        {
            //Serialize the param
            string inputXml = SerializeEdocXml<T>(paramObj);

            //Call the specified service
            string outputXml = method(inputXml);

            //Return the deserialized (typed) part of the response
            return DeserializeEdocXml<TR>(outputXml);
        }

        /// <summary>
        /// Xml deserialization - wrapped in an exception-handler
        /// </summary>
        public T DeserializeEdocXml<T>(string xmlString)
        {
            // Every reply is parsed twice, first as an error Root and then as T. The recursive
            // call stops at one level because T is then the error type. When the reply is not an
            // error, that first parse either fails and returns null or leaves ErrorCode null, so
            // the check passes.
            if (typeof(T) != typeof(PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.Exception.Root))
            {
                // Hvis request ikke allerede er af typen 'Exception.Root', test på fejl:
                PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.Exception.Root exception = DeserializeEdocXml<PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.Exception.Root>(xmlString);
                if (exception!=null && exception.ErrorCode != null)
                {
                    throw new EDocException(exception);
                }
            }

            // default(T) is returned when deserialization throws, which is null for reference
            // types; the failure is only written to standard error.
            T ret = default(T);
            try
            {
                using (var sr = new StringReader(xmlString))
                {
                    XmlSerializer xsi = new XmlSerializer(typeof(T));
                    var rdr = new XmlTextReader(sr);
                    // With DTDs prohibited and no resolver, a reply that contains a DTD fails in
                    // the catch below, and no external resources are fetched.
                    rdr.DtdProcessing = DtdProcessing.Prohibit;
                    rdr.XmlResolver = null;
                    ret = (T)xsi.Deserialize(rdr);
                }
            }
            catch (Exception e)
            {
                System.Console.Error.WriteLine("Exception during Xml deserialization: " + e.Message);
            }
            return ret;
        }

        /// <summary>
        /// Xml serialization
        /// </summary>
        public string SerializeEdocXml<T>(Object o)
        {
            // The type argument T, not o's runtime type, chooses the serializer, so o must be an
            // instance that serializer can handle.
            XmlSerializer xsi = new XmlSerializer(typeof(T));
            MemoryStream stream = new MemoryStream();
            xsi.Serialize(stream, o);
            // The stream has to be rewound to the start after writing, or ReadToEnd would read
            // nothing.
            stream.Position = 0L;
            return new StreamReader(stream).ReadToEnd();
        }

        /// <summary>
        /// Writes to standard output and is used for the service URL and for request and reply XML.
        /// </summary>
        private void debug(String s)
        {
            System.Console.Out.WriteLine(s);
        }

        /// <summary>
        /// Writes to standard error and is used for case-file failures that are skipped.
        /// </summary>
        private void log(String s)
        {
            System.Console.Error.WriteLine(s);
        }


    }
    /// <summary>
    /// An exception wrapper object for the failure-case (SOAP computed back in XML serializer space)
    /// </summary>
    public class EDocException : Exception
    {
        public EDocException()
        {
        }

        public EDocException(string message) : base(message) { }

        /// <summary>
        /// The base message is the error code, and the three error fields are copied from the
        /// parsed error reply.
        /// </summary>
        public EDocException(PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.Exception.Root exceptionRoot) : base(exceptionRoot.ErrorCode)
        {
            ErrorCode = exceptionRoot.ErrorCode;
            ErrorDescription = exceptionRoot.ErrorDescriptionText;
            ErrorParameterText = exceptionRoot.ErrorParameterText;
        }
        
        public String ErrorCode { get; set; }
        public String ErrorDescription { get; set; }
        public String ErrorParameterText { get; set; }

        public override string ToString()
        {
            // Puts the error code, description and parameter ahead of the standard exception text;
            // this is the text logged for each skipped case file.
            return ErrorCode + "\nDescription: " + ErrorDescription + "\nParameter: " + ErrorParameterText + "\n" + base.ToString();
        }
    }
}
