// The client of the archive's configuration service (version 7) that Acadre creates by reflection;
// written from its service contract ConfigurationService7 and the lists Acadre.Initialize reads.
namespace PrireRel.ObdeRa.Acadre.PWS.V7 {
    
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class ConfigurationService7Client : System.ServiceModel.ClientBase<ConfigurationService7>, ConfigurationService7 {
        
        public ConfigurationService7Client() {
        }
        
        public ConfigurationService7Client(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public ConfigurationService7Client(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public ConfigurationService7Client(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public ConfigurationService7Client(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCaseTypeListResponse ConfigurationService7.GetCaseTypeList(GetCaseTypeListRequest request) {
            return base.Channel.GetCaseTypeList(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCaseStatusListResponse ConfigurationService7.GetCaseStatusList(GetCaseStatusListRequest request) {
            return base.Channel.GetCaseStatusList(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetDocumentTypeListResponse ConfigurationService7.GetDocumentTypeList(GetDocumentTypeListRequest request) {
            return base.Channel.GetDocumentTypeList(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetMainDocumentTypeListResponse ConfigurationService7.GetMainDocumentTypeList(GetMainDocumentTypeListRequest request) {
            return base.Channel.GetMainDocumentTypeList(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetDocumentStatusListResponse ConfigurationService7.GetDocumentStatusList(GetDocumentStatusListRequest request) {
            return base.Channel.GetDocumentStatusList(request);
        }
        
        public DocumentStatusType[] GetDocumentStatusList(EmptyRequestType GetDocumentStatusListEmptyRequest) {
            GetDocumentStatusListRequest inValue = new GetDocumentStatusListRequest();
            inValue.GetDocumentStatusListEmptyRequest = GetDocumentStatusListEmptyRequest;
            GetDocumentStatusListResponse retVal = ((ConfigurationService7)(this)).GetDocumentStatusList(inValue);
            return retVal.DocumentStatusListResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetMainDocumentStatusListResponse ConfigurationService7.GetMainDocumentStatusList(GetMainDocumentStatusListRequest request) {
            return base.Channel.GetMainDocumentStatusList(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetDocumentCategoryListResponse ConfigurationService7.GetDocumentCategoryList(GetDocumentCategoryListRequest request) {
            return base.Channel.GetDocumentCategoryList(request);
        }
        
        public DocumentCategoryType[] GetDocumentCategoryList(EmptyRequestType GetDocumentCategoryListEmptyRequest) {
            GetDocumentCategoryListRequest inValue = new GetDocumentCategoryListRequest();
            inValue.GetDocumentCategoryListEmptyRequest = GetDocumentCategoryListEmptyRequest;
            GetDocumentCategoryListResponse retVal = ((ConfigurationService7)(this)).GetDocumentCategoryList(inValue);
            return retVal.DocumentCategoryListResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetAccessCodeListResponse ConfigurationService7.GetAccessCodeList(GetAccessCodeListRequest request) {
            return base.Channel.GetAccessCodeList(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetAccessLevelListResponse ConfigurationService7.GetAccessLevelList(GetAccessLevelListRequest request) {
            return base.Channel.GetAccessLevelList(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetAccessGroupListResponse ConfigurationService7.GetAccessGroupList(GetAccessGroupListRequest request) {
            return base.Channel.GetAccessGroupList(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetAdminUnitListResponse ConfigurationService7.GetAdminUnitList(GetAdminUnitListRequest request) {
            return base.Channel.GetAdminUnitList(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetUserListResponse ConfigurationService7.GetUserList(GetUserListRequest request) {
            return base.Channel.GetUserList(request);
        }
        
        public UserType[] GetUserList(EmptyRequestType GetUserListEmptyRequest) {
            GetUserListRequest inValue = new GetUserListRequest();
            inValue.GetUserListEmptyRequest = GetUserListEmptyRequest;
            GetUserListResponse retVal = ((ConfigurationService7)(this)).GetUserList(inValue);
            return retVal.UserListResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetUserPrimaryAdminUnitResponse ConfigurationService7.GetUserPrimaryAdminUnit(GetUserPrimaryAdminUnitRequest request) {
            return base.Channel.GetUserPrimaryAdminUnit(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCategoryListResponse ConfigurationService7.GetCategoryList(GetCategoryListRequest request) {
            return base.Channel.GetCategoryList(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetDiscardRuleListResponse ConfigurationService7.GetDiscardRuleList(GetDiscardRuleListRequest request) {
            return base.Channel.GetDiscardRuleList(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetErrorTypeResponse ConfigurationService7.GetErrorType(GetErrorTypeRequest request) {
            return base.Channel.GetErrorType(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetPartyRelationListResponse ConfigurationService7.GetPartyRelationList(GetPartyRelationListRequest request) {
            return base.Channel.GetPartyRelationList(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCaseSubTypesResponse ConfigurationService7.GetCaseSubTypes(GetCaseSubTypesRequest request) {
            return base.Channel.GetCaseSubTypes(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCaseArrangementTypesResponse ConfigurationService7.GetCaseArrangementTypes(GetCaseArrangementTypesRequest request) {
            return base.Channel.GetCaseArrangementTypes(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCaseEducationClassesResponse ConfigurationService7.GetCaseEducationClasses(GetCaseEducationClassesRequest request) {
            return base.Channel.GetCaseEducationClasses(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCaseGrantLevelsResponse ConfigurationService7.GetCaseGrantLevels(GetCaseGrantLevelsRequest request) {
            return base.Channel.GetCaseGrantLevels(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCaseGuardianParentTypesResponse ConfigurationService7.GetCaseGuardianParentTypes(GetCaseGuardianParentTypesRequest request) {
            return base.Channel.GetCaseGuardianParentTypes(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCaseServiceTypesResponse ConfigurationService7.GetCaseServiceTypes(GetCaseServiceTypesRequest request) {
            return base.Channel.GetCaseServiceTypes(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCaseSpecialistTypesResponse ConfigurationService7.GetCaseSpecialistTypes(GetCaseSpecialistTypesRequest request) {
            return base.Channel.GetCaseSpecialistTypes(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCaseRecommendationTypesResponse ConfigurationService7.GetCaseRecommendationTypes(GetCaseRecommendationTypesRequest request) {
            return base.Channel.GetCaseRecommendationTypes(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCaseEvaluationTypesResponse ConfigurationService7.GetCaseEvaluationTypes(GetCaseEvaluationTypesRequest request) {
            return base.Channel.GetCaseEvaluationTypes(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCaseEducationCategoriesResponse ConfigurationService7.GetCaseEducationCategories(GetCaseEducationCategoriesRequest request) {
            return base.Channel.GetCaseEducationCategories(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCaseSubRecommendationTypesResponse ConfigurationService7.GetCaseSubRecommendationTypes(GetCaseSubRecommendationTypesRequest request) {
            return base.Channel.GetCaseSubRecommendationTypes(request);
        }
    }
}
