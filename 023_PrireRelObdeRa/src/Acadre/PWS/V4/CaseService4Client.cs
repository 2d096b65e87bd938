namespace PrireRel.ObdeRa.Acadre.PWS.V4 {
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class CaseService4Client : System.ServiceModel.ClientBase<CaseService4>, CaseService4 {
        
        public CaseService4Client() {
        }
        
        public CaseService4Client(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public CaseService4Client(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public CaseService4Client(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public CaseService4Client(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateCaseResponse CaseService4.CreateCase(CreateCaseRequest request) {
            return base.Channel.CreateCase(request);
        }
        
        public string CreateCase(CaseFileType1 CreateCaseRequest1) {
            CreateCaseRequest inValue = new CreateCaseRequest();
            inValue.CreateCaseRequest1 = CreateCaseRequest1;
            CreateCaseResponse retVal = ((CaseService4)(this)).CreateCase(inValue);
            return retVal.CaseFileIdentifier;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCaseResponse CaseService4.GetCase(GetCaseRequest request) {
            return base.Channel.GetCase(request);
        }
        
        public CaseFileType1 GetCase(string CaseFileIdentifier) {
            GetCaseRequest inValue = new GetCaseRequest();
            inValue.CaseFileIdentifier = CaseFileIdentifier;
            GetCaseResponse retVal = ((CaseService4)(this)).GetCase(inValue);
            return retVal.CaseFile;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        UpdateCaseResponse CaseService4.UpdateCase(UpdateCaseRequest request) {
            return base.Channel.UpdateCase(request);
        }
        
        public string UpdateCase(CaseFileType1 UpdateCaseRequest1) {
            UpdateCaseRequest inValue = new UpdateCaseRequest();
            inValue.UpdateCaseRequest1 = UpdateCaseRequest1;
            UpdateCaseResponse retVal = ((CaseService4)(this)).UpdateCase(inValue);
            return retVal.CaseFileIdentifier;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SearchCasesResponse CaseService4.SearchCases(SearchCasesRequest request) {
            return base.Channel.SearchCases(request);
        }
        
        public CaseSearchResponseType[] SearchCases(SearchCaseCriterionType SearchCaseCriterion) {
            SearchCasesRequest inValue = new SearchCasesRequest();
            inValue.SearchCaseCriterion = SearchCaseCriterion;
            SearchCasesResponse retVal = ((CaseService4)(this)).SearchCases(inValue);
            return retVal.ArrayOfCases;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetErrorTypeResponse CaseService4.GetErrorType(GetErrorTypeRequest request) {
            return base.Channel.GetErrorType(request);
        }
        
        public ErrorListEnum GetErrorType(string ErrorCode) {
            GetErrorTypeRequest inValue = new GetErrorTypeRequest();
            inValue.ErrorCode = ErrorCode;
            GetErrorTypeResponse retVal = ((CaseService4)(this)).GetErrorType(inValue);
            return retVal.ErrorType;
        }
    }
}
