namespace PrireRel.ObdeRa.Acadre.PWS.V7 {
    using System;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://www.traen.com/2010/06/01/schema", ConfigurationName="Acadre.PWS.V7.CaseService7")]
    public interface CaseService7 {
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/CreateCase", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        CreateCaseResponse CreateCase(CreateCaseRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetCase", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetCaseResponse GetCase(GetCaseRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/UpdateCase", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        UpdateCaseResponse UpdateCase(UpdateCaseRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/SearchCases", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        SearchCasesResponse SearchCases(SearchCasesRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetIdentityNumbersFromCases", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetIdentityNumbersFromCasesResponse GetIdentityNumbersFromCases(GetIdentityNumbersFromCasesRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetCasesForIdentity", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetCasesForIdentityResponse GetCasesForIdentity(GetCasesForIdentityRequest request);
    }
}
