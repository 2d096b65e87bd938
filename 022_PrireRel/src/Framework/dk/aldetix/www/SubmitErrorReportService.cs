/*
 * SOAP client for a remote error-report service, built on SoapHttpClientProtocol with RPC-style
 * calls in the urn:DefaultNamespace namespace. It offers two operations: submitting an error
 * report as XML with a screenshot flag, and submitting a screenshot for an id. Each operation has
 * a blocking call plus a Begin/End pair for asynchronous use. The base class maps the object array
 * onto the method's parameters in order and returns the reply parts as an object array.
 */
using System.Diagnostics;

using System;
using System.Xml.Serialization;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.ComponentModel;



namespace PrireRel.Framework.dk.aldetix.www {
    using System.Xml.Serialization;
    using System.Web.Services;


    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="DominoSoapBinding", Namespace="urn:DefaultNamespace")]
    public class SubmitErrorReportService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        /// <remarks/>
        public SubmitErrorReportService() {
            // Fixed endpoint; callers can assign Url afterwards to point somewhere else.
            this.Url = "http://www.errorreports.example:80/C125726C0048AA72/SubmitErrorReport?OpenWebService";
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="urn:DefaultNamespace", ResponseNamespace="urn:DefaultNamespace")]
        [return: System.Xml.Serialization.SoapElementAttribute("SUBMITERRORREPORTReturn")]
        public string SUBMITERRORREPORT(string XML, bool SCREENSHOT) {
            // The argument order must match the method's parameter order, XML and then SCREENSHOT.
            object[] results = this.Invoke("SUBMITERRORREPORT", new object[] {
                        XML,
                        SCREENSHOT});
            // The return part, named SUBMITERRORREPORTReturn, is the first result element and is
            // cast to string.
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSUBMITERRORREPORT(string XML, bool SCREENSHOT, System.AsyncCallback callback, object asyncState) {
            // Starts the same request without blocking; the callback and state go to the base
            // class, and EndSUBMITERRORREPORT reads the reply.
            return this.BeginInvoke("SUBMITERRORREPORT", new object[] {
                        XML,
                        SCREENSHOT}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndSUBMITERRORREPORT(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="urn:DefaultNamespace", ResponseNamespace="urn:DefaultNamespace")]
        [return: System.Xml.Serialization.SoapElementAttribute("SUBMITSCREENSHOTReturn")]
        public bool SUBMITSCREENSHOT(string ID, string SCREENSHOT) {
            object[] results = this.Invoke("SUBMITSCREENSHOT", new object[] {
                        ID,
                        SCREENSHOT});
            // Same shape as the report call, with the result cast to bool.
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginSUBMITSCREENSHOT(string ID, string SCREENSHOT, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SUBMITSCREENSHOT", new object[] {
                        ID,
                        SCREENSHOT}, callback, asyncState);
        }
        
        /// <remarks/>
        public bool EndSUBMITSCREENSHOT(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((bool)(results[0]));
        }
    }
}
