namespace PrireRel.ObdeRa.Acadre.PWS.V7 {
    using System;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://www.traen.com/2010/06/01/schema", ConfigurationName="Acadre.PWS.V7.AdvancedMultiCaseService7")]
    public interface AdvancedMultiCaseService7 {
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetCurrentMultiCaseType", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetCurrentMultiCaseTypeResponse GetCurrentMultiCaseType(GetCurrentMultiCaseTypeRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/CreateAdvancedMultiCase", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        CreateAdvancedMultiCaseResponse CreateAdvancedMultiCase(CreateAdvancedMultiCaseRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetAdvancedMultiCase", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetAdvancedMultiCaseResponse GetAdvancedMultiCase(GetAdvancedMultiCaseRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/UpdateAdvancedMultiCase", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        UpdateAdvancedMultiCaseResponse UpdateAdvancedMultiCase(UpdateAdvancedMultiCaseRequest request);
    }
}
