#pragma warning disable 1591

namespace PrireRel.ObdeRa.Acadre.PWS.V6 {
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class CaseService6Client : System.ServiceModel.ClientBase<CaseService6>, CaseService6 {
        
        public CaseService6Client() {
        }
        
        public CaseService6Client(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public CaseService6Client(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public CaseService6Client(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public CaseService6Client(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateCaseResponse CaseService6.CreateCase(CreateCaseRequest request) {
            return base.Channel.CreateCase(request);
        }
        
        public CreateCaseResponseType CreateCase(CreateCaseRequestType CreateCaseRequest1) {
            CreateCaseRequest inValue = new CreateCaseRequest();
            inValue.CreateCaseRequest1 = CreateCaseRequest1;
            CreateCaseResponse retVal = ((CaseService6)(this)).CreateCase(inValue);
            return retVal.CreateCaseResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCaseResponse CaseService6.GetCase(GetCaseRequest request) {
            return base.Channel.GetCase(request);
        }
        
        public CaseFileType2 GetCase(string CaseFileIdentifier) {
            GetCaseRequest inValue = new GetCaseRequest();
            inValue.CaseFileIdentifier = CaseFileIdentifier;
            GetCaseResponse retVal = ((CaseService6)(this)).GetCase(inValue);
            return retVal.CaseFile2;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        UpdateCaseResponse CaseService6.UpdateCase(UpdateCaseRequest request) {
            return base.Channel.UpdateCase(request);
        }
        
        public string UpdateCase(CaseFileType2 UpdateCaseRequest1) {
            UpdateCaseRequest inValue = new UpdateCaseRequest();
            inValue.UpdateCaseRequest1 = UpdateCaseRequest1;
            UpdateCaseResponse retVal = ((CaseService6)(this)).UpdateCase(inValue);
            return retVal.CaseFileIdentifier;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SearchCasesResponse CaseService6.SearchCases(SearchCasesRequest request) {
            return base.Channel.SearchCases(request);
        }
        
        public CaseSearchResponseType[] SearchCases(AdvancedSearchCaseCriterionType AdvancedSearchCaseCriterion) {
            SearchCasesRequest inValue = new SearchCasesRequest();
            inValue.AdvancedSearchCaseCriterion = AdvancedSearchCaseCriterion;
            SearchCasesResponse retVal = ((CaseService6)(this)).SearchCases(inValue);
            return retVal.ArrayOfCases;
        }
    }
}
