namespace PrireRel.ObdeRa.Acadre.PWS.V6 {
    using PrireRel.ObdeRa.Properties;
    using System.Xml.Serialization;
    using System.ServiceModel;
    using System.CodeDom.Compiler;
    
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class AdvancedMultiCaseService6Client : System.ServiceModel.ClientBase<AdvancedMultiCaseService6>, AdvancedMultiCaseService6 {
        
        public AdvancedMultiCaseService6Client() {
        }
        
        public AdvancedMultiCaseService6Client(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public AdvancedMultiCaseService6Client(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public AdvancedMultiCaseService6Client(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public AdvancedMultiCaseService6Client(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.CreateAdvancedMultiCaseResponse PrireRel.ObdeRa.Acadre.PWS.V6.AdvancedMultiCaseService6.CreateAdvancedMultiCase(PrireRel.ObdeRa.Acadre.PWS.V6.CreateAdvancedMultiCaseRequest request) {
            return base.Channel.CreateAdvancedMultiCase(request);
        }
        
        public string CreateAdvancedMultiCase(PrireRel.ObdeRa.Acadre.PWS.V6.AdvancedMultiCaseType CreateAdvancedMultiCaseRequest1) {
            PrireRel.ObdeRa.Acadre.PWS.V6.CreateAdvancedMultiCaseRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.CreateAdvancedMultiCaseRequest();
            inValue.CreateAdvancedMultiCaseRequest1 = CreateAdvancedMultiCaseRequest1;
            PrireRel.ObdeRa.Acadre.PWS.V6.CreateAdvancedMultiCaseResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.AdvancedMultiCaseService6)(this)).CreateAdvancedMultiCase(inValue);
            return retVal.MultiCaseIdentifier;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.GetAdvancedMultiCaseResponse PrireRel.ObdeRa.Acadre.PWS.V6.AdvancedMultiCaseService6.GetAdvancedMultiCase(PrireRel.ObdeRa.Acadre.PWS.V6.GetAdvancedMultiCaseRequest request) {
            return base.Channel.GetAdvancedMultiCase(request);
        }
        
        public PrireRel.ObdeRa.Acadre.PWS.V6.AdvancedMultiCaseType GetAdvancedMultiCase(string MultiCaseIdentifier) {
            PrireRel.ObdeRa.Acadre.PWS.V6.GetAdvancedMultiCaseRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.GetAdvancedMultiCaseRequest();
            inValue.MultiCaseIdentifier = MultiCaseIdentifier;
            PrireRel.ObdeRa.Acadre.PWS.V6.GetAdvancedMultiCaseResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.AdvancedMultiCaseService6)(this)).GetAdvancedMultiCase(inValue);
            return retVal.AdvancedMultiCase;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PrireRel.ObdeRa.Acadre.PWS.V6.UpdateAdvancedMultiCaseResponse PrireRel.ObdeRa.Acadre.PWS.V6.AdvancedMultiCaseService6.UpdateAdvancedMultiCase(PrireRel.ObdeRa.Acadre.PWS.V6.UpdateAdvancedMultiCaseRequest request) {
            return base.Channel.UpdateAdvancedMultiCase(request);
        }
        
        public string UpdateAdvancedMultiCase(PrireRel.ObdeRa.Acadre.PWS.V6.AdvancedMultiCaseType UpdateAdvancedMultiCaseRequest1) {
            PrireRel.ObdeRa.Acadre.PWS.V6.UpdateAdvancedMultiCaseRequest inValue = new PrireRel.ObdeRa.Acadre.PWS.V6.UpdateAdvancedMultiCaseRequest();
            inValue.UpdateAdvancedMultiCaseRequest1 = UpdateAdvancedMultiCaseRequest1;
            PrireRel.ObdeRa.Acadre.PWS.V6.UpdateAdvancedMultiCaseResponse retVal = ((PrireRel.ObdeRa.Acadre.PWS.V6.AdvancedMultiCaseService6)(this)).UpdateAdvancedMultiCase(inValue);
            return retVal.MultiCaseIdentifier;
        }
    }
}
