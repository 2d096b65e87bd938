namespace PrireRel.ObdeRa.Acadre.PWS.V4 {
    using System.Diagnostics.CodeAnalysis;
    
    
    [System.Diagnostics.DebuggerStepThrough()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [SuppressMessage("Microsoft.Maintainability", "CA1506:AvoidExcessiveClassCoupling")]
    [SuppressMessage("Microsoft.Design", "CA1062:Validate arguments of public methods", 
        MessageId="0")]
    public class SupplementService4Client : System.ServiceModel.ClientBase<SupplementService4>, SupplementService4 {
        public SupplementService4Client() {
        }
        
        public SupplementService4Client(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public SupplementService4Client(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public SupplementService4Client(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public SupplementService4Client(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateSupplementResponse SupplementService4.CreateSupplement(CreateSupplementRequest request) {
            return this.Channel.CreateSupplement(request);
        }
        
        public string CreateSupplement(PrireRel.ObdeRa.Acadre.PWS.V4.SupplementRequestType CreateSupplementRequest1) {
            CreateSupplementRequest inValue = new CreateSupplementRequest();
            inValue.CreateSupplementRequest1 = CreateSupplementRequest1;
            CreateSupplementResponse retVal = ((SupplementService4)(this)).CreateSupplement(inValue);
            return retVal.SupplementIdentifier;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        UpdateSupplementResponse SupplementService4.UpdateSupplement(UpdateSupplementRequest request) {
            return this.Channel.UpdateSupplement(request);
        }
        
        public string UpdateSupplement(PrireRel.ObdeRa.Acadre.PWS.V4.SupplementRequestType UpdateSupplementRequest1) {
            UpdateSupplementRequest inValue = new UpdateSupplementRequest();
            inValue.UpdateSupplementRequest1 = UpdateSupplementRequest1;
            UpdateSupplementResponse retVal = ((SupplementService4)(this)).UpdateSupplement(inValue);
            return retVal.SupplementIdentifier;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetAllSupplementsResponse SupplementService4.GetAllSupplements(GetAllSupplementsRequest request) {
            return this.Channel.GetAllSupplements(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V4.SupplementResponseType[] GetAllSupplements(string DocumentId) {
            GetAllSupplementsRequest inValue = new GetAllSupplementsRequest();
            inValue.DocumentId = DocumentId;
            GetAllSupplementsResponse retVal = ((SupplementService4)(this)).GetAllSupplements(inValue);
            return retVal.ArrayOfSupplementResponses;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetSupplementResponse SupplementService4.GetSupplement(GetSupplementRequest request) {
            return this.Channel.GetSupplement(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V4.SupplementResponseType GetSupplement(string SupplementIdentifier) {
            GetSupplementRequest inValue = new GetSupplementRequest();
            inValue.SupplementIdentifier = SupplementIdentifier;
            GetSupplementResponse retVal = ((SupplementService4)(this)).GetSupplement(inValue);
            return retVal.SupplementResponse;
        }
    }
}
