namespace PridaLix.ServiceReference1 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.Serialization.DataContractAttribute(Name="incarico", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    public class incarico : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codAmministrazioneField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codRuoloIstituzionaleField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codStrutturaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string descAmministrazioneField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string descRuoloIstituzionaleField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string descStrutturaField;
        
        [global::System.ComponentModel.BrowsableAttribute(false)]
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData {
            get {
                return this.extensionDataField;
            }
            set {
                this.extensionDataField = value;
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codAmministrazione {
            get {
                return this.codAmministrazioneField;
            }
            set {
                if ((object.ReferenceEquals(this.codAmministrazioneField, value) != true)) {
                    this.codAmministrazioneField = value;
                    this.RaisePropertyChanged("codAmministrazione");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codRuoloIstituzionale {
            get {
                return this.codRuoloIstituzionaleField;
            }
            set {
                if ((object.ReferenceEquals(this.codRuoloIstituzionaleField, value) != true)) {
                    this.codRuoloIstituzionaleField = value;
                    this.RaisePropertyChanged("codRuoloIstituzionale");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codStruttura {
            get {
                return this.codStrutturaField;
            }
            set {
                if ((object.ReferenceEquals(this.codStrutturaField, value) != true)) {
                    this.codStrutturaField = value;
                    this.RaisePropertyChanged("codStruttura");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string descAmministrazione {
            get {
                return this.descAmministrazioneField;
            }
            set {
                if ((object.ReferenceEquals(this.descAmministrazioneField, value) != true)) {
                    this.descAmministrazioneField = value;
                    this.RaisePropertyChanged("descAmministrazione");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string descRuoloIstituzionale {
            get {
                return this.descRuoloIstituzionaleField;
            }
            set {
                if ((object.ReferenceEquals(this.descRuoloIstituzionaleField, value) != true)) {
                    this.descRuoloIstituzionaleField = value;
                    this.RaisePropertyChanged("descRuoloIstituzionale");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string descStruttura {
            get {
                return this.descStrutturaField;
            }
            set {
                if ((object.ReferenceEquals(this.descStrutturaField, value) != true)) {
                    this.descStrutturaField = value;
                    this.RaisePropertyChanged("descStruttura");
                }
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public class getRuoliStruttureOperatoreRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="getRuoliStruttureOperatore", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", Order=0)]
        public PridaLix.ServiceReference1.getRuoliStruttureOperatoreRequestBody Body;
        
        public getRuoliStruttureOperatoreRequest() {
        }
        
        public getRuoliStruttureOperatoreRequest(PridaLix.ServiceReference1.getRuoliStruttureOperatoreRequestBody Body) {
            this.Body = Body;
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.Runtime.Serialization.DataContractAttribute(Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    public class getRuoliStruttureOperatoreRequestBody {
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false, Order=0)]
        public string codFiscaleOperatore;
        
        public getRuoliStruttureOperatoreRequestBody() {
        }
        
        public getRuoliStruttureOperatoreRequestBody(string codFiscaleOperatore) {
            this.codFiscaleOperatore = codFiscaleOperatore;
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public class getRuoliStruttureOperatoreResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="getRuoliStruttureOperatoreResponse", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", Order=0)]
        public PridaLix.ServiceReference1.getRuoliStruttureOperatoreResponseBody Body;
        
        public getRuoliStruttureOperatoreResponse() {
        }
        
        public getRuoliStruttureOperatoreResponse(PridaLix.ServiceReference1.getRuoliStruttureOperatoreResponseBody Body) {
            this.Body = Body;
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.Runtime.Serialization.DataContractAttribute(Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    public class getRuoliStruttureOperatoreResponseBody {
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false, Order=0)]
        public PridaLix.ServiceReference1.ruoliStruttureOperatoreResponse @return;
        
        public getRuoliStruttureOperatoreResponseBody() {
        }
        
        public getRuoliStruttureOperatoreResponseBody(PridaLix.ServiceReference1.ruoliStruttureOperatoreResponse @return) {
            this.@return = @return;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class AAAClient : System.ServiceModel.ClientBase<PridaLix.ServiceReference1.AAA>, PridaLix.ServiceReference1.AAA {

        public AAAClient() {
        }
        
        public AAAClient(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public AAAClient(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public AAAClient(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public AAAClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        PridaLix.ServiceReference1.getRuoliStruttureOperatoreResponse PridaLix.ServiceReference1.AAA.getRuoliStruttureOperatore(PridaLix.ServiceReference1.getRuoliStruttureOperatoreRequest request) {
            return base.Channel.getRuoliStruttureOperatore(request);
        }
        
        public PridaLix.ServiceReference1.ruoliStruttureOperatoreResponse getRuoliStruttureOperatore(string codFiscaleOperatore) {
            PridaLix.ServiceReference1.getRuoliStruttureOperatoreRequest inValue = new PridaLix.ServiceReference1.getRuoliStruttureOperatoreRequest();
            inValue.Body = new PridaLix.ServiceReference1.getRuoliStruttureOperatoreRequestBody();
            inValue.Body.codFiscaleOperatore = codFiscaleOperatore;
            PridaLix.ServiceReference1.getRuoliStruttureOperatoreResponse retVal = ((PridaLix.ServiceReference1.AAA)(this)).getRuoliStruttureOperatore(inValue);
            return retVal.Body.@return;
        }
        
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        System.Threading.Tasks.Task<PridaLix.ServiceReference1.getRuoliStruttureOperatoreResponse> PridaLix.ServiceReference1.AAA.getRuoliStruttureOperatoreAsync(PridaLix.ServiceReference1.getRuoliStruttureOperatoreRequest request) {
            return base.Channel.getRuoliStruttureOperatoreAsync(request);
        }
        
        public System.Threading.Tasks.Task<PridaLix.ServiceReference1.getRuoliStruttureOperatoreResponse> getRuoliStruttureOperatoreAsync(string codFiscaleOperatore) {
            PridaLix.ServiceReference1.getRuoliStruttureOperatoreRequest inValue = new PridaLix.ServiceReference1.getRuoliStruttureOperatoreRequest();
            inValue.Body = new PridaLix.ServiceReference1.getRuoliStruttureOperatoreRequestBody();
            inValue.Body.codFiscaleOperatore = codFiscaleOperatore;
            return ((PridaLix.ServiceReference1.AAA)(this)).getRuoliStruttureOperatoreAsync(inValue);
        }
    }
}
