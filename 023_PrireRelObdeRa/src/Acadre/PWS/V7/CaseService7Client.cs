// The client of the archive's case service (version 7) that Acadre creates by reflection; written from
// its service contract CaseService7 and Acadre's call of GetCasesForIdentity.
namespace PrireRel.ObdeRa.Acadre.PWS.V7 {
    
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class CaseService7Client : System.ServiceModel.ClientBase<CaseService7>, CaseService7 {
        
        public CaseService7Client() {
        }
        
        public CaseService7Client(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public CaseService7Client(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public CaseService7Client(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public CaseService7Client(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateCaseResponse CaseService7.CreateCase(CreateCaseRequest request) {
            return base.Channel.CreateCase(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCaseResponse CaseService7.GetCase(GetCaseRequest request) {
            return base.Channel.GetCase(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        UpdateCaseResponse CaseService7.UpdateCase(UpdateCaseRequest request) {
            return base.Channel.UpdateCase(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SearchCasesResponse CaseService7.SearchCases(SearchCasesRequest request) {
            return base.Channel.SearchCases(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetIdentityNumbersFromCasesResponse CaseService7.GetIdentityNumbersFromCases(GetIdentityNumbersFromCasesRequest request) {
            return base.Channel.GetIdentityNumbersFromCases(request);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCasesForIdentityResponse CaseService7.GetCasesForIdentity(GetCasesForIdentityRequest request) {
            return base.Channel.GetCasesForIdentity(request);
        }
        
        public CaseContainerType[] GetCasesForIdentity(string IdentityNumber, string CaseFileManagerReference, string AdministrativeUnitReference, string[] RestrictToCaseTypes, ClassificationCriterionType[] InClassesContainingSearchItem, string[] RestrictToCaseStatuses, bool IncludeDocuments) {
            GetCasesForIdentityRequest inValue = new GetCasesForIdentityRequest();
            inValue.IdentityNumber = IdentityNumber;
            inValue.CaseFileManagerReference = CaseFileManagerReference;
            inValue.AdministrativeUnitReference = AdministrativeUnitReference;
            inValue.RestrictToCaseTypes = RestrictToCaseTypes;
            inValue.InClassesContainingSearchItem = InClassesContainingSearchItem;
            inValue.RestrictToCaseStatuses = RestrictToCaseStatuses;
            inValue.IncludeDocuments = IncludeDocuments;
            GetCasesForIdentityResponse retVal = ((CaseService7)(this)).GetCasesForIdentity(inValue);
            return retVal.CasesForIdentity;
        }
    }
}
