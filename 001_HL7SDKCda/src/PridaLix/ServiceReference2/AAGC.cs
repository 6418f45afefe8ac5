namespace PridaLix.ServiceReference2 {

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", ConfigurationName="ServiceReference2.AAGC")]
    public interface AAGC {

        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [return: System.ServiceModel.MessageParameterAttribute(Name="return")]
        PridaLix.ServiceReference2.listaAssistitiMedicoResponse getListaAssistitiMedico(PridaLix.ServiceReference2.datiOperatore datiOperatore, PridaLix.ServiceReference2.datiApplicativo datiApplicativo, string codRegionale, string data);

        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [return: System.ServiceModel.MessageParameterAttribute(Name="return")]
        PridaLix.ServiceReference2.listaScelteRevocheResponse getListaScelteRevoche(PridaLix.ServiceReference2.datiOperatore datiOperatore, PridaLix.ServiceReference2.datiApplicativo datiApplicativo, string codRegionale, string dataDa, string dataA);

        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [return: System.ServiceModel.MessageParameterAttribute(Name="return")]
        PridaLix.ServiceReference2.listaEsentiResponse getListaEsenti(PridaLix.ServiceReference2.datiOperatore datiOperatore, PridaLix.ServiceReference2.datiApplicativo datiApplicativo, string codRegionale);

        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [return: System.ServiceModel.MessageParameterAttribute(Name="return")]
        PridaLix.ServiceReference2.esenzioniAttiveResponse getEsenzioniAttive(PridaLix.ServiceReference2.datiOperatore datiOperatore, PridaLix.ServiceReference2.datiApplicativo datiApplicativo, string codFiscale, string data);
    }

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class AAGCClient : System.ServiceModel.ClientBase<PridaLix.ServiceReference2.AAGC>, PridaLix.ServiceReference2.AAGC {

        public AAGCClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) :
                base(binding, remoteAddress) {
        }

        public PridaLix.ServiceReference2.listaAssistitiMedicoResponse getListaAssistitiMedico(PridaLix.ServiceReference2.datiOperatore datiOperatore, PridaLix.ServiceReference2.datiApplicativo datiApplicativo, string codRegionale, string data) {
            return base.Channel.getListaAssistitiMedico(datiOperatore, datiApplicativo, codRegionale, data);
        }

        public PridaLix.ServiceReference2.listaScelteRevocheResponse getListaScelteRevoche(PridaLix.ServiceReference2.datiOperatore datiOperatore, PridaLix.ServiceReference2.datiApplicativo datiApplicativo, string codRegionale, string dataDa, string dataA) {
            return base.Channel.getListaScelteRevoche(datiOperatore, datiApplicativo, codRegionale, dataDa, dataA);
        }

        public PridaLix.ServiceReference2.listaEsentiResponse getListaEsenti(PridaLix.ServiceReference2.datiOperatore datiOperatore, PridaLix.ServiceReference2.datiApplicativo datiApplicativo, string codRegionale) {
            return base.Channel.getListaEsenti(datiOperatore, datiApplicativo, codRegionale);
        }

        public PridaLix.ServiceReference2.esenzioniAttiveResponse getEsenzioniAttive(PridaLix.ServiceReference2.datiOperatore datiOperatore, PridaLix.ServiceReference2.datiApplicativo datiApplicativo, string codFiscale, string data) {
            return base.Channel.getEsenzioniAttive(datiOperatore, datiApplicativo, codFiscale, data);
        }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="gruppo", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class gruppo {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codiceGruppo { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string descrizioneGruppo { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public PridaLix.ServiceReference2.elencoEsenzioni elencoEsenzioni { get; set; }
    }

    [System.Runtime.Serialization.CollectionDataContractAttribute(Name="elencoEsenzioni", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", ItemName="esenzione")]
    [System.SerializableAttribute()]
    public partial class elencoEsenzioni : System.Collections.Generic.List<esenzione> {
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="esenzione", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class esenzione {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codAreaCompetenza { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codice { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string dataFine { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string dataInizio { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string descrizione { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public PridaLix.ServiceReference2.elencoPrestazioniCorrelate elencoPrestazioniCorrelate { get; set; }
    }

    [System.Runtime.Serialization.CollectionDataContractAttribute(Name="elencoPrestazioniCorrelate", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", ItemName="prestazione")]
    [System.SerializableAttribute()]
    public partial class elencoPrestazioniCorrelate : System.Collections.Generic.List<prestazioneGetEsenzioniAttive> {
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="prestazioneGetEsenzioniAttive", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class prestazioneGetEsenzioniAttive {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codPrestazione { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="listaEsentiResponse", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class listaEsentiResponse {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public PridaLix.ServiceReference2.elencoAssistitiEsenti elencoAssistiti { get; set; }
    }

    [System.Runtime.Serialization.CollectionDataContractAttribute(Name="elencoAssistitiEsenti", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", ItemName="assistito")]
    [System.SerializableAttribute()]
    public partial class elencoAssistitiEsenti : System.Collections.Generic.List<assistitoEsente> {
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="assistitoEsente", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class assistitoEsente {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codFiscale { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public PridaLix.ServiceReference2.elencoGruppiListaEsenti elencoGruppi { get; set; }
    }

    [System.Runtime.Serialization.CollectionDataContractAttribute(Name="elencoGruppiListaEsenti", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", ItemName="gruppo")]
    [System.SerializableAttribute()]
    public partial class elencoGruppiListaEsenti : System.Collections.Generic.List<gruppoListaEsenti> {
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="gruppoListaEsenti", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class gruppoListaEsenti {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codiceGruppo { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string descrizioneGruppo { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public PridaLix.ServiceReference2.elencoEsenzioniListaEsenti elencoEsenzioni { get; set; }
    }

    [System.Runtime.Serialization.CollectionDataContractAttribute(Name="elencoEsenzioniListaEsenti", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", ItemName="esenzione")]
    [System.SerializableAttribute()]
    public partial class elencoEsenzioniListaEsenti : System.Collections.Generic.List<esenzioneListaEsenti> {
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="esenzioneListaEsenti", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class esenzioneListaEsenti {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codAreaCompetenza { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codice { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string dataFine { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string dataInizio { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string descrizione { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public PridaLix.ServiceReference2.elencoPrestazioniCorrelateListaEsenti elencoPrestazioniCorrelate { get; set; }
    }

    [System.Runtime.Serialization.CollectionDataContractAttribute(Name="elencoPrestazioniCorrelateListaEsenti", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", ItemName="prestazione")]
    [System.SerializableAttribute()]
    public partial class elencoPrestazioniCorrelateListaEsenti : System.Collections.Generic.List<prestazioneListaEsenti> {
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="prestazioneListaEsenti", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class prestazioneListaEsenti {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codPrestazione { get; set; }
    }
}
