namespace PrireRel.ObdeRa.Acadre.PWS.V6 {
    using PrireRel.ObdeRa.Properties;
    using System.Xml.Serialization;
    using System.ServiceModel;
    using System.CodeDom.Compiler;
    
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class ConfigurationService1Client : System.ServiceModel.ClientBase<ConfigurationService1>, ConfigurationService1 {
        
        public ConfigurationService1Client() {
        }
        
        public ConfigurationService1Client(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public ConfigurationService1Client(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public ConfigurationService1Client(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public ConfigurationService1Client(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetCaseTypeListResponse PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1.GetCaseTypeList(PrireRel.ObdeRa.Acadre.PWS.V6.GetCaseTypeListRequest request) {
            return base.Channel.GetCaseTypeList(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.CaseTypeType[] GetCaseTypeList(PrireRel.ObdeRa.Acadre.PWS.V6.EmptyRequestType GetCaseTypeListEmptyRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetCaseTypeListRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetCaseTypeListRequest();
            inValue.GetCaseTypeListEmptyRequest = GetCaseTypeListEmptyRequest;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetCaseTypeListResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1)(this)).GetCaseTypeList(inValue);
            return retVal.CaseTypeListResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetCaseStatusListResponse PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1.GetCaseStatusList(PrireRel.ObdeRa.Acadre.PWS.V6.GetCaseStatusListRequest request) {
            return base.Channel.GetCaseStatusList(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.CaseStatusType[] GetCaseStatusList(PrireRel.ObdeRa.Acadre.PWS.V6.EmptyRequestType GetCaseStatusListEmptyRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetCaseStatusListRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetCaseStatusListRequest();
            inValue.GetCaseStatusListEmptyRequest = GetCaseStatusListEmptyRequest;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetCaseStatusListResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1)(this)).GetCaseStatusList(inValue);
            return retVal.CaseStatusListResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetDocumentTypeListResponse PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1.GetDocumentTypeList(PrireRel.ObdeRa.Acadre.PWS.V6.GetDocumentTypeListRequest request) {
            return base.Channel.GetDocumentTypeList(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.DocumentTypeType[] GetDocumentTypeList(PrireRel.ObdeRa.Acadre.PWS.V6.EmptyRequestType GetDocumentTypeListEmptyRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetDocumentTypeListRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetDocumentTypeListRequest();
            inValue.GetDocumentTypeListEmptyRequest = GetDocumentTypeListEmptyRequest;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetDocumentTypeListResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1)(this)).GetDocumentTypeList(inValue);
            return retVal.DocumentTypeListResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetMainDocumentTypeListResponse PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1.GetMainDocumentTypeList(PrireRel.ObdeRa.Acadre.PWS.V6.GetMainDocumentTypeListRequest request) {
            return base.Channel.GetMainDocumentTypeList(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.MainDocumentTypeType[] GetMainDocumentTypeList(PrireRel.ObdeRa.Acadre.PWS.V6.EmptyRequestType GetMainDocumentTypeListEmptyRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetMainDocumentTypeListRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetMainDocumentTypeListRequest();
            inValue.GetMainDocumentTypeListEmptyRequest = GetMainDocumentTypeListEmptyRequest;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetMainDocumentTypeListResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1)(this)).GetMainDocumentTypeList(inValue);
            return retVal.MainDocumentTypeListResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetDocumentStatusListResponse PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1.GetDocumentStatusList(PrireRel.ObdeRa.Acadre.PWS.V6.GetDocumentStatusListRequest request) {
            return base.Channel.GetDocumentStatusList(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.DocumentStatusType[] GetDocumentStatusList(PrireRel.ObdeRa.Acadre.PWS.V6.EmptyRequestType GetDocumentStatusListEmptyRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetDocumentStatusListRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetDocumentStatusListRequest();
            inValue.GetDocumentStatusListEmptyRequest = GetDocumentStatusListEmptyRequest;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetDocumentStatusListResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1)(this)).GetDocumentStatusList(inValue);
            return retVal.DocumentStatusListResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetMainDocumentStatusListResponse PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1.GetMainDocumentStatusList(PrireRel.ObdeRa.Acadre.PWS.V6.GetMainDocumentStatusListRequest request) {
            return base.Channel.GetMainDocumentStatusList(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.MainDocumentStatusType[] GetMainDocumentStatusList(PrireRel.ObdeRa.Acadre.PWS.V6.EmptyRequestType GetMainDocumentStatusListEmptyRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetMainDocumentStatusListRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetMainDocumentStatusListRequest();
            inValue.GetMainDocumentStatusListEmptyRequest = GetMainDocumentStatusListEmptyRequest;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetMainDocumentStatusListResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1)(this)).GetMainDocumentStatusList(inValue);
            return retVal.MainDocumentStatusListResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetDocumentCategoryListResponse PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1.GetDocumentCategoryList(PrireRel.ObdeRa.Acadre.PWS.V6.GetDocumentCategoryListRequest request) {
            return base.Channel.GetDocumentCategoryList(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.DocumentCategoryType[] GetDocumentCategoryList(PrireRel.ObdeRa.Acadre.PWS.V6.EmptyRequestType GetDocumentCategoryListEmptyRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetDocumentCategoryListRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetDocumentCategoryListRequest();
            inValue.GetDocumentCategoryListEmptyRequest = GetDocumentCategoryListEmptyRequest;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetDocumentCategoryListResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1)(this)).GetDocumentCategoryList(inValue);
            return retVal.DocumentCategoryListResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetAccessCodeListResponse PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1.GetAccessCodeList(PrireRel.ObdeRa.Acadre.PWS.V6.GetAccessCodeListRequest request) {
            return base.Channel.GetAccessCodeList(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.AccessCodeType[] GetAccessCodeList(PrireRel.ObdeRa.Acadre.PWS.V6.AccessCodeRequestType AccessCodeRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetAccessCodeListRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetAccessCodeListRequest();
            inValue.AccessCodeRequest = AccessCodeRequest;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetAccessCodeListResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1)(this)).GetAccessCodeList(inValue);
            return retVal.AccessCodeListResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetAccessLevelListResponse PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1.GetAccessLevelList(PrireRel.ObdeRa.Acadre.PWS.V6.GetAccessLevelListRequest request) {
            return base.Channel.GetAccessLevelList(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.AccessLevelType[] GetAccessLevelList(PrireRel.ObdeRa.Acadre.PWS.V6.EmptyRequestType GetAccessLevelListEmptyRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetAccessLevelListRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetAccessLevelListRequest();
            inValue.GetAccessLevelListEmptyRequest = GetAccessLevelListEmptyRequest;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetAccessLevelListResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1)(this)).GetAccessLevelList(inValue);
            return retVal.AccessLevelListResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetAccessGroupListResponse PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1.GetAccessGroupList(PrireRel.ObdeRa.Acadre.PWS.V6.GetAccessGroupListRequest request) {
            return base.Channel.GetAccessGroupList(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.AccessGroupType[] GetAccessGroupList(PrireRel.ObdeRa.Acadre.PWS.V6.AccessGroupRequestType AccessGroupRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetAccessGroupListRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetAccessGroupListRequest();
            inValue.AccessGroupRequest = AccessGroupRequest;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetAccessGroupListResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1)(this)).GetAccessGroupList(inValue);
            return retVal.AccessGroupListResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetUserPrimaryAdminUnitResponse PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1.GetUserPrimaryAdminUnit(PrireRel.ObdeRa.Acadre.PWS.V6.GetUserPrimaryAdminUnitRequest request) {
            return base.Channel.GetUserPrimaryAdminUnit(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.AdminUnitType GetUserPrimaryAdminUnit(PrireRel.ObdeRa.Acadre.PWS.V6.UserPrimaryAdminUnitRequestType PrimaryAdminUnitRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetUserPrimaryAdminUnitRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetUserPrimaryAdminUnitRequest();
            inValue.PrimaryAdminUnitRequest = PrimaryAdminUnitRequest;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetUserPrimaryAdminUnitResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1)(this)).GetUserPrimaryAdminUnit(inValue);
            return retVal.PrimaryAdminUnitResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetAdminUnitListResponse PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1.GetAdminUnitList(PrireRel.ObdeRa.Acadre.PWS.V6.GetAdminUnitListRequest request) {
            return base.Channel.GetAdminUnitList(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.AdminUnitType[] GetAdminUnitList(PrireRel.ObdeRa.Acadre.PWS.V6.EmptyRequestType GetAdminUnitListEmptyRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetAdminUnitListRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetAdminUnitListRequest();
            inValue.GetAdminUnitListEmptyRequest = GetAdminUnitListEmptyRequest;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetAdminUnitListResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1)(this)).GetAdminUnitList(inValue);
            return retVal.AdminUnitListResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetUserListResponse PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1.GetUserList(PrireRel.ObdeRa.Acadre.PWS.V6.GetUserListRequest request) {
            return base.Channel.GetUserList(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.UserType[] GetUserList(PrireRel.ObdeRa.Acadre.PWS.V6.EmptyRequestType GetUserListEmptyRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetUserListRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetUserListRequest();
            inValue.GetUserListEmptyRequest = GetUserListEmptyRequest;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetUserListResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1)(this)).GetUserList(inValue);
            return retVal.UserListResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetCategoryListResponse PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1.GetCategoryList(PrireRel.ObdeRa.Acadre.PWS.V6.GetCategoryListRequest request) {
            return base.Channel.GetCategoryList(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.ClassificationCategoryType[] GetCategoryList(PrireRel.ObdeRa.Acadre.PWS.V6.EmptyRequestType GetCategoryListEmptyRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetCategoryListRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetCategoryListRequest();
            inValue.GetCategoryListEmptyRequest = GetCategoryListEmptyRequest;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetCategoryListResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1)(this)).GetCategoryList(inValue);
            return retVal.CategoryListResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetDiscardRuleListResponse PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1.GetDiscardRuleList(PrireRel.ObdeRa.Acadre.PWS.V6.GetDiscardRuleListRequest request) {
            return base.Channel.GetDiscardRuleList(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.DiscardRuleType[] GetDiscardRuleList(PrireRel.ObdeRa.Acadre.PWS.V6.EmptyRequestType GetDiscardRuleListEmptyRequest) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetDiscardRuleListRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetDiscardRuleListRequest();
            inValue.GetDiscardRuleListEmptyRequest = GetDiscardRuleListEmptyRequest;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetDiscardRuleListResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1)(this)).GetDiscardRuleList(inValue);
            return retVal.DiscardRuleListResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetErrorTypeResponse PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1.GetErrorType(PrireRel.ObdeRa.Acadre.PWS.V6.GetErrorTypeRequest request) {
            return base.Channel.GetErrorType(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.ErrorListEnum GetErrorType(string ErrorCode) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetErrorTypeRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetErrorTypeRequest();
            inValue.ErrorCode = ErrorCode;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetErrorTypeResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1)(this)).GetErrorType(inValue);
            return retVal.ErrorType;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetPartyRelationListResponse PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1.GetPartyRelationList(PrireRel.ObdeRa.Acadre.PWS.V6.GetPartyRelationListRequest request) {
            return base.Channel.GetPartyRelationList(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.PartyRelationType[] GetPartyRelationList(string CaseTypeLiteral) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetPartyRelationListRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetPartyRelationListRequest();
            inValue.CaseTypeLiteral = CaseTypeLiteral;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetPartyRelationListResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.ConfigurationService1)(this)).GetPartyRelationList(inValue);
            return retVal.PartyRelationList;
        }
    }
}
