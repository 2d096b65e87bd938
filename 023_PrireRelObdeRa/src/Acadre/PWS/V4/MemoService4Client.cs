namespace PrireRel.ObdeRa.Acadre.PWS.V4 {
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class MemoService4Client : System.ServiceModel.ClientBase<MemoService4>, MemoService4 {
        
        public MemoService4Client() {
        }
        
        public MemoService4Client(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public MemoService4Client(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public MemoService4Client(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public MemoService4Client(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateMemoResponse MemoService4.CreateMemo(CreateMemoRequest request) {
            return base.Channel.CreateMemo(request);
        }
        
        public string CreateMemo(CreateMemoRequestType CreateMemoRequest1) {
            CreateMemoRequest inValue = new CreateMemoRequest();
            inValue.CreateMemoRequest1 = CreateMemoRequest1;
            CreateMemoResponse retVal = ((MemoService4)(this)).CreateMemo(inValue);
            return retVal.MemoId;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetMemoResponse MemoService4.GetMemo(GetMemoRequest request) {
            return base.Channel.GetMemo(request);
        }
        
        public MemoType GetMemo(string MemoId) {
            GetMemoRequest inValue = new GetMemoRequest();
            inValue.MemoId = MemoId;
            GetMemoResponse retVal = ((MemoService4)(this)).GetMemo(inValue);
            return retVal.Memo;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetMemoSheetResponse MemoService4.GetMemoSheet(GetMemoSheetRequest request) {
            return base.Channel.GetMemoSheet(request);
        }
        
        public byte[] GetMemoSheet(string CaseId) {
            GetMemoSheetRequest inValue = new GetMemoSheetRequest();
            inValue.CaseId = CaseId;
            GetMemoSheetResponse retVal = ((MemoService4)(this)).GetMemoSheet(inValue);
            return retVal.XMLBinary;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        UpdateMemoResponse MemoService4.UpdateMemo(UpdateMemoRequest request) {
            return base.Channel.UpdateMemo(request);
        }
        
        public string UpdateMemo(UpdateMemoRequestType UpdateMemoRequest1) {
            UpdateMemoRequest inValue = new UpdateMemoRequest();
            inValue.UpdateMemoRequest1 = UpdateMemoRequest1;
            UpdateMemoResponse retVal = ((MemoService4)(this)).UpdateMemo(inValue);
            return retVal.MemoId;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetAllMemoResponse MemoService4.GetAllMemo(GetAllMemoRequest request) {
            return base.Channel.GetAllMemo(request);
        }
        
        public MemoType[] GetAllMemo(string CaseIdentifier) {
            GetAllMemoRequest inValue = new GetAllMemoRequest();
            inValue.CaseIdentifier = CaseIdentifier;
            GetAllMemoResponse retVal = ((MemoService4)(this)).GetAllMemo(inValue);
            return retVal.MemoListResponse;
        }
    }
}
