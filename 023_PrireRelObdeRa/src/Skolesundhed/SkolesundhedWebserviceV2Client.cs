#pragma warning disable 1591

namespace PrireRel.ObdeRa.Skolesundhed {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class SkolesundhedWebserviceV2Client : System.ServiceModel.ClientBase<SkolesundhedWebserviceV2>, SkolesundhedWebserviceV2 {
        
        public SkolesundhedWebserviceV2Client() {
        }
        
        public SkolesundhedWebserviceV2Client(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public SkolesundhedWebserviceV2Client(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public SkolesundhedWebserviceV2Client(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public SkolesundhedWebserviceV2Client(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        /// <remarks/>
        public QuestionnaireDefinition GetQuestionnaireDefinition(QuestionnaireIdentifier questionnaireIdentifier, Credentials userCredentials) {
            return base.Channel.GetQuestionnaireDefinition(questionnaireIdentifier, userCredentials);
        }
        
        /// <remarks/>
        public PatientInfo GetPatientInfo(string CPR, Credentials userCredentials) {
            return base.Channel.GetPatientInfo(CPR, userCredentials);
        }
        
        /// <remarks/>
        public Questionnaire[] GetQuestionnaires(string CPR, QuestionnaireIdentifier questionnaireIdentifier, Credentials userCredentials) {
            return base.Channel.GetQuestionnaires(CPR, questionnaireIdentifier, userCredentials);
        }
        
        /// <remarks/>
        public PatientInfo[] GetPatientsChangedBetween(System.DateTime fromInclusive, System.DateTime toInclusive, Credentials userCredentials) {
            return base.Channel.GetPatientsChangedBetween(fromInclusive, toInclusive, userCredentials);
        }
        
        
        public System.Guid GetEmbeddedPageLoginToken(string CPR, int kommuneKode, Credentials userCredentials) {
            return base.Channel.GetEmbeddedPageLoginToken(CPR, kommuneKode, userCredentials);
        }
    }
}
#pragma warning restore 1591
