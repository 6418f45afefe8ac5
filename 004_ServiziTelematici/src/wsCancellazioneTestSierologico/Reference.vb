' Client-side plumbing for a remote cancellation SOAP operation built on WCF. A caller passes a
' CancellazioneTestSierologicoRichiesta to the client, which wraps it in a request message and
' sends it through the channel that ClientBase opens for the configured endpoint. The synchronous
' path then takes the CancellazioneTestSierologicoRicevuta out of the response message and returns
' it. Both paths wrap the request in the same way, but the asynchronous path hands back the whole
' response task.
Option Strict On
Option Explicit On


Namespace wsCancellazioneTestSierologico
    
    ''' <summary>
    ''' With IsWrapped set to false, the receipt member is serialized directly as the body element,
    ''' with no extra wrapper element around it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class cancellazioneTestSierologicoResponse
        
        ''' <summary>
        ''' The XML namespace must match what the service emits, or deserialization leaves this
        ''' field as Nothing. It is the only body member, so Order 0 is its sole position.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://cancellazionetestsierologicoricevuta.xsd.sanita.finanze.it", Order:=0)>  _
        Public CancellazioneTestSierologicoRicevuta As CancellazioneTestSierologicoRicevuta
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Lets a response be built with its receipt already set, for example when faking the
        ''' service in tests.
        ''' </summary>
        Public Sub New(ByVal CancellazioneTestSierologicoRicevuta As CancellazioneTestSierologicoRicevuta)
            MyBase.New
            Me.CancellazioneTestSierologicoRicevuta = CancellazioneTestSierologicoRicevuta
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class cancellazioneTestSierologicoPTClient
        Inherits System.ServiceModel.ClientBase(Of ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoPT)
        Implements ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoPT
        
        ''' <summary>
        ''' With no arguments, ClientBase reads the endpoint for this contract from the application
        ''' configuration file.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Binding and address are both given in code, so this overload needs no configuration
        ''' entry.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' This is the interface implementation, and it forwards the message unchanged to the
        ''' channel proxy. Errors from the channel propagate to the caller.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsCancellazioneTestSierologico_cancellazioneTestSierologicoPT_cancellazioneTestSierologico(ByVal request As ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoRequest) As ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoResponse Implements ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoPT.cancellazioneTestSierologico
            Return MyBase.Channel.cancellazioneTestSierologico(request)
        End Function
        
        ''' <summary>
        ''' This is the convenience entry point, which takes the bare request object instead of the
        ''' message wrapper.
        ''' </summary>
        Public Function cancellazioneTestSierologico(ByVal CancellazioneTestSierologicoRichiesta As CancellazioneTestSierologicoRichiesta) As CancellazioneTestSierologicoRicevuta
            Dim inValue As ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoRequest = New ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoRequest()
            inValue.CancellazioneTestSierologicoRichiesta = CancellazioneTestSierologicoRichiesta
            ' The implementing method has a different public name, so it is reached by casting Me
            ' to the contract interface. That call goes through the method above to the channel.
            Dim retVal As ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoResponse = CType(Me,ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoPT).cancellazioneTestSierologico(inValue)
            ' If the service answers without a receipt element, this returns Nothing rather than
            ' throwing.
            Return retVal.CancellazioneTestSierologicoRicevuta
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsCancellazioneTestSierologico_cancellazioneTestSierologicoPT_cancellazioneTestSierologicoAsync(ByVal request As ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoRequest) As System.Threading.Tasks.Task(Of ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoResponse) Implements ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoPT.cancellazioneTestSierologicoAsync
            Return MyBase.Channel.cancellazioneTestSierologicoAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike the synchronous version, this returns the response message itself. After
        ''' awaiting, callers read CancellazioneTestSierologicoRicevuta from it.
        ''' </summary>
        Public Function cancellazioneTestSierologicoAsync(ByVal CancellazioneTestSierologicoRichiesta As CancellazioneTestSierologicoRichiesta) As System.Threading.Tasks.Task(Of ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoResponse)
            Dim inValue As ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoRequest = New ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoRequest()
            inValue.CancellazioneTestSierologicoRichiesta = CancellazioneTestSierologicoRichiesta
            Return CType(Me,ServiziTelematici.wsCancellazioneTestSierologico.cancellazioneTestSierologicoPT).cancellazioneTestSierologicoAsync(inValue)
        End Function
    End Class
End Namespace
