// The service contract and message contracts of the archive's document service (version 4) that
// DocumentService4Client implements and Acadre.GetDocumentFile calls; written from the client's
// wrapper methods, which name each message member. Also the case types that v4.cs names.
namespace PrireRel.ObdeRa.Acadre.PWS.V4 {
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://www.traen.com/2007/09/06/schema", ConfigurationName="Acadre.PWS.V4.DocumentService4")]
    public interface DocumentService4 {
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2007/09/06/schema/GetPhysicalDocument", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetPhysicalDocumentResponse GetPhysicalDocument(GetPhysicalDocumentRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2007/09/06/schema/GetFileName", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetFileNameResponse GetFileName(GetFileNameRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2007/09/06/schema/LockDocument", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        LockDocumentResponse LockDocument(LockDocumentRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2007/09/06/schema/UnlockDocument", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        UnlockDocumentResponse UnlockDocument(UnlockDocumentRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2007/09/06/schema/GetLockStatus", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetLockStatusResponse GetLockStatus(GetLockStatusRequest request);
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetPhysicalDocument", WrapperNamespace="http://www.traen.com/2007/09/06/schema", IsWrapped=true)]
    public class GetPhysicalDocumentRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="FileVersionReference", Namespace="http://www.traen.com/2007/09/06/schema", Order=0)]
        public FileVersionReferenceType FileVersionReference;
        
        public GetPhysicalDocumentRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetPhysicalDocumentResponse", WrapperNamespace="http://www.traen.com/2007/09/06/schema", IsWrapped=true)]
    public class GetPhysicalDocumentResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="XMLBinary", Namespace="http://www.traen.com/2007/09/06/schema", Order=0)]
        public byte[] XMLBinary;
        
        public GetPhysicalDocumentResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetFileName", WrapperNamespace="http://www.traen.com/2007/09/06/schema", IsWrapped=true)]
    public class GetFileNameRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="FileVersionReference", Namespace="http://www.traen.com/2007/09/06/schema", Order=0)]
        public FileVersionReferenceType FileVersionReference1;
        
        public GetFileNameRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetFileNameResponse", WrapperNamespace="http://www.traen.com/2007/09/06/schema", IsWrapped=true)]
    public class GetFileNameResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="FileName", Namespace="http://www.traen.com/2007/09/06/schema", Order=0)]
        public string FileName1;
        
        public GetFileNameResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="LockDocument", WrapperNamespace="http://www.traen.com/2007/09/06/schema", IsWrapped=true)]
    public class LockDocumentRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="LockDocumentId", Namespace="http://www.traen.com/2007/09/06/schema", Order=0)]
        public string LockDocumentId;
        
        public LockDocumentRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="LockDocumentResponse", WrapperNamespace="http://www.traen.com/2007/09/06/schema", IsWrapped=true)]
    public class LockDocumentResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="LockDocumentLockStatus", Namespace="http://www.traen.com/2007/09/06/schema", Order=0)]
        public bool LockDocumentLockStatus;
        
        public LockDocumentResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="UnlockDocument", WrapperNamespace="http://www.traen.com/2007/09/06/schema", IsWrapped=true)]
    public class UnlockDocumentRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="UnlockDocumentId", Namespace="http://www.traen.com/2007/09/06/schema", Order=0)]
        public string UnlockDocumentId;
        
        public UnlockDocumentRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="UnlockDocumentResponse", WrapperNamespace="http://www.traen.com/2007/09/06/schema", IsWrapped=true)]
    public class UnlockDocumentResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="UnlockDocumentLockStatus", Namespace="http://www.traen.com/2007/09/06/schema", Order=0)]
        public bool UnlockDocumentLockStatus;
        
        public UnlockDocumentResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetLockStatus", WrapperNamespace="http://www.traen.com/2007/09/06/schema", IsWrapped=true)]
    public class GetLockStatusRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="GetLockStatusDocumentId", Namespace="http://www.traen.com/2007/09/06/schema", Order=0)]
        public string GetLockStatusDocumentId;
        
        public GetLockStatusRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetLockStatusResponse", WrapperNamespace="http://www.traen.com/2007/09/06/schema", IsWrapped=true)]
    public class GetLockStatusResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="DocumentLockStatus", Namespace="http://www.traen.com/2007/09/06/schema", Order=0)]
        public bool DocumentLockStatus;
        
        public GetLockStatusResponse() {
        }
    }
    
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case")]
    public class CommentType {
    }
    
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case")]
    public class DocumentType {
    }
    
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case")]
    public class DocumentLinkType {
    }
    
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case")]
    public class DocumentVersionType {
    }
    
}
