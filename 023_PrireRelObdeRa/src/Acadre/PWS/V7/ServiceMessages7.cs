// The message contracts of CaseService7 and ConfigurationService7, and the data types that the
// operations Acadre calls carry. Operations nothing calls get messages without members.
namespace PrireRel.ObdeRa.Acadre.PWS.V7 {
    
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="CreateCase", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class CreateCaseRequest {
        
        public CreateCaseRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="CreateCaseResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class CreateCaseResponse {
        
        public CreateCaseResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCase", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseRequest {
        
        public GetCaseRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseResponse {
        
        public GetCaseResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="UpdateCase", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class UpdateCaseRequest {
        
        public UpdateCaseRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="UpdateCaseResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class UpdateCaseResponse {
        
        public UpdateCaseResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="SearchCases", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class SearchCasesRequest {
        
        public SearchCasesRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="SearchCasesResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class SearchCasesResponse {
        
        public SearchCasesResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetIdentityNumbersFromCases", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetIdentityNumbersFromCasesRequest {
        
        public GetIdentityNumbersFromCasesRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetIdentityNumbersFromCasesResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetIdentityNumbersFromCasesResponse {
        
        public GetIdentityNumbersFromCasesResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCasesForIdentity", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCasesForIdentityRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="IdentityNumber", Namespace="http://www.traen.com/2010/06/01/schema", Order=0)]
        public string IdentityNumber;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="CaseFileManagerReference", Namespace="http://www.traen.com/2010/06/01/schema", Order=1)]
        public string CaseFileManagerReference;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="AdministrativeUnitReference", Namespace="http://www.traen.com/2010/06/01/schema", Order=2)]
        public string AdministrativeUnitReference;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="RestrictToCaseTypes", Namespace="http://www.traen.com/2010/06/01/schema", Order=3)]
        public string[] RestrictToCaseTypes;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="InClassesContainingSearchItem", Namespace="http://www.traen.com/2010/06/01/schema", Order=4)]
        public ClassificationCriterionType[] InClassesContainingSearchItem;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="RestrictToCaseStatuses", Namespace="http://www.traen.com/2010/06/01/schema", Order=5)]
        public string[] RestrictToCaseStatuses;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="IncludeDocuments", Namespace="http://www.traen.com/2010/06/01/schema", Order=6)]
        public bool IncludeDocuments;
        
        public GetCasesForIdentityRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCasesForIdentityResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCasesForIdentityResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="CasesForIdentity", Namespace="http://www.traen.com/2010/06/01/schema", Order=0)]
        public CaseContainerType[] CasesForIdentity;
        
        public GetCasesForIdentityResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseTypeList", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseTypeListRequest {
        
        public GetCaseTypeListRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseTypeListResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseTypeListResponse {
        
        public GetCaseTypeListResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseStatusList", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseStatusListRequest {
        
        public GetCaseStatusListRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseStatusListResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseStatusListResponse {
        
        public GetCaseStatusListResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetDocumentTypeList", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetDocumentTypeListRequest {
        
        public GetDocumentTypeListRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetDocumentTypeListResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetDocumentTypeListResponse {
        
        public GetDocumentTypeListResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetMainDocumentTypeList", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetMainDocumentTypeListRequest {
        
        public GetMainDocumentTypeListRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetMainDocumentTypeListResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetMainDocumentTypeListResponse {
        
        public GetMainDocumentTypeListResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetDocumentStatusList", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetDocumentStatusListRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="GetDocumentStatusListEmptyRequest", Namespace="http://www.traen.com/2010/06/01/schema", Order=0)]
        public EmptyRequestType GetDocumentStatusListEmptyRequest;
        
        public GetDocumentStatusListRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetDocumentStatusListResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetDocumentStatusListResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="DocumentStatusListResponse", Namespace="http://www.traen.com/2010/06/01/schema", Order=0)]
        public DocumentStatusType[] DocumentStatusListResponse;
        
        public GetDocumentStatusListResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetMainDocumentStatusList", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetMainDocumentStatusListRequest {
        
        public GetMainDocumentStatusListRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetMainDocumentStatusListResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetMainDocumentStatusListResponse {
        
        public GetMainDocumentStatusListResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetDocumentCategoryList", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetDocumentCategoryListRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="GetDocumentCategoryListEmptyRequest", Namespace="http://www.traen.com/2010/06/01/schema", Order=0)]
        public EmptyRequestType GetDocumentCategoryListEmptyRequest;
        
        public GetDocumentCategoryListRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetDocumentCategoryListResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetDocumentCategoryListResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="DocumentCategoryListResponse", Namespace="http://www.traen.com/2010/06/01/schema", Order=0)]
        public DocumentCategoryType[] DocumentCategoryListResponse;
        
        public GetDocumentCategoryListResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetAccessCodeList", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetAccessCodeListRequest {
        
        public GetAccessCodeListRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetAccessCodeListResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetAccessCodeListResponse {
        
        public GetAccessCodeListResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetAccessLevelList", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetAccessLevelListRequest {
        
        public GetAccessLevelListRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetAccessLevelListResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetAccessLevelListResponse {
        
        public GetAccessLevelListResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetAccessGroupList", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetAccessGroupListRequest {
        
        public GetAccessGroupListRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetAccessGroupListResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetAccessGroupListResponse {
        
        public GetAccessGroupListResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetAdminUnitList", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetAdminUnitListRequest {
        
        public GetAdminUnitListRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetAdminUnitListResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetAdminUnitListResponse {
        
        public GetAdminUnitListResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetUserList", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetUserListRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="GetUserListEmptyRequest", Namespace="http://www.traen.com/2010/06/01/schema", Order=0)]
        public EmptyRequestType GetUserListEmptyRequest;
        
        public GetUserListRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetUserListResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetUserListResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="UserListResponse", Namespace="http://www.traen.com/2010/06/01/schema", Order=0)]
        public UserType[] UserListResponse;
        
        public GetUserListResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetUserPrimaryAdminUnit", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetUserPrimaryAdminUnitRequest {
        
        public GetUserPrimaryAdminUnitRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetUserPrimaryAdminUnitResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetUserPrimaryAdminUnitResponse {
        
        public GetUserPrimaryAdminUnitResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCategoryList", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCategoryListRequest {
        
        public GetCategoryListRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCategoryListResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCategoryListResponse {
        
        public GetCategoryListResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetDiscardRuleList", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetDiscardRuleListRequest {
        
        public GetDiscardRuleListRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetDiscardRuleListResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetDiscardRuleListResponse {
        
        public GetDiscardRuleListResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetErrorType", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetErrorTypeRequest {
        
        public GetErrorTypeRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetErrorTypeResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetErrorTypeResponse {
        
        public GetErrorTypeResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetPartyRelationList", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetPartyRelationListRequest {
        
        public GetPartyRelationListRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetPartyRelationListResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetPartyRelationListResponse {
        
        public GetPartyRelationListResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseSubTypes", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseSubTypesRequest {
        
        public GetCaseSubTypesRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseSubTypesResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseSubTypesResponse {
        
        public GetCaseSubTypesResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseArrangementTypes", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseArrangementTypesRequest {
        
        public GetCaseArrangementTypesRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseArrangementTypesResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseArrangementTypesResponse {
        
        public GetCaseArrangementTypesResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseEducationClasses", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseEducationClassesRequest {
        
        public GetCaseEducationClassesRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseEducationClassesResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseEducationClassesResponse {
        
        public GetCaseEducationClassesResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseGrantLevels", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseGrantLevelsRequest {
        
        public GetCaseGrantLevelsRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseGrantLevelsResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseGrantLevelsResponse {
        
        public GetCaseGrantLevelsResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseGuardianParentTypes", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseGuardianParentTypesRequest {
        
        public GetCaseGuardianParentTypesRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseGuardianParentTypesResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseGuardianParentTypesResponse {
        
        public GetCaseGuardianParentTypesResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseServiceTypes", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseServiceTypesRequest {
        
        public GetCaseServiceTypesRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseServiceTypesResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseServiceTypesResponse {
        
        public GetCaseServiceTypesResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseSpecialistTypes", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseSpecialistTypesRequest {
        
        public GetCaseSpecialistTypesRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseSpecialistTypesResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseSpecialistTypesResponse {
        
        public GetCaseSpecialistTypesResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseRecommendationTypes", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseRecommendationTypesRequest {
        
        public GetCaseRecommendationTypesRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseRecommendationTypesResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseRecommendationTypesResponse {
        
        public GetCaseRecommendationTypesResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseEvaluationTypes", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseEvaluationTypesRequest {
        
        public GetCaseEvaluationTypesRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseEvaluationTypesResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseEvaluationTypesResponse {
        
        public GetCaseEvaluationTypesResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseEducationCategories", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseEducationCategoriesRequest {
        
        public GetCaseEducationCategoriesRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseEducationCategoriesResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseEducationCategoriesResponse {
        
        public GetCaseEducationCategoriesResponse() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseSubRecommendationTypes", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseSubRecommendationTypesRequest {
        
        public GetCaseSubRecommendationTypesRequest() {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetCaseSubRecommendationTypesResponse", WrapperNamespace="http://www.traen.com/2010/06/01/schema", IsWrapped=true)]
    public class GetCaseSubRecommendationTypesResponse {
        
        public GetCaseSubRecommendationTypesResponse() {
        }
    }
    
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2010/06/01/schema")]
    public class EmptyRequestType {
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2010/06/01/schema")]
    public class UserType {
        
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public string Id { get; set; }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public string Initials { get; set; }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=2)]
        public string Name { get; set; }
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2010/06/01/schema")]
    public class DocumentStatusType {
        
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public string Literal { get; set; }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public string Description { get; set; }
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2010/06/01/schema")]
    public class DocumentCategoryType {
        
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public string Literal { get; set; }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public string Description { get; set; }
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2010/06/01/schema")]
    public class DocumentTypeType {
        
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public string Literal { get; set; }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public string Description { get; set; }
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2010/06/01/schema")]
    public class ClassificationCriterionType {
    }
    

    /// <summary>
    /// A case found for an identity, with the documents filed on it.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2010/06/01/schema")]
    public class CaseContainerType {
        
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public CaseFileType Case { get; set; }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public DocumentContainerType[] Documents { get; set; }
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2010/06/01/schema")]
    public class DocumentContainerType {
        
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public DocumentType Document { get; set; }
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case")]
    public class CaseFileType {
        
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public string CaseFileIdentifier { get; set; }
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case")]
    public class DocumentType {
        
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public string DocumentIdentifier { get; set; }
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2010/06/01/schema")]
    public class SearchContactCriterionType {
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2010/06/01/schema")]
    public class AddressCompleteType {
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2010/06/01/schema")]
    public class MultiCaseType {
    }
    

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2010/06/01/schema")]
    public class SearchCaseCriterionType {
    }
    

}
