namespace PridaLix.ServiceReference2 {
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.CollectionDataContractAttribute(Name="elencoGetAssistibili", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", ItemName="assistibile")]
    [System.SerializableAttribute()]
    public partial class elencoGetAssistibili : System.Collections.Generic.List<assistibileGetAssistibili> {
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="assistibileGetAssistibili", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class assistibileGetAssistibili : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codFiscaleField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codISTATCittadinanzaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codIstatComuneDomicilioField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codIstatComuneNascitaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codIstatComuneResidenzaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codNazionaleUslIscrizioneAttivaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codSanitarioField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string cognomeField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string comuneDomicilioField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string comuneNascitaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string comuneResidenzaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string dataNascitaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string descCittadinanzaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string indDomicilioField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string indResidenzaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string nomeField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string nuovoCodFiscaleField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string sessoField;
        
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
        public string codFiscale {
            get {
                return this.codFiscaleField;
            }
            set {
                if ((object.ReferenceEquals(this.codFiscaleField, value) != true)) {
                    this.codFiscaleField = value;
                    this.RaisePropertyChanged("codFiscale");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codISTATCittadinanza {
            get {
                return this.codISTATCittadinanzaField;
            }
            set {
                if ((object.ReferenceEquals(this.codISTATCittadinanzaField, value) != true)) {
                    this.codISTATCittadinanzaField = value;
                    this.RaisePropertyChanged("codISTATCittadinanza");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codIstatComuneDomicilio {
            get {
                return this.codIstatComuneDomicilioField;
            }
            set {
                if ((object.ReferenceEquals(this.codIstatComuneDomicilioField, value) != true)) {
                    this.codIstatComuneDomicilioField = value;
                    this.RaisePropertyChanged("codIstatComuneDomicilio");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codIstatComuneNascita {
            get {
                return this.codIstatComuneNascitaField;
            }
            set {
                if ((object.ReferenceEquals(this.codIstatComuneNascitaField, value) != true)) {
                    this.codIstatComuneNascitaField = value;
                    this.RaisePropertyChanged("codIstatComuneNascita");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codIstatComuneResidenza {
            get {
                return this.codIstatComuneResidenzaField;
            }
            set {
                if ((object.ReferenceEquals(this.codIstatComuneResidenzaField, value) != true)) {
                    this.codIstatComuneResidenzaField = value;
                    this.RaisePropertyChanged("codIstatComuneResidenza");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codNazionaleUslIscrizioneAttiva {
            get {
                return this.codNazionaleUslIscrizioneAttivaField;
            }
            set {
                if ((object.ReferenceEquals(this.codNazionaleUslIscrizioneAttivaField, value) != true)) {
                    this.codNazionaleUslIscrizioneAttivaField = value;
                    this.RaisePropertyChanged("codNazionaleUslIscrizioneAttiva");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codSanitario {
            get {
                return this.codSanitarioField;
            }
            set {
                if ((object.ReferenceEquals(this.codSanitarioField, value) != true)) {
                    this.codSanitarioField = value;
                    this.RaisePropertyChanged("codSanitario");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string cognome {
            get {
                return this.cognomeField;
            }
            set {
                if ((object.ReferenceEquals(this.cognomeField, value) != true)) {
                    this.cognomeField = value;
                    this.RaisePropertyChanged("cognome");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string comuneDomicilio {
            get {
                return this.comuneDomicilioField;
            }
            set {
                if ((object.ReferenceEquals(this.comuneDomicilioField, value) != true)) {
                    this.comuneDomicilioField = value;
                    this.RaisePropertyChanged("comuneDomicilio");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string comuneNascita {
            get {
                return this.comuneNascitaField;
            }
            set {
                if ((object.ReferenceEquals(this.comuneNascitaField, value) != true)) {
                    this.comuneNascitaField = value;
                    this.RaisePropertyChanged("comuneNascita");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string comuneResidenza {
            get {
                return this.comuneResidenzaField;
            }
            set {
                if ((object.ReferenceEquals(this.comuneResidenzaField, value) != true)) {
                    this.comuneResidenzaField = value;
                    this.RaisePropertyChanged("comuneResidenza");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string dataNascita {
            get {
                return this.dataNascitaField;
            }
            set {
                if ((object.ReferenceEquals(this.dataNascitaField, value) != true)) {
                    this.dataNascitaField = value;
                    this.RaisePropertyChanged("dataNascita");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string descCittadinanza {
            get {
                return this.descCittadinanzaField;
            }
            set {
                if ((object.ReferenceEquals(this.descCittadinanzaField, value) != true)) {
                    this.descCittadinanzaField = value;
                    this.RaisePropertyChanged("descCittadinanza");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string indDomicilio {
            get {
                return this.indDomicilioField;
            }
            set {
                if ((object.ReferenceEquals(this.indDomicilioField, value) != true)) {
                    this.indDomicilioField = value;
                    this.RaisePropertyChanged("indDomicilio");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string indResidenza {
            get {
                return this.indResidenzaField;
            }
            set {
                if ((object.ReferenceEquals(this.indResidenzaField, value) != true)) {
                    this.indResidenzaField = value;
                    this.RaisePropertyChanged("indResidenza");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string nome {
            get {
                return this.nomeField;
            }
            set {
                if ((object.ReferenceEquals(this.nomeField, value) != true)) {
                    this.nomeField = value;
                    this.RaisePropertyChanged("nome");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string nuovoCodFiscale {
            get {
                return this.nuovoCodFiscaleField;
            }
            set {
                if ((object.ReferenceEquals(this.nuovoCodFiscaleField, value) != true)) {
                    this.nuovoCodFiscaleField = value;
                    this.RaisePropertyChanged("nuovoCodFiscale");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string sesso {
            get {
                return this.sessoField;
            }
            set {
                if ((object.ReferenceEquals(this.sessoField, value) != true)) {
                    this.sessoField = value;
                    this.RaisePropertyChanged("sesso");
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
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="listaAssistitiMedicoResponse", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class listaAssistitiMedicoResponse : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private elencoGetListaAssistitiMedico elencoAssistitiField;
        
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
        public elencoGetListaAssistitiMedico elencoAssistiti {
            get {
                return this.elencoAssistitiField;
            }
            set {
                if ((object.ReferenceEquals(this.elencoAssistitiField, value) != true)) {
                    this.elencoAssistitiField = value;
                    this.RaisePropertyChanged("elencoAssistiti");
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
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.CollectionDataContractAttribute(Name="elencoGetListaAssistitiMedico", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", ItemName="assistibile")]
    [System.SerializableAttribute()]
    public partial class elencoGetListaAssistitiMedico : System.Collections.Generic.List<assistitoGetListaAssistitiMedico> {
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="assistitoGetListaAssistitiMedico", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class assistitoGetListaAssistitiMedico : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codFiscaleField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codIstatDomicilioField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codIstatNascitaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codIstatResidenzaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codNazionaleUSLField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string cognomeField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string dataNascitaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string descComuneDomicilioField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string descComuneNascitaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string descComuneResidenzaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string indDomicilioField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string indResidenzaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string nomeField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string sessoField;
        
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
        public string codFiscale {
            get {
                return this.codFiscaleField;
            }
            set {
                if ((object.ReferenceEquals(this.codFiscaleField, value) != true)) {
                    this.codFiscaleField = value;
                    this.RaisePropertyChanged("codFiscale");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codIstatDomicilio {
            get {
                return this.codIstatDomicilioField;
            }
            set {
                if ((object.ReferenceEquals(this.codIstatDomicilioField, value) != true)) {
                    this.codIstatDomicilioField = value;
                    this.RaisePropertyChanged("codIstatDomicilio");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codIstatNascita {
            get {
                return this.codIstatNascitaField;
            }
            set {
                if ((object.ReferenceEquals(this.codIstatNascitaField, value) != true)) {
                    this.codIstatNascitaField = value;
                    this.RaisePropertyChanged("codIstatNascita");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codIstatResidenza {
            get {
                return this.codIstatResidenzaField;
            }
            set {
                if ((object.ReferenceEquals(this.codIstatResidenzaField, value) != true)) {
                    this.codIstatResidenzaField = value;
                    this.RaisePropertyChanged("codIstatResidenza");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codNazionaleUSL {
            get {
                return this.codNazionaleUSLField;
            }
            set {
                if ((object.ReferenceEquals(this.codNazionaleUSLField, value) != true)) {
                    this.codNazionaleUSLField = value;
                    this.RaisePropertyChanged("codNazionaleUSL");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string cognome {
            get {
                return this.cognomeField;
            }
            set {
                if ((object.ReferenceEquals(this.cognomeField, value) != true)) {
                    this.cognomeField = value;
                    this.RaisePropertyChanged("cognome");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string dataNascita {
            get {
                return this.dataNascitaField;
            }
            set {
                if ((object.ReferenceEquals(this.dataNascitaField, value) != true)) {
                    this.dataNascitaField = value;
                    this.RaisePropertyChanged("dataNascita");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string descComuneDomicilio {
            get {
                return this.descComuneDomicilioField;
            }
            set {
                if ((object.ReferenceEquals(this.descComuneDomicilioField, value) != true)) {
                    this.descComuneDomicilioField = value;
                    this.RaisePropertyChanged("descComuneDomicilio");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string descComuneNascita {
            get {
                return this.descComuneNascitaField;
            }
            set {
                if ((object.ReferenceEquals(this.descComuneNascitaField, value) != true)) {
                    this.descComuneNascitaField = value;
                    this.RaisePropertyChanged("descComuneNascita");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string descComuneResidenza {
            get {
                return this.descComuneResidenzaField;
            }
            set {
                if ((object.ReferenceEquals(this.descComuneResidenzaField, value) != true)) {
                    this.descComuneResidenzaField = value;
                    this.RaisePropertyChanged("descComuneResidenza");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string indDomicilio {
            get {
                return this.indDomicilioField;
            }
            set {
                if ((object.ReferenceEquals(this.indDomicilioField, value) != true)) {
                    this.indDomicilioField = value;
                    this.RaisePropertyChanged("indDomicilio");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string indResidenza {
            get {
                return this.indResidenzaField;
            }
            set {
                if ((object.ReferenceEquals(this.indResidenzaField, value) != true)) {
                    this.indResidenzaField = value;
                    this.RaisePropertyChanged("indResidenza");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string nome {
            get {
                return this.nomeField;
            }
            set {
                if ((object.ReferenceEquals(this.nomeField, value) != true)) {
                    this.nomeField = value;
                    this.RaisePropertyChanged("nome");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string sesso {
            get {
                return this.sessoField;
            }
            set {
                if ((object.ReferenceEquals(this.sessoField, value) != true)) {
                    this.sessoField = value;
                    this.RaisePropertyChanged("sesso");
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
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="listaScelteRevocheResponse", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class listaScelteRevocheResponse : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private elencoScelteRevoche elencoScelteRevocheField;
        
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
        public elencoScelteRevoche elencoScelteRevoche {
            get {
                return this.elencoScelteRevocheField;
            }
            set {
                if ((object.ReferenceEquals(this.elencoScelteRevocheField, value) != true)) {
                    this.elencoScelteRevocheField = value;
                    this.RaisePropertyChanged("elencoScelteRevoche");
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
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.CollectionDataContractAttribute(Name="elencoScelteRevoche", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", ItemName="sceltaRevoca")]
    [System.SerializableAttribute()]
    public partial class elencoScelteRevoche : System.Collections.Generic.List<sceltaRevoca> {
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="sceltaRevoca", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class sceltaRevoca : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codFiscaleField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codIstatNascitaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codMotivoRevocaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codMotivoSceltaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string codNazionaleAUSLField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string cognomeField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string dataInizioSceltaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string dataNascitaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string dataRegistrazRevocaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string dataRegistrazSceltaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string dataRevocaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string descComuneNascitaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string descMotivoRevocaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string descMotivoSceltaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string nomeField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string sessoField;
        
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
        public string codFiscale {
            get {
                return this.codFiscaleField;
            }
            set {
                if ((object.ReferenceEquals(this.codFiscaleField, value) != true)) {
                    this.codFiscaleField = value;
                    this.RaisePropertyChanged("codFiscale");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codIstatNascita {
            get {
                return this.codIstatNascitaField;
            }
            set {
                if ((object.ReferenceEquals(this.codIstatNascitaField, value) != true)) {
                    this.codIstatNascitaField = value;
                    this.RaisePropertyChanged("codIstatNascita");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codMotivoRevoca {
            get {
                return this.codMotivoRevocaField;
            }
            set {
                if ((object.ReferenceEquals(this.codMotivoRevocaField, value) != true)) {
                    this.codMotivoRevocaField = value;
                    this.RaisePropertyChanged("codMotivoRevoca");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codMotivoScelta {
            get {
                return this.codMotivoSceltaField;
            }
            set {
                if ((object.ReferenceEquals(this.codMotivoSceltaField, value) != true)) {
                    this.codMotivoSceltaField = value;
                    this.RaisePropertyChanged("codMotivoScelta");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codNazionaleAUSL {
            get {
                return this.codNazionaleAUSLField;
            }
            set {
                if ((object.ReferenceEquals(this.codNazionaleAUSLField, value) != true)) {
                    this.codNazionaleAUSLField = value;
                    this.RaisePropertyChanged("codNazionaleAUSL");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string cognome {
            get {
                return this.cognomeField;
            }
            set {
                if ((object.ReferenceEquals(this.cognomeField, value) != true)) {
                    this.cognomeField = value;
                    this.RaisePropertyChanged("cognome");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string dataInizioScelta {
            get {
                return this.dataInizioSceltaField;
            }
            set {
                if ((object.ReferenceEquals(this.dataInizioSceltaField, value) != true)) {
                    this.dataInizioSceltaField = value;
                    this.RaisePropertyChanged("dataInizioScelta");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string dataNascita {
            get {
                return this.dataNascitaField;
            }
            set {
                if ((object.ReferenceEquals(this.dataNascitaField, value) != true)) {
                    this.dataNascitaField = value;
                    this.RaisePropertyChanged("dataNascita");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string dataRegistrazRevoca {
            get {
                return this.dataRegistrazRevocaField;
            }
            set {
                if ((object.ReferenceEquals(this.dataRegistrazRevocaField, value) != true)) {
                    this.dataRegistrazRevocaField = value;
                    this.RaisePropertyChanged("dataRegistrazRevoca");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string dataRegistrazScelta {
            get {
                return this.dataRegistrazSceltaField;
            }
            set {
                if ((object.ReferenceEquals(this.dataRegistrazSceltaField, value) != true)) {
                    this.dataRegistrazSceltaField = value;
                    this.RaisePropertyChanged("dataRegistrazScelta");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string dataRevoca {
            get {
                return this.dataRevocaField;
            }
            set {
                if ((object.ReferenceEquals(this.dataRevocaField, value) != true)) {
                    this.dataRevocaField = value;
                    this.RaisePropertyChanged("dataRevoca");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string descComuneNascita {
            get {
                return this.descComuneNascitaField;
            }
            set {
                if ((object.ReferenceEquals(this.descComuneNascitaField, value) != true)) {
                    this.descComuneNascitaField = value;
                    this.RaisePropertyChanged("descComuneNascita");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string descMotivoRevoca {
            get {
                return this.descMotivoRevocaField;
            }
            set {
                if ((object.ReferenceEquals(this.descMotivoRevocaField, value) != true)) {
                    this.descMotivoRevocaField = value;
                    this.RaisePropertyChanged("descMotivoRevoca");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string descMotivoScelta {
            get {
                return this.descMotivoSceltaField;
            }
            set {
                if ((object.ReferenceEquals(this.descMotivoSceltaField, value) != true)) {
                    this.descMotivoSceltaField = value;
                    this.RaisePropertyChanged("descMotivoScelta");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string nome {
            get {
                return this.nomeField;
            }
            set {
                if ((object.ReferenceEquals(this.nomeField, value) != true)) {
                    this.nomeField = value;
                    this.RaisePropertyChanged("nome");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string sesso {
            get {
                return this.sessoField;
            }
            set {
                if ((object.ReferenceEquals(this.sessoField, value) != true)) {
                    this.sessoField = value;
                    this.RaisePropertyChanged("sesso");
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
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="esenzioniAttiveResponse", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class esenzioniAttiveResponse : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private elencoGruppi elencoGruppiField;
        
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
        public elencoGruppi elencoGruppi {
            get {
                return this.elencoGruppiField;
            }
            set {
                if ((object.ReferenceEquals(this.elencoGruppiField, value) != true)) {
                    this.elencoGruppiField = value;
                    this.RaisePropertyChanged("elencoGruppi");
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
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.CollectionDataContractAttribute(Name="elencoGruppi", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", ItemName="gruppo")]
    [System.SerializableAttribute()]
    public partial class elencoGruppi : System.Collections.Generic.List<gruppo> {
    }
}
