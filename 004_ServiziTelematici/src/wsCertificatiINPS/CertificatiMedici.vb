Option Strict Off
Option Explicit On

Imports System
Imports System.ServiceModel

Namespace wsCertificatiINPS
    
    ''' <summary>
    ''' Service contract of the INPS sick-leave certificate service, implemented by
    ''' CertificatiMediciClient (Reference.5.vb): one operation per Implements line of the client,
    ''' each taking and returning the unwrapped message contracts of Reference.3/4/5.vb.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://cert.sanita.finanze.it/", ConfigurationName:="wsCertificatiINPS.CertificatiMedici")>  _
    Public Interface CertificatiMedici
        
        ''' <summary>
        ''' Each Action here is the contract namespace followed by the operation name, with
        ''' ReplyAction "*" accepting replies of any action and SupportFaults True on every
        ''' operation; a new operation follows the same pattern.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://cert.sanita.finanze.it/InviaMalattia", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function InviaMalattia(ByVal request As ServiziTelematici.wsCertificatiINPS.InviaMalattiaRequest) As ServiziTelematici.wsCertificatiINPS.InviaMalattiaResponse
        
        ''' <summary>
        ''' This operation and RicercaMalattia, RistampaMalattia, RettificaDimissione and
        ''' InterrogazioneLavoratore take types whose names end in 1, while the other four use
        ''' unsuffixed names; the suffix is part of the type name and must be kept.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://cert.sanita.finanze.it/RettificaMalattia", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function RettificaMalattia(ByVal request As ServiziTelematici.wsCertificatiINPS.RettificaMalattiaRequest1) As ServiziTelematici.wsCertificatiINPS.RettificaMalattiaResponse1
        
        ''' <summary>
        ''' Like every operation of this contract, only a blocking form is declared; there is no
        ''' Task-returning partner as in the serological-test contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://cert.sanita.finanze.it/AnnullaMalattia", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function AnnullaMalattia(ByVal request As ServiziTelematici.wsCertificatiINPS.AnnullaMalattiaRequest) As ServiziTelematici.wsCertificatiINPS.AnnullaMalattiaResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://cert.sanita.finanze.it/RicercaMalattia", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function RicercaMalattia(ByVal request As ServiziTelematici.wsCertificatiINPS.RicercaMalattiaRequest1) As ServiziTelematici.wsCertificatiINPS.RicercaMalattiaResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://cert.sanita.finanze.it/RistampaMalattia", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function RistampaMalattia(ByVal request As ServiziTelematici.wsCertificatiINPS.RistampaMalattiaRequest1) As ServiziTelematici.wsCertificatiINPS.RistampaMalattiaResponse1
        
        ''' <summary>
        ''' The Action string, not the method name, is what the request message carries, so renaming
        ''' the method leaves the message unchanged.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://cert.sanita.finanze.it/InviaRicovero", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function InviaRicovero(ByVal request As ServiziTelematici.wsCertificatiINPS.InviaRicoveroRequest) As ServiziTelematici.wsCertificatiINPS.InviaRicoveroResponse
        
        ''' <summary>
        ''' Annulla operations exist for Malattia and Ricovero, each with its own Action; this
        ''' contract declares none for Dimissione.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://cert.sanita.finanze.it/AnnullaRicovero", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function AnnullaRicovero(ByVal request As ServiziTelematici.wsCertificatiINPS.AnnullaRicoveroRequest) As ServiziTelematici.wsCertificatiINPS.AnnullaRicoveroResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://cert.sanita.finanze.it/InviaDimissione", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function InviaDimissione(ByVal request As ServiziTelematici.wsCertificatiINPS.InviaDimissioneRequest) As ServiziTelematici.wsCertificatiINPS.InviaDimissioneResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://cert.sanita.finanze.it/RettificaDimissione", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function RettificaDimissione(ByVal request As ServiziTelematici.wsCertificatiINPS.RettificaDimissioneRequest1) As ServiziTelematici.wsCertificatiINPS.RettificaDimissioneResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://cert.sanita.finanze.it/InterrogazioneLavoratore", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function InterrogazioneLavoratore(ByVal request As ServiziTelematici.wsCertificatiINPS.InterrogazioneLavoratoreRequest1) As ServiziTelematici.wsCertificatiINPS.InterrogazioneLavoratoreResponse1
        
    End Interface
    
End Namespace
