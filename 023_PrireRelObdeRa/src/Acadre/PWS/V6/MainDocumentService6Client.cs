#pragma warning disable 1591

namespace PrireRel.ObdeRa.Acadre.PWS.V6 {
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class MainDocumentService6Client : System.ServiceModel.ClientBase<MainDocumentService6>, MainDocumentService6 {
        
        public MainDocumentService6Client() {
        }
        
        public MainDocumentService6Client(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public MainDocumentService6Client(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public MainDocumentService6Client(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public MainDocumentService6Client(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateMainDocumentResponse MainDocumentService6.CreateMainDocument(CreateMainDocumentRequest request) {
            return base.Channel.CreateMainDocument(request);
        }
        
        public string CreateMainDocument(CreateMainDocumentRequestType CreateMainDocumentRequest1) {
            CreateMainDocumentRequest inValue = new CreateMainDocumentRequest();
            inValue.CreateMainDocumentRequest1 = CreateMainDocumentRequest1;
            CreateMainDocumentResponse retVal = ((MainDocumentService6)(this)).CreateMainDocument(inValue);
            return retVal.DocumentIdentifier;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        UpdateMainDocumentResponse MainDocumentService6.UpdateMainDocument(UpdateMainDocumentRequest request) {
            return base.Channel.UpdateMainDocument(request);
        }
        
        public string UpdateMainDocument(UpdateMainDocumentRequestType UpdateMainDocumentRequest1) {
            UpdateMainDocumentRequest inValue = new UpdateMainDocumentRequest();
            inValue.UpdateMainDocumentRequest1 = UpdateMainDocumentRequest1;
            UpdateMainDocumentResponse retVal = ((MainDocumentService6)(this)).UpdateMainDocument(inValue);
            return retVal.DocumentIdentifier;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        UpdateMainDocumentExResponse MainDocumentService6.UpdateMainDocumentEx(UpdateMainDocumentExRequest request) {
            return base.Channel.UpdateMainDocumentEx(request);
        }
        
        public string UpdateMainDocumentEx(UpdateMainDocumentExRequestType UpdateMainDocumentExRequest1) {
            UpdateMainDocumentExRequest inValue = new UpdateMainDocumentExRequest();
            inValue.UpdateMainDocumentExRequest1 = UpdateMainDocumentExRequest1;
            UpdateMainDocumentExResponse retVal = ((MainDocumentService6)(this)).UpdateMainDocumentEx(inValue);
            return retVal.DocumentIdentifier;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetMainDocumentResponse MainDocumentService6.GetMainDocument(GetMainDocumentRequest request) {
            return base.Channel.GetMainDocument(request);
        }
        
        public DocumentResponseType1 GetMainDocument(string DocumentIdentifier) {
            GetMainDocumentRequest inValue = new GetMainDocumentRequest();
            inValue.DocumentIdentifier = DocumentIdentifier;
            GetMainDocumentResponse retVal = ((MainDocumentService6)(this)).GetMainDocument(inValue);
            return retVal.DocumentResponse;
        }
    }
}
