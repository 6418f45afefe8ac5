namespace PridaLix.ServiceReference4 {

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/", ConfigurationName="ServiceReference4.IGestoreConsenso")]
    public interface IGestoreConsenso {

        [System.ServiceModel.OperationContractAttribute(Action="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/getAgreements", ReplyAction="*")]
        [return: System.ServiceModel.MessageParameterAttribute(Name="return")]
        PridaLix.ServiceReference4.Agreements getAgreements(string patientId);

        [System.ServiceModel.OperationContractAttribute(Action="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/setAgreements", ReplyAction="*")]
        [return: System.ServiceModel.MessageParameterAttribute(Name="return")]
        bool setAgreements(string patientId, PridaLix.ServiceReference4.Agreements agreements);

        [System.ServiceModel.OperationContractAttribute(Action="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/setDisclosure", ReplyAction="*")]
        [return: System.ServiceModel.MessageParameterAttribute(Name="return")]
        bool setDisclosure(string patientId, bool value);

        [System.ServiceModel.OperationContractAttribute(Action="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/setPreviousAgreement", ReplyAction="*")]
        [return: System.ServiceModel.MessageParameterAttribute(Name="return")]
        bool setPreviousAgreement(string patientId, bool value);

        [System.ServiceModel.OperationContractAttribute(Action="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/getDocumentBlindStatus", ReplyAction="*")]
        [return: System.ServiceModel.MessageParameterAttribute(Name="return")]
        PridaLix.ServiceReference4.blindStatus getDocumentBlindStatus(string patientId, PridaLix.ServiceReference4.documentURI documentURI, string documentOwner);
    }

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class GestoreConsensoClient : System.ServiceModel.ClientBase<PridaLix.ServiceReference4.IGestoreConsenso>, PridaLix.ServiceReference4.IGestoreConsenso {

        public GestoreConsensoClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) :
                base(binding, remoteAddress) {
        }

        public PridaLix.ServiceReference4.Agreements getAgreements(string patientId) {
            return base.Channel.getAgreements(patientId);
        }

        public bool setAgreements(string patientId, PridaLix.ServiceReference4.Agreements agreements) {
            return base.Channel.setAgreements(patientId, agreements);
        }

        public bool setDisclosure(string patientId, bool value) {
            return base.Channel.setDisclosure(patientId, value);
        }

        public bool setPreviousAgreement(string patientId, bool value) {
            return base.Channel.setPreviousAgreement(patientId, value);
        }

        public PridaLix.ServiceReference4.blindStatus getDocumentBlindStatus(string patientId, PridaLix.ServiceReference4.documentURI documentURI, string documentOwner) {
            return base.Channel.getDocumentBlindStatus(patientId, documentURI, documentOwner);
        }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="Agreements", Namespace="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/")]
    [System.SerializableAttribute()]
    public partial class Agreements {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string isInformativaAccettata { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public PridaLix.ServiceReference4.Consenso[] consensoList { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="Consenso", Namespace="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/")]
    [System.SerializableAttribute()]
    public partial class Consenso {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string date { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string id { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string name { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string value { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="documentURI", Namespace="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/")]
    [System.SerializableAttribute()]
    public partial class documentURI {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string documentID { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string regionalNode { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="blindStatus", Namespace="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/")]
    [System.SerializableAttribute()]
    public partial class blindStatus {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string status { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string documentID { get; set; }
    }
}
