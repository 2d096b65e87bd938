namespace PrireRel.ObdeRa.Acadre.PWS.V6 {
    using PrireRel.ObdeRa.Properties;
    using System.Xml.Serialization;
    using System.ServiceModel;
    using System.CodeDom.Compiler;
    
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class MultiCaseService6Client : System.ServiceModel.ClientBase<MultiCaseService6>, MultiCaseService6 {
        
        public MultiCaseService6Client() {
        }
        
        public MultiCaseService6Client(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public MultiCaseService6Client(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public MultiCaseService6Client(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public MultiCaseService6Client(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetCurrentMultiCaseTypeResponse PrireRel.ObdeRa.Acadre.PWS.V6.MultiCaseService6.GetCurrentMultiCaseType(PrireRel.ObdeRa.Acadre.PWS.V6.GetCurrentMultiCaseTypeRequest request) {
            return base.Channel.GetCurrentMultiCaseType(request);
        }

        public PrireRel.ObdeRa.Acadre.PWS.V6.SystemMulticaseSettingsType GetCurrentMultiCaseType() {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetCurrentMultiCaseTypeRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetCurrentMultiCaseTypeRequest();
            PrireRel.ObdeRa.Acadre.PWS.V6.GetCurrentMultiCaseTypeResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.MultiCaseService6)(this)).GetCurrentMultiCaseType(inValue);
            return retVal.GetCurrentMultiCaseTypeResult;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.CreateMultiCaseResponse PrireRel.ObdeRa.Acadre.PWS.V6.MultiCaseService6.CreateMultiCase(PrireRel.ObdeRa.Acadre.PWS.V6.CreateMultiCaseRequest request) {
            return base.Channel.CreateMultiCase(request);
        }
        
        public string CreateMultiCase(PrireRel.ObdeRa.Acadre.PWS.V6.MultiCaseType CreateMultiCaseRequest1) {
            PrireRel.ObdeRa.Acadre.PWS.V6.CreateMultiCaseRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.CreateMultiCaseRequest();
            inValue.CreateMultiCaseRequest1 = CreateMultiCaseRequest1;
            PrireRel.ObdeRa.Acadre.PWS.V6.CreateMultiCaseResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.MultiCaseService6)(this)).CreateMultiCase(inValue);
            return retVal.MultiCaseIdentifier;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetMultiCaseResponse PrireRel.ObdeRa.Acadre.PWS.V6.MultiCaseService6.GetMultiCase(PrireRel.ObdeRa.Acadre.PWS.V6.GetMultiCaseRequest request) {
            return base.Channel.GetMultiCase(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.MultiCaseType GetMultiCase(string MultiCaseIdentifier) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetMultiCaseRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetMultiCaseRequest();
            inValue.MultiCaseIdentifier = MultiCaseIdentifier;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetMultiCaseResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.MultiCaseService6)(this)).GetMultiCase(inValue);
            return retVal.MultiCase;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.UpdateMultiCaseResponse PrireRel.ObdeRa.Acadre.PWS.V6.MultiCaseService6.UpdateMultiCase(PrireRel.ObdeRa.Acadre.PWS.V6.UpdateMultiCaseRequest request) {
            return base.Channel.UpdateMultiCase(request);
        }
        
        public string UpdateMultiCase(PrireRel.ObdeRa.Acadre.PWS.V6.MultiCaseType UpdateMultiCaseRequest1) {
            PrireRel.ObdeRa.Acadre.PWS.V6.UpdateMultiCaseRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.UpdateMultiCaseRequest();
            inValue.UpdateMultiCaseRequest1 = UpdateMultiCaseRequest1;
            PrireRel.ObdeRa.Acadre.PWS.V6.UpdateMultiCaseResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.MultiCaseService6)(this)).UpdateMultiCase(inValue);
            return retVal.MultiCaseIdentifier;
        }
    }
}
