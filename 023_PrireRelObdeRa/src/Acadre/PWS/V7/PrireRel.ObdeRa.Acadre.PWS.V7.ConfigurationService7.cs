namespace PrireRel.ObdeRa.Acadre.PWS.V7 {
    using System;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://www.traen.com/2010/06/01/schema", ConfigurationName="Acadre.PWS.V7.ConfigurationService7")]
    public interface ConfigurationService7 {
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetCaseTypeList", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetCaseTypeListResponse GetCaseTypeList(GetCaseTypeListRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetCaseStatusList", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetCaseStatusListResponse GetCaseStatusList(GetCaseStatusListRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetDocumentTypeList", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetDocumentTypeListResponse GetDocumentTypeList(GetDocumentTypeListRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetMainDocumentTypeList", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetMainDocumentTypeListResponse GetMainDocumentTypeList(GetMainDocumentTypeListRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetDocumentStatusList", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetDocumentStatusListResponse GetDocumentStatusList(GetDocumentStatusListRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetMainDocumentStatusList", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetMainDocumentStatusListResponse GetMainDocumentStatusList(GetMainDocumentStatusListRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetDocumentCategoryList", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetDocumentCategoryListResponse GetDocumentCategoryList(GetDocumentCategoryListRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetAccessCodeList", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetAccessCodeListResponse GetAccessCodeList(GetAccessCodeListRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetAccessLevelList", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetAccessLevelListResponse GetAccessLevelList(GetAccessLevelListRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetAccessGroupList", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetAccessGroupListResponse GetAccessGroupList(GetAccessGroupListRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetAdminUnitList", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetAdminUnitListResponse GetAdminUnitList(GetAdminUnitListRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetUserList", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetUserListResponse GetUserList(GetUserListRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetUserPrimaryAdminUnit", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetUserPrimaryAdminUnitResponse GetUserPrimaryAdminUnit(GetUserPrimaryAdminUnitRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetCategoryList", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetCategoryListResponse GetCategoryList(GetCategoryListRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetDiscardRuleList", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetDiscardRuleListResponse GetDiscardRuleList(GetDiscardRuleListRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetErrorType", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetErrorTypeResponse GetErrorType(GetErrorTypeRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetPartyRelationList", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetPartyRelationListResponse GetPartyRelationList(GetPartyRelationListRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetCaseSubTypes", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetCaseSubTypesResponse GetCaseSubTypes(GetCaseSubTypesRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetCaseArrangementTypes", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetCaseArrangementTypesResponse GetCaseArrangementTypes(GetCaseArrangementTypesRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetCaseEducationClasses", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetCaseEducationClassesResponse GetCaseEducationClasses(GetCaseEducationClassesRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetCaseGrantLevels", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetCaseGrantLevelsResponse GetCaseGrantLevels(GetCaseGrantLevelsRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetCaseGuardianParentTypes", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetCaseGuardianParentTypesResponse GetCaseGuardianParentTypes(GetCaseGuardianParentTypesRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetCaseServiceTypes", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetCaseServiceTypesResponse GetCaseServiceTypes(GetCaseServiceTypesRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetCaseSpecialistTypes", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetCaseSpecialistTypesResponse GetCaseSpecialistTypes(GetCaseSpecialistTypesRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetCaseRecommendationTypes", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetCaseRecommendationTypesResponse GetCaseRecommendationTypes(GetCaseRecommendationTypesRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetCaseEvaluationTypes", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetCaseEvaluationTypesResponse GetCaseEvaluationTypes(GetCaseEvaluationTypesRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetCaseEducationCategories", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetCaseEducationCategoriesResponse GetCaseEducationCategories(GetCaseEducationCategoriesRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://www.traen.com/2010/06/01/schema/GetCaseSubRecommendationTypes", ReplyAction="*")]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchContactCriterionType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(AddressCompleteType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(MultiCaseType))]
        [System.ServiceModel.ServiceKnownTypeAttribute(typeof(SearchCaseCriterionType))]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        GetCaseSubRecommendationTypesResponse GetCaseSubRecommendationTypes(GetCaseSubRecommendationTypesRequest request);
    }
}
