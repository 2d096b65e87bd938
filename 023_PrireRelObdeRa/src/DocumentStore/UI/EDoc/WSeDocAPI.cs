namespace PrireRel.ObdeRa.DocumentStore.UI.EDoc.eDocService {
    using System.Web.Services;
    using System.Web.Services.Description;
    using System.Web.Services.Protocols;

    /// <summary>
    /// SOAP 1.1 client of the eDoc web service at Url (keyword GlobalSettings eDocServiceURL): the
    /// two operations EDocClient calls, each taking one XML document as text and giving one back.
    /// The service namespace is .NET's default one, as the code names none.
    /// </summary>
    [WebServiceBinding(Name = "WSeDocAPISoap", Namespace = "http://tempuri.org/")]
    public class WSeDocAPI : SoapHttpClientProtocol {

        [SoapDocumentMethod("http://tempuri.org/SearchCaseFile", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public string SearchCaseFile(string inXml) {
            return (string)Invoke("SearchCaseFile", new object[] { inXml })[0];
        }

        [SoapDocumentMethod("http://tempuri.org/GetDocumentList", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public string GetDocumentList(string inXml) {
            return (string)Invoke("GetDocumentList", new object[] { inXml })[0];
        }
    }
}
