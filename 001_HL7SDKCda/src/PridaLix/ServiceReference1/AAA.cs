namespace PridaLix.ServiceReference1 {

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", ConfigurationName="ServiceReference1.AAA")]
    public interface AAA {

        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        PridaLix.ServiceReference1.getRuoliStruttureOperatoreResponse getRuoliStruttureOperatore(PridaLix.ServiceReference1.getRuoliStruttureOperatoreRequest request);

        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        System.Threading.Tasks.Task<PridaLix.ServiceReference1.getRuoliStruttureOperatoreResponse> getRuoliStruttureOperatoreAsync(PridaLix.ServiceReference1.getRuoliStruttureOperatoreRequest request);
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="ruoliStruttureOperatoreResponse", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public class ruoliStruttureOperatoreResponse {

        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public PridaLix.ServiceReference1.elencoIncarichi elencoIncarichi { get; set; }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.CollectionDataContractAttribute(Name="elencoIncarichi", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", ItemName="incarico")]
    [System.SerializableAttribute()]
    public class elencoIncarichi : System.Collections.Generic.List<PridaLix.ServiceReference1.incarico> {
    }
}
