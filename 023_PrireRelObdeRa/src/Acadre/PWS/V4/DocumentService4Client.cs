namespace PrireRel.ObdeRa.Acadre.PWS.V4 {
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class DocumentService4Client : System.ServiceModel.ClientBase<DocumentService4>, DocumentService4 {
        
        public DocumentService4Client() {
        }
        
        public DocumentService4Client(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public DocumentService4Client(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public DocumentService4Client(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public DocumentService4Client(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetPhysicalDocumentResponse DocumentService4.GetPhysicalDocument(GetPhysicalDocumentRequest request) {
            return base.Channel.GetPhysicalDocument(request);
        }
        
        public byte[] GetPhysicalDocument(FileVersionReferenceType FileVersionReference) {
            GetPhysicalDocumentRequest inValue = new GetPhysicalDocumentRequest();
            inValue.FileVersionReference = FileVersionReference;
            GetPhysicalDocumentResponse retVal = ((DocumentService4)(this)).GetPhysicalDocument(inValue);
            return retVal.XMLBinary;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetFileNameResponse DocumentService4.GetFileName(GetFileNameRequest request) {
            return base.Channel.GetFileName(request);
        }
        
        public string GetFileName(FileVersionReferenceType FileVersionReference1) {
            GetFileNameRequest inValue = new GetFileNameRequest();
            inValue.FileVersionReference1 = FileVersionReference1;
            GetFileNameResponse retVal = ((DocumentService4)(this)).GetFileName(inValue);
            return retVal.FileName1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        LockDocumentResponse DocumentService4.LockDocument(LockDocumentRequest request) {
            return base.Channel.LockDocument(request);
        }
        
        public bool LockDocument(string LockDocumentId) {
            LockDocumentRequest inValue = new LockDocumentRequest();
            inValue.LockDocumentId = LockDocumentId;
            LockDocumentResponse retVal = ((DocumentService4)(this)).LockDocument(inValue);
            return retVal.LockDocumentLockStatus;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        UnlockDocumentResponse DocumentService4.UnlockDocument(UnlockDocumentRequest request) {
            return base.Channel.UnlockDocument(request);
        }
        
        public bool UnlockDocument(string UnlockDocumentId) {
            UnlockDocumentRequest inValue = new UnlockDocumentRequest();
            inValue.UnlockDocumentId = UnlockDocumentId;
            UnlockDocumentResponse retVal = ((DocumentService4)(this)).UnlockDocument(inValue);
            return retVal.UnlockDocumentLockStatus;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetLockStatusResponse DocumentService4.GetLockStatus(GetLockStatusRequest request) {
            return base.Channel.GetLockStatus(request);
        }
        
        public bool GetLockStatus(string GetLockStatusDocumentId) {
            GetLockStatusRequest inValue = new GetLockStatusRequest();
            inValue.GetLockStatusDocumentId = GetLockStatusDocumentId;
            GetLockStatusResponse retVal = ((DocumentService4)(this)).GetLockStatus(inValue);
            return retVal.DocumentLockStatus;
        }
    }
}
