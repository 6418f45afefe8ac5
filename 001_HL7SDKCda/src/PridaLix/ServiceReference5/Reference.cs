namespace PridaLix.ServiceReference5 {

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/", ConfigurationName="ServiceReference5.IDocument")]
    public interface IDocument {

        [System.ServiceModel.OperationContractAttribute(Action="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/retrieveDocument", ReplyAction="*")]
        [return: System.ServiceModel.MessageParameterAttribute(Name="return")]
        PridaLix.ServiceReference5.document retrieveDocument(PridaLix.ServiceReference5.documentURI documentURI);

        [System.ServiceModel.OperationContractAttribute(Action="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/queryDocument", ReplyAction="*")]
        [return: System.ServiceModel.MessageParameterAttribute(Name="return")]
        PridaLix.ServiceReference5.documentInfo[] queryDocument(PridaLix.ServiceReference5.adHocQuery query);

        [System.ServiceModel.OperationContractAttribute(Action="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/addDocument", ReplyAction="*")]
        [return: System.ServiceModel.MessageParameterAttribute(Name="return")]
        PridaLix.ServiceReference5.documentURI addDocument(PridaLix.ServiceReference5.document document, PridaLix.ServiceReference5.documentMetadata metadata);

        [System.ServiceModel.OperationContractAttribute(Action="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/updateDocument", ReplyAction="*")]
        [return: System.ServiceModel.MessageParameterAttribute(Name="return")]
        void updateDocument(ref PridaLix.ServiceReference5.documentURI documentURI, PridaLix.ServiceReference5.document document, PridaLix.ServiceReference5.documentMetadata metadata);
    }

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class DocumentClient : System.ServiceModel.ClientBase<PridaLix.ServiceReference5.IDocument>, PridaLix.ServiceReference5.IDocument {

        public DocumentClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) :
                base(binding, remoteAddress) {
        }

        public PridaLix.ServiceReference5.document retrieveDocument(PridaLix.ServiceReference5.documentURI documentURI) {
            return base.Channel.retrieveDocument(documentURI);
        }

        public PridaLix.ServiceReference5.documentInfo[] queryDocument(PridaLix.ServiceReference5.adHocQuery query) {
            return base.Channel.queryDocument(query);
        }

        public PridaLix.ServiceReference5.documentURI addDocument(PridaLix.ServiceReference5.document document, PridaLix.ServiceReference5.documentMetadata metadata) {
            return base.Channel.addDocument(document, metadata);
        }

        public void updateDocument(ref PridaLix.ServiceReference5.documentURI documentURI, PridaLix.ServiceReference5.document document, PridaLix.ServiceReference5.documentMetadata metadata) {
            base.Channel.updateDocument(ref documentURI, document, metadata);
        }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="document", Namespace="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/")]
    [System.SerializableAttribute()]
    public partial class document {
        [System.Runtime.Serialization.DataMemberAttribute(Name="document", EmitDefaultValue=false)]
        public byte[] document1 { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string documentName { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string status { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="documentURI", Namespace="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/")]
    [System.SerializableAttribute()]
    public partial class documentURI {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string documentID { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string regionalNode { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="documentMetadata", Namespace="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/")]
    [System.SerializableAttribute()]
    public partial class documentMetadata {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string documentType { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="patientIdentifier", Namespace="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/")]
    [System.SerializableAttribute()]
    public partial class patientIdentifier {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string extension { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string root { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="adHocQuery", Namespace="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/")]
    [System.SerializableAttribute()]
    public partial class adHocQuery {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public System.DateTime dateFrom { get; set; }
        public bool dateFromSpecified { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public System.DateTime dateTo { get; set; }
        public bool dateToSpecified { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string[] documentTypes { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public PridaLix.ServiceReference5.patientIdentifier patientId { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="documentInfo", Namespace="http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/")]
    [System.SerializableAttribute()]
    public partial class documentInfo {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public PridaLix.ServiceReference5.documentURI documentURI { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string documentName { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string documentType { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string creationTime { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string status { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string author { get; set; }
    }
}
