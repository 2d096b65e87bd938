namespace PrireRel.ObdeRa.Acadre.PWS.V4 {
    using System.Diagnostics.CodeAnalysis;
    
    
    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [SuppressMessage("Microsoft.Maintainability", "CA1506:AvoidExcessiveClassCoupling")]
    [SuppressMessage("Microsoft.Design", "CA1062:Validate arguments of public methods", 
        MessageId="0")]
    public class MainDocumentService4Client : System.ServiceModel.ClientBase<MainDocumentService4>, MainDocumentService4 {
        public MainDocumentService4Client() {
        }
        
        public MainDocumentService4Client(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public MainDocumentService4Client(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public MainDocumentService4Client(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public MainDocumentService4Client(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateMainDocumentResponse MainDocumentService4.CreateMainDocument(CreateMainDocumentRequest request) {
            return this.Channel.CreateMainDocument(request);
        }
        
        public string CreateMainDocument(PrireRel.ObdeRa.Acadre.PWS.V4.CreateMainDocumentRequestType CreateMainDocumentRequest1) {
            CreateMainDocumentRequest inValue = new CreateMainDocumentRequest();
            inValue.CreateMainDocumentRequest1 = CreateMainDocumentRequest1;
            CreateMainDocumentResponse retVal = ((MainDocumentService4)(this)).CreateMainDocument(inValue);
            return retVal.DocumentIdentifier;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetMainDocumentResponse MainDocumentService4.GetMainDocument(GetMainDocumentRequest request) {
            return this.Channel.GetMainDocument(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V4.DocumentResponseType GetMainDocument(string DocumentIdentifier) {
            GetMainDocumentRequest inValue = new GetMainDocumentRequest();
            inValue.DocumentIdentifier = DocumentIdentifier;
            GetMainDocumentResponse retVal = ((MainDocumentService4)(this)).GetMainDocument(inValue);
            return retVal.DocumentResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetAllDocumentsResponse MainDocumentService4.GetAllDocuments(GetAllDocumentsRequest request) {
            return this.Channel.GetAllDocuments(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V4.DocumentResponseType[] GetAllDocuments(string CaseFileIdentifier) {
            GetAllDocumentsRequest inValue = new GetAllDocumentsRequest();
            inValue.CaseFileIdentifier = CaseFileIdentifier;
            GetAllDocumentsResponse retVal = ((MainDocumentService4)(this)).GetAllDocuments(inValue);
            return retVal.ArrayOfDocuments;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        UpdateMainDocumentResponse MainDocumentService4.UpdateMainDocument(UpdateMainDocumentRequest request) {
            return this.Channel.UpdateMainDocument(request);
        }
        
        public string UpdateMainDocument(PrireRel.ObdeRa.Acadre.PWS.V4.UpdateMainDocumentRequestType UpdateMainDocumentRequest1) {
            UpdateMainDocumentRequest inValue = new UpdateMainDocumentRequest();
            inValue.UpdateMainDocumentRequest1 = UpdateMainDocumentRequest1;
            UpdateMainDocumentResponse retVal = ((MainDocumentService4)(this)).UpdateMainDocument(inValue);
            return retVal.DocumentIdentifier;
        }
    }
}
