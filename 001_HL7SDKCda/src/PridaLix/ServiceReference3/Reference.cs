namespace PridaLix.ServiceReference3 {

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", ConfigurationName="ServiceReference3.CVP")]
    public interface CVP {

        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [return: System.ServiceModel.MessageParameterAttribute(Name="return")]
        PridaLix.ServiceReference3.checkPrescrizioneResponse chkPrescrizione(PridaLix.ServiceReference3.datiOperatore datiOperatore, PridaLix.ServiceReference3.datiApplicativo datiApplicativo, PridaLix.ServiceReference3.assistitoPrescrizione assistito, string tipoRicetta, string dataCompilazione, string parametro6, string parametro7, string parametro8, string codRegionale, string codEsenzione, string parametro11, PridaLix.ServiceReference3.prestazioniPrescritte prestazioniPrescritte, string parametro13, string classe, string parametro15, string descrizioneMS, string versione, string tipoAssistito, string oscuramento, string parametro20, string parametro21, string codiceExtra, string suggerita, string urgenza, string codDiagnosiICD9, string diagnosi);

        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [return: System.ServiceModel.MessageParameterAttribute(Name="return")]
        PridaLix.ServiceReference3.registraPrescrizioneResponse setRegistraPrescrizione(PridaLix.ServiceReference3.datiOperatore datiOperatore, PridaLix.ServiceReference3.datiApplicativo datiApplicativo, string cdaFirmato, bool visibile, bool test);

        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [return: System.ServiceModel.MessageParameterAttribute(Name="return")]
        PridaLix.ServiceReference3.annullaPrescrizioneResponse setAnnullaPrescrizione(PridaLix.ServiceReference3.datiOperatore datiOperatore, PridaLix.ServiceReference3.datiApplicativo datiApplicativo, string nre, string versione);
    }

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class CVPClient : System.ServiceModel.ClientBase<PridaLix.ServiceReference3.CVP>, PridaLix.ServiceReference3.CVP {

        public CVPClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) :
                base(binding, remoteAddress) {
        }

        public PridaLix.ServiceReference3.checkPrescrizioneResponse chkPrescrizione(PridaLix.ServiceReference3.datiOperatore datiOperatore, PridaLix.ServiceReference3.datiApplicativo datiApplicativo, PridaLix.ServiceReference3.assistitoPrescrizione assistito, string tipoRicetta, string dataCompilazione, string parametro6, string parametro7, string parametro8, string codRegionale, string codEsenzione, string parametro11, PridaLix.ServiceReference3.prestazioniPrescritte prestazioniPrescritte, string parametro13, string classe, string parametro15, string descrizioneMS, string versione, string tipoAssistito, string oscuramento, string parametro20, string parametro21, string codiceExtra, string suggerita, string urgenza, string codDiagnosiICD9, string diagnosi) {
            return base.Channel.chkPrescrizione(datiOperatore, datiApplicativo, assistito, tipoRicetta, dataCompilazione, parametro6, parametro7, parametro8, codRegionale, codEsenzione, parametro11, prestazioniPrescritte, parametro13, classe, parametro15, descrizioneMS, versione, tipoAssistito, oscuramento, parametro20, parametro21, codiceExtra, suggerita, urgenza, codDiagnosiICD9, diagnosi);
        }

        public PridaLix.ServiceReference3.registraPrescrizioneResponse setRegistraPrescrizione(PridaLix.ServiceReference3.datiOperatore datiOperatore, PridaLix.ServiceReference3.datiApplicativo datiApplicativo, string cdaFirmato, bool visibile, bool test) {
            return base.Channel.setRegistraPrescrizione(datiOperatore, datiApplicativo, cdaFirmato, visibile, test);
        }

        public PridaLix.ServiceReference3.annullaPrescrizioneResponse setAnnullaPrescrizione(PridaLix.ServiceReference3.datiOperatore datiOperatore, PridaLix.ServiceReference3.datiApplicativo datiApplicativo, string nre, string versione) {
            return base.Channel.setAnnullaPrescrizione(datiOperatore, datiApplicativo, nre, versione);
        }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="datiOperatore", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class datiOperatore {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codStruttura { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codiceFiscale { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string ruoloIstituzionale { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="datiApplicativo", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class datiApplicativo {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string applDigest { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string created { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string nome { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string nonce { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string produttore { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string versione { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="assistitoPrescrizione", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class assistitoPrescrizione {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codIdentificativoAssistito { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string nome { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string cognome { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string dataNascita { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string sesso { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string nomeComuneResidenza { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string indirizzoResidenza { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codNazionaleAslResidenza { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string dataNascitaEstero { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string dataScadTessera { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string istituzCompetente { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string numIdentPers { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string numIdentTess { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string statoEstero { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string numTessSasn { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string socNavigaz { get; set; }
    }

    [System.Runtime.Serialization.CollectionDataContractAttribute(Name="prestazioniPrescritte", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", ItemName="prestazionePrescritta")]
    [System.SerializableAttribute()]
    public partial class prestazioniPrescritte : System.Collections.Generic.List<prestazionePrescritta> {
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="prestazionePrescritta", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class prestazionePrescritta {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codPrestazione { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string quantitaPrescritta { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codMotivoNonSost { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codGruppoEquivalenza { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string notaCUF { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codCatalogoPrescr { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string tipoAccesso { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="checkPrescrizioneResponse", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class checkPrescrizioneResponse {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string IUP { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codAutenticazione { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public PridaLix.ServiceReference3.elencoAnomalie elencoAnomalie { get; set; }
    }

    [System.Runtime.Serialization.CollectionDataContractAttribute(Name="elencoAnomalie", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/", ItemName="anomalia")]
    [System.SerializableAttribute()]
    public partial class elencoAnomalie : System.Collections.Generic.List<anomalia> {
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="anomalia", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class anomalia {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codCriticita { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string codEsito { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string descrizione { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="registraPrescrizioneResponse", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class registraPrescrizioneResponse {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string esito { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string IUP { get; set; }
    }

    [System.Runtime.Serialization.DataContractAttribute(Name="annullaPrescrizioneResponse", Namespace="www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/")]
    [System.SerializableAttribute()]
    public partial class annullaPrescrizioneResponse {
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public string esito { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue=false)]
        public PridaLix.ServiceReference3.elencoAnomalie elencoAnomalie { get; set; }
    }
}
