// The service contract and message contracts of the archive's main-document service (version 6)
// that MainDocumentService6Client implements and Acadre calls for each document's metadata; written
// from the client's wrapper methods. Also the document types the Acadre list shows and the case
// types that Acadre-PWS-Code-Generated-Classes-v6.cs names.
namespace PrireRel.ObdeRa.Acadre.PWS.V6 {
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://www.traen.com/2008/08/20", ConfigurationName="Acadre.PWS.V6.MainDocumentService6")]
    public interface MainDocumentService6 {
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2008/08/20/CreateMainDocument", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        CreateMainDocumentResponse CreateMainDocument(CreateMainDocumentRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2008/08/20/UpdateMainDocument", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        UpdateMainDocumentResponse UpdateMainDocument(UpdateMainDocumentRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2008/08/20/UpdateMainDocumentEx", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        UpdateMainDocumentExResponse UpdateMainDocumentEx(UpdateMainDocumentExRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2008/08/20/GetMainDocument", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetMainDocumentResponse GetMainDocument(GetMainDocumentRequest request);
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="CreateMainDocument", WrapperNamespace="http://www.traen.com/2008/08/20", IsWrapped=true)]
    public class CreateMainDocumentRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="CreateMainDocumentRequest", Namespace="http://www.traen.com/2008/08/20", Order=0)]
        public CreateMainDocumentRequestType CreateMainDocumentRequest1;
        
        public CreateMainDocumentRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="CreateMainDocumentResponse", WrapperNamespace="http://www.traen.com/2008/08/20", IsWrapped=true)]
    public class CreateMainDocumentResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="DocumentIdentifier", Namespace="http://www.traen.com/2008/08/20", Order=0)]
        public string DocumentIdentifier;
        
        public CreateMainDocumentResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="UpdateMainDocument", WrapperNamespace="http://www.traen.com/2008/08/20", IsWrapped=true)]
    public class UpdateMainDocumentRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="UpdateMainDocumentRequest", Namespace="http://www.traen.com/2008/08/20", Order=0)]
        public UpdateMainDocumentRequestType UpdateMainDocumentRequest1;
        
        public UpdateMainDocumentRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="UpdateMainDocumentResponse", WrapperNamespace="http://www.traen.com/2008/08/20", IsWrapped=true)]
    public class UpdateMainDocumentResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="DocumentIdentifier", Namespace="http://www.traen.com/2008/08/20", Order=0)]
        public string DocumentIdentifier;
        
        public UpdateMainDocumentResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="UpdateMainDocumentEx", WrapperNamespace="http://www.traen.com/2008/08/20", IsWrapped=true)]
    public class UpdateMainDocumentExRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="UpdateMainDocumentExRequest", Namespace="http://www.traen.com/2008/08/20", Order=0)]
        public UpdateMainDocumentExRequestType UpdateMainDocumentExRequest1;
        
        public UpdateMainDocumentExRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="UpdateMainDocumentExResponse", WrapperNamespace="http://www.traen.com/2008/08/20", IsWrapped=true)]
    public class UpdateMainDocumentExResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="DocumentIdentifier", Namespace="http://www.traen.com/2008/08/20", Order=0)]
        public string DocumentIdentifier;
        
        public UpdateMainDocumentExResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetMainDocument", WrapperNamespace="http://www.traen.com/2008/08/20", IsWrapped=true)]
    public class GetMainDocumentRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="DocumentIdentifier", Namespace="http://www.traen.com/2008/08/20", Order=0)]
        public string DocumentIdentifier;
        
        public GetMainDocumentRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetMainDocumentResponse", WrapperNamespace="http://www.traen.com/2008/08/20", IsWrapped=true)]
    public class GetMainDocumentResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="DocumentResponse", Namespace="http://www.traen.com/2008/08/20", Order=0)]
        public DocumentResponseType1 DocumentResponse;
        
        public GetMainDocumentResponse() {
        }
    }
    
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2008/08/20")]
    public partial class CreateMainDocumentRequestType {
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2008/08/20")]
    public partial class UpdateMainDocumentRequestType {
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2008/08/20")]
    public partial class UpdateMainDocumentExRequestType {
    }
    

    /// <summary>
    /// One main document: its record (registration, dates, case manager), the document and its current version.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2008/08/20")]
    public partial class DocumentResponseType1 {
        
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public RecordType Record { get; set; }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public DocumentType Document { get; set; }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=2)]
        public DocumentVersionType DocumentVersion { get; set; }
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case")]
    public partial class DocumentType {
        
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public string DocumentIdentifier { get; set; }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public string DocumentTitleText { get; set; }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=2)]
        public string DocumentCategoryCode { get; set; }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=3)]
        public string DocumentStatusCode { get; set; }
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case")]
    public partial class DocumentVersionType {
        
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public string DocumentVersionIdentifier { get; set; }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public string DocumentFileReference { get; set; }
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case", IncludeInSchema=false)]
    public enum ItemChoiceType {
        
        CommentDocumentReference,
        
        CommentText,
    }
    
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case", IncludeInSchema=false)]
    public enum ItemsChoiceType {
        
        CaseFileReference,
        
        DocumentReference,
        
        DocumentVersionReference,
        
        RecordReference,
        
        VariantTypeCode,
    }
    
    /// <summary>
    /// Base of the case file types.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case")]
    public partial class CaseFileType : object, System.ComponentModel.INotifyPropertyChanged {
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2010/06/01")]
    public partial class BUCaseFileType : CaseFileType3 {
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case")]
    public partial class AdministrativeUnitType {
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case")]
    public partial class ClassificationType {
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case")]
    public partial class PartyType {
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2008/08/20")]
    public partial class CaseOBSDateType {
    }
    

}
