' Gives client-side access to the CertificatiMedici service contract over WCF. For each operation,
' CertificatiMediciClient has a public method that takes the bare payload and places it in a
' message-contract object. That method then calls the interface implementation through a cast to
' CertificatiMedici and returns the payload taken back out of the reply object. The interface
' implementations only hand the message-contract object to the ClientBase channel, which
' serializes it and performs the remote call. InterrogazioneLavoratoreRequest1 and
' InterrogazioneLavoratoreResponse1 are such envelope objects, each with a single body member, so
' the payload alone forms the SOAP body.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization
Imports System.ServiceModel

Namespace wsCertificatiINPS
    
    ''' <summary>
    ''' Message contract with IsWrapped false: no operation wrapper element is written, so the
    ''' single body member below is serialized directly as the child of the SOAP body. The class
    ''' name must differ from the payload type interrogazioneLavoratoreRequest by more than letter
    ''' case, because Visual Basic treats identifiers that differ only in case as the same name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InterrogazioneLavoratoreRequest1
        
        ''' <summary>
        ''' The payload element is read and written in the given namespace, and Order 0 puts it
        ''' first; as the only body member it is the whole body. The type is fully qualified
        ''' because, inside this class, the bare name would resolve to this field instead of the
        ''' type.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public interrogazioneLavoratoreRequest As ServiziTelematici.wsCertificatiINPS.interrogazioneLavoratoreRequest
        
        ''' <summary>
        ''' Empty constructor, so an instance can be created first and have its body member assigned
        ''' afterwards, which is how InterrogazioneLavoratore in the client fills it.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given payload as the body member; Nothing is stored as is, without a check.
        ''' </summary>
        Public Sub New(ByVal interrogazioneLavoratoreRequest As ServiziTelematici.wsCertificatiINPS.interrogazioneLavoratoreRequest)
            MyBase.New
            Me.interrogazioneLavoratoreRequest = interrogazioneLavoratoreRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply counterpart of the request envelope: it is unwrapped, so the payload element in the
    ''' SOAP body is read straight into the field below when the client receives the answer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InterrogazioneLavoratoreResponse1
        
        ''' <summary>
        ''' The reply payload is read by this element name and namespace, and
        ''' InterrogazioneLavoratore returns whatever ends up here without checking it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public interrogazioneLavoratoreResponse As ServiziTelematici.wsCertificatiINPS.interrogazioneLavoratoreResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal interrogazioneLavoratoreResponse As ServiziTelematici.wsCertificatiINPS.interrogazioneLavoratoreResponse)
            MyBase.New
            Me.interrogazioneLavoratoreResponse = interrogazioneLavoratoreResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' ClientBase(Of CertificatiMedici) builds the channel from configuration or from a binding and
    ''' address. The class also implements the contract itself, so each operation has both an
    ''' envelope-level and a payload-level entry point. As with any ClientBase, the instance owns
    ''' the channel and is ended with Close or Abort.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class CertificatiMediciClient
        Inherits System.ServiceModel.ClientBase(Of ServiziTelematici.wsCertificatiINPS.CertificatiMedici)
        Implements ServiziTelematici.wsCertificatiINPS.CertificatiMedici
        
        ''' <summary>
        ''' Uses the client endpoint in the application configuration that matches the
        ''' CertificatiMedici contract; ClientBase throws when the configuration does not resolve to
        ''' exactly one such endpoint.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks the configured endpoint by its name, for setups that declare several endpoints for
        ''' the same contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the binding and behaviours of the named endpoint but sends to the given address
        ''' instead of the configured one; the string must parse as an absolute URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, but the address arrives as an EndpointAddress, which can
        ''' also carry identity and headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely in code from the binding and address, with no endpoint
        ''' configuration read.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Explicit implementation of CertificatiMedici.InviaMalattia, hidden from editor
        ''' completion lists by EditorBrowsable Advanced. It passes the envelope straight to the
        ''' channel, which serializes and sends it and blocks for the reply; faults and transport
        ''' failures come back as exceptions from this call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsCertificatiINPS_CertificatiMedici_InviaMalattia(ByVal request As ServiziTelematici.wsCertificatiINPS.InviaMalattiaRequest) As ServiziTelematici.wsCertificatiINPS.InviaMalattiaResponse Implements ServiziTelematici.wsCertificatiINPS.CertificatiMedici.InviaMalattia
            Return MyBase.Channel.InviaMalattia(request)
        End Function
        
        ''' <summary>
        ''' Payload-level call: wraps invioMalattiaRequest in an InviaMalattiaRequest envelope,
        ''' dispatches through the interface, and returns the invioMalattiaResponse payload carried
        ''' by the reply envelope.
        ''' </summary>
        Public Function InviaMalattia(ByVal invioMalattiaRequest As ServiziTelematici.wsCertificatiINPS.invioMalattiaRequest) As ServiziTelematici.wsCertificatiINPS.invioMalattiaResponse
            Dim inValue As ServiziTelematici.wsCertificatiINPS.InviaMalattiaRequest = New ServiziTelematici.wsCertificatiINPS.InviaMalattiaRequest()
            inValue.invioMalattiaRequest = invioMalattiaRequest
            ' The cast to CertificatiMedici is what reaches the method above, because this class
            ' publishes that interface member under the longer name
            ' wsCertificatiINPS_CertificatiMedici_InviaMalattia.
            Dim retVal As ServiziTelematici.wsCertificatiINPS.InviaMalattiaResponse = CType(Me,ServiziTelematici.wsCertificatiINPS.CertificatiMedici).InviaMalattia(inValue)
            Return retVal.invioMalattiaResponse
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsCertificatiINPS_CertificatiMedici_RettificaMalattia(ByVal request As ServiziTelematici.wsCertificatiINPS.RettificaMalattiaRequest1) As ServiziTelematici.wsCertificatiINPS.RettificaMalattiaResponse1 Implements ServiziTelematici.wsCertificatiINPS.CertificatiMedici.RettificaMalattia
            Return MyBase.Channel.RettificaMalattia(request)
        End Function
        
        ''' <summary>
        ''' Same wrap, call and unwrap pattern. Here the envelope is RettificaMalattiaRequest1,
        ''' because the payload type is already named rettificaMalattiaRequest and the two names
        ''' would clash in case-insensitive Visual Basic. By contrast, InviaMalattia pairs
        ''' invioMalattiaRequest with InviaMalattiaRequest, whose letters differ, so no suffix is
        ''' needed there.
        ''' </summary>
        Public Function RettificaMalattia(ByVal rettificaMalattiaRequest As ServiziTelematici.wsCertificatiINPS.rettificaMalattiaRequest) As ServiziTelematici.wsCertificatiINPS.rettificaMalattiaResponse
            Dim inValue As ServiziTelematici.wsCertificatiINPS.RettificaMalattiaRequest1 = New ServiziTelematici.wsCertificatiINPS.RettificaMalattiaRequest1()
            inValue.rettificaMalattiaRequest = rettificaMalattiaRequest
            Dim retVal As ServiziTelematici.wsCertificatiINPS.RettificaMalattiaResponse1 = CType(Me,ServiziTelematici.wsCertificatiINPS.CertificatiMedici).RettificaMalattia(inValue)
            ' A reply element that is absent reaches the caller as Nothing; nothing here checks
            ' it.
            Return retVal.rettificaMalattiaResponse
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsCertificatiINPS_CertificatiMedici_AnnullaMalattia(ByVal request As ServiziTelematici.wsCertificatiINPS.AnnullaMalattiaRequest) As ServiziTelematici.wsCertificatiINPS.AnnullaMalattiaResponse Implements ServiziTelematici.wsCertificatiINPS.CertificatiMedici.AnnullaMalattia
            Return MyBase.Channel.AnnullaMalattia(request)
        End Function
        
        ''' <summary>
        ''' Wraps annullamentoMalattiaRequest in AnnullaMalattiaRequest; since the two names differ
        ''' in their stem, the envelope carries no numeric suffix, and the result is read from
        ''' annullamentoMalattiaResponse.
        ''' </summary>
        Public Function AnnullaMalattia(ByVal annullamentoMalattiaRequest As ServiziTelematici.wsCertificatiINPS.annullamentoMalattiaRequest) As ServiziTelematici.wsCertificatiINPS.annullamentoMalattiaResponse
            Dim inValue As ServiziTelematici.wsCertificatiINPS.AnnullaMalattiaRequest = New ServiziTelematici.wsCertificatiINPS.AnnullaMalattiaRequest()
            inValue.annullamentoMalattiaRequest = annullamentoMalattiaRequest
            Dim retVal As ServiziTelematici.wsCertificatiINPS.AnnullaMalattiaResponse = CType(Me,ServiziTelematici.wsCertificatiINPS.CertificatiMedici).AnnullaMalattia(inValue)
            Return retVal.annullamentoMalattiaResponse
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsCertificatiINPS_CertificatiMedici_RicercaMalattia(ByVal request As ServiziTelematici.wsCertificatiINPS.RicercaMalattiaRequest1) As ServiziTelematici.wsCertificatiINPS.RicercaMalattiaResponse1 Implements ServiziTelematici.wsCertificatiINPS.CertificatiMedici.RicercaMalattia
            Return MyBase.Channel.RicercaMalattia(request)
        End Function
        
        ''' <summary>
        ''' ricercaMalattiaRequest goes into RicercaMalattiaRequest1, and the answer is taken from
        ''' RicercaMalattiaResponse1; the call blocks until the service replies or the binding's
        ''' send timeout ends it with an exception.
        ''' </summary>
        Public Function RicercaMalattia(ByVal ricercaMalattiaRequest As ServiziTelematici.wsCertificatiINPS.ricercaMalattiaRequest) As ServiziTelematici.wsCertificatiINPS.ricercaMalattiaResponse
            Dim inValue As ServiziTelematici.wsCertificatiINPS.RicercaMalattiaRequest1 = New ServiziTelematici.wsCertificatiINPS.RicercaMalattiaRequest1()
            inValue.ricercaMalattiaRequest = ricercaMalattiaRequest
            Dim retVal As ServiziTelematici.wsCertificatiINPS.RicercaMalattiaResponse1 = CType(Me,ServiziTelematici.wsCertificatiINPS.CertificatiMedici).RicercaMalattia(inValue)
            Return retVal.ricercaMalattiaResponse
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsCertificatiINPS_CertificatiMedici_RistampaMalattia(ByVal request As ServiziTelematici.wsCertificatiINPS.RistampaMalattiaRequest1) As ServiziTelematici.wsCertificatiINPS.RistampaMalattiaResponse1 Implements ServiziTelematici.wsCertificatiINPS.CertificatiMedici.RistampaMalattia
            Return MyBase.Channel.RistampaMalattia(request)
        End Function
        
        Public Function RistampaMalattia(ByVal ristampaMalattiaRequest As ServiziTelematici.wsCertificatiINPS.ristampaMalattiaRequest) As ServiziTelematici.wsCertificatiINPS.ristampaMalattiaResponse
            Dim inValue As ServiziTelematici.wsCertificatiINPS.RistampaMalattiaRequest1 = New ServiziTelematici.wsCertificatiINPS.RistampaMalattiaRequest1()
            inValue.ristampaMalattiaRequest = ristampaMalattiaRequest
            Dim retVal As ServiziTelematici.wsCertificatiINPS.RistampaMalattiaResponse1 = CType(Me,ServiziTelematici.wsCertificatiINPS.CertificatiMedici).RistampaMalattia(inValue)
            Return retVal.ristampaMalattiaResponse
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsCertificatiINPS_CertificatiMedici_InviaRicovero(ByVal request As ServiziTelematici.wsCertificatiINPS.InviaRicoveroRequest) As ServiziTelematici.wsCertificatiINPS.InviaRicoveroResponse Implements ServiziTelematici.wsCertificatiINPS.CertificatiMedici.InviaRicovero
            Return MyBase.Channel.InviaRicovero(request)
        End Function
        
        ''' <summary>
        ''' The envelope and payload names differ in stem (InviaRicovero against invioRicovero), so
        ''' this pair needs no suffix.
        ''' </summary>
        Public Function InviaRicovero(ByVal invioRicoveroRequest As ServiziTelematici.wsCertificatiINPS.invioRicoveroRequest) As ServiziTelematici.wsCertificatiINPS.invioRicoveroResponse
            Dim inValue As ServiziTelematici.wsCertificatiINPS.InviaRicoveroRequest = New ServiziTelematici.wsCertificatiINPS.InviaRicoveroRequest()
            inValue.invioRicoveroRequest = invioRicoveroRequest
            Dim retVal As ServiziTelematici.wsCertificatiINPS.InviaRicoveroResponse = CType(Me,ServiziTelematici.wsCertificatiINPS.CertificatiMedici).InviaRicovero(inValue)
            Return retVal.invioRicoveroResponse
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsCertificatiINPS_CertificatiMedici_AnnullaRicovero(ByVal request As ServiziTelematici.wsCertificatiINPS.AnnullaRicoveroRequest) As ServiziTelematici.wsCertificatiINPS.AnnullaRicoveroResponse Implements ServiziTelematici.wsCertificatiINPS.CertificatiMedici.AnnullaRicovero
            Return MyBase.Channel.AnnullaRicovero(request)
        End Function
        
        Public Function AnnullaRicovero(ByVal annullamentoRicoveroRequest As ServiziTelematici.wsCertificatiINPS.annullamentoRicoveroRequest) As ServiziTelematici.wsCertificatiINPS.annullamentoRicoveroResponse
            Dim inValue As ServiziTelematici.wsCertificatiINPS.AnnullaRicoveroRequest = New ServiziTelematici.wsCertificatiINPS.AnnullaRicoveroRequest()
            inValue.annullamentoRicoveroRequest = annullamentoRicoveroRequest
            Dim retVal As ServiziTelematici.wsCertificatiINPS.AnnullaRicoveroResponse = CType(Me,ServiziTelematici.wsCertificatiINPS.CertificatiMedici).AnnullaRicovero(inValue)
            Return retVal.annullamentoRicoveroResponse
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsCertificatiINPS_CertificatiMedici_InviaDimissione(ByVal request As ServiziTelematici.wsCertificatiINPS.InviaDimissioneRequest) As ServiziTelematici.wsCertificatiINPS.InviaDimissioneResponse Implements ServiziTelematici.wsCertificatiINPS.CertificatiMedici.InviaDimissione
            Return MyBase.Channel.InviaDimissione(request)
        End Function
        
        Public Function InviaDimissione(ByVal invioDimissioneRequest As ServiziTelematici.wsCertificatiINPS.invioDimissioneRequest) As ServiziTelematici.wsCertificatiINPS.invioDimissioneResponse
            Dim inValue As ServiziTelematici.wsCertificatiINPS.InviaDimissioneRequest = New ServiziTelematici.wsCertificatiINPS.InviaDimissioneRequest()
            inValue.invioDimissioneRequest = invioDimissioneRequest
            Dim retVal As ServiziTelematici.wsCertificatiINPS.InviaDimissioneResponse = CType(Me,ServiziTelematici.wsCertificatiINPS.CertificatiMedici).InviaDimissione(inValue)
            Return retVal.invioDimissioneResponse
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsCertificatiINPS_CertificatiMedici_RettificaDimissione(ByVal request As ServiziTelematici.wsCertificatiINPS.RettificaDimissioneRequest1) As ServiziTelematici.wsCertificatiINPS.RettificaDimissioneResponse1 Implements ServiziTelematici.wsCertificatiINPS.CertificatiMedici.RettificaDimissione
            Return MyBase.Channel.RettificaDimissione(request)
        End Function
        
        ''' <summary>
        ''' Uses the suffixed envelope RettificaDimissioneRequest1, following the same case-clash
        ''' rule as RettificaMalattia.
        ''' </summary>
        Public Function RettificaDimissione(ByVal rettificaDimissioneRequest As ServiziTelematici.wsCertificatiINPS.rettificaDimissioneRequest) As ServiziTelematici.wsCertificatiINPS.rettificaDimissioneResponse
            Dim inValue As ServiziTelematici.wsCertificatiINPS.RettificaDimissioneRequest1 = New ServiziTelematici.wsCertificatiINPS.RettificaDimissioneRequest1()
            inValue.rettificaDimissioneRequest = rettificaDimissioneRequest
            Dim retVal As ServiziTelematici.wsCertificatiINPS.RettificaDimissioneResponse1 = CType(Me,ServiziTelematici.wsCertificatiINPS.CertificatiMedici).RettificaDimissione(inValue)
            Return retVal.rettificaDimissioneResponse
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsCertificatiINPS_CertificatiMedici_InterrogazioneLavoratore(ByVal request As ServiziTelematici.wsCertificatiINPS.InterrogazioneLavoratoreRequest1) As ServiziTelematici.wsCertificatiINPS.InterrogazioneLavoratoreResponse1 Implements ServiziTelematici.wsCertificatiINPS.CertificatiMedici.InterrogazioneLavoratore
            Return MyBase.Channel.InterrogazioneLavoratore(request)
        End Function
        
        ''' <summary>
        ''' The envelope here is the InterrogazioneLavoratoreRequest1 class declared at the top of
        ''' this namespace, and the returned value is the field of
        ''' InterrogazioneLavoratoreResponse1.
        ''' </summary>
        Public Function InterrogazioneLavoratore(ByVal interrogazioneLavoratoreRequest As ServiziTelematici.wsCertificatiINPS.interrogazioneLavoratoreRequest) As ServiziTelematici.wsCertificatiINPS.interrogazioneLavoratoreResponse
            Dim inValue As ServiziTelematici.wsCertificatiINPS.InterrogazioneLavoratoreRequest1 = New ServiziTelematici.wsCertificatiINPS.InterrogazioneLavoratoreRequest1()
            inValue.interrogazioneLavoratoreRequest = interrogazioneLavoratoreRequest
            Dim retVal As ServiziTelematici.wsCertificatiINPS.InterrogazioneLavoratoreResponse1 = CType(Me,ServiziTelematici.wsCertificatiINPS.CertificatiMedici).InterrogazioneLavoratore(inValue)
            Return retVal.interrogazioneLavoratoreResponse
        End Function
    End Class
End Namespace
