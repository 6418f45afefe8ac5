' Defines the SOAP message types and the client proxy for one operation, inviaFileSanita, which
' sends a ParametriInvio bean with a zip file as bytes and gets back a RicevutaSAC receipt. The
' two-argument inviaFileSanita overload packs its arguments into an inviaFileSanitaRequest and
' passes it to the interface implementation, which forwards it to the WCF channel. It then unwraps
' the ricevuta from the inviaFileSanitaResponse. RicevutaSAC is read and written by XmlSerializer
' as six string elements in a fixed order, and each of its setters raises PropertyChanged after
' storing the value.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace wsInvioTelematico
    
    ''' <summary>
    ''' All six values are kept as strings, so dataAccoglienza and dimensioneFileAllegato come
    ''' through as text rather than as date or number types, and any conversion is left to the
    ''' caller.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:attachment.ws.it")>  _
    Public Class RicevutaSAC
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private protocolloSACField As String
        
        Private dataAccoglienzaField As String
        
        Private nomeFileAllegatoField As String
        
        Private dimensioneFileAllegatoField As String
        
        Private codiceEsitoField As String
        
        Private descrizioneEsitoField As String
        
        ''' <summary>
        ''' The Order values 0 to 5 fix the element sequence the serializer writes and expects, so
        ''' renumbering or reordering them changes the wire format. Unqualified form means the child
        ''' elements carry no namespace of their own.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property protocolloSAC() As String
            Get
                Return Me.protocolloSACField
            End Get
            Set
                ' The field is assigned before the event is raised, so handlers that read the
                ' property see the new value. The event fires on every set, even when the value is
                ' unchanged.
                Me.protocolloSACField = value
                Me.RaisePropertyChanged("protocolloSAC")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property dataAccoglienza() As String
            Get
                Return Me.dataAccoglienzaField
            End Get
            Set
                Me.dataAccoglienzaField = value
                Me.RaisePropertyChanged("dataAccoglienza")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property nomeFileAllegato() As String
            Get
                Return Me.nomeFileAllegatoField
            End Get
            Set
                Me.nomeFileAllegatoField = value
                Me.RaisePropertyChanged("nomeFileAllegato")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property dimensioneFileAllegato() As String
            Get
                Return Me.dimensioneFileAllegatoField
            End Get
            Set
                Me.dimensioneFileAllegatoField = value
                Me.RaisePropertyChanged("dimensioneFileAllegato")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property codiceEsito() As String
            Get
                Return Me.codiceEsitoField
            End Get
            Set
                Me.codiceEsitoField = value
                Me.RaisePropertyChanged("codiceEsito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property descrizioneEsito() As String
            Get
                Return Me.descrizioneEsitoField
            End Get
            Set
                Me.descrizioneEsitoField = value
                Me.RaisePropertyChanged("descrizioneEsito")
            End Set
        End Property
        
        ''' <summary>
        ''' When no handler is attached, RaiseEvent does nothing, so setting a property on a fresh
        ''' instance is harmless.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter passes its property name as a string literal, so renaming a property also
        ''' means updating that literal, or listeners will receive a name that no longer exists.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' With IsWrapped set to false, inputBean and zipAttachment are written directly into the SOAP
    ''' body in Order 0 then 1, with no operation wrapper element around them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class inviaFileSanitaRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:attachment.ws.it", Order:=0)>  _
        Public inputBean As ParametriInvio
        
        ''' <summary>
        ''' The hexBinary data type encodes each byte as two hex characters, so a 1,000-byte zip
        ''' becomes 2,000 characters of message text. The empty namespace leaves this element
        ''' outside urn:attachment.ws.it, unlike inputBean.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=1), _
         System.Xml.Serialization.XmlElementAttribute(DataType:="hexBinary")>  _
        Public zipAttachment() As Byte
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The array reference is stored as given and is not copied, so later changes to the
        ''' caller's array show in the request until it is sent.
        ''' </summary>
        Public Sub New(ByVal inputBean As ParametriInvio, ByVal zipAttachment() As Byte)
            MyBase.New
            Me.inputBean = inputBean
            Me.zipAttachment = zipAttachment
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class inviaFileSanitaResponse
        
        ''' <summary>
        ''' The receipt is the only body member, and it is read straight from the unwrapped SOAP
        ''' body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:attachment.ws.it", Order:=0)>  _
        Public ricevuta As RicevutaSAC
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal ricevuta As RicevutaSAC)
            MyBase.New
            Me.ricevuta = ricevuta
        End Sub
    End Class
    
    ''' <summary>
    ''' ClientBase owns the channel. The constructors choose the endpoint by configuration name, by
    ''' configuration name plus an address override, or by an explicit binding and address.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class invioTelematicoSanitaClient
        Inherits System.ServiceModel.ClientBase(Of ServiziTelematici.wsInvioTelematico.invioTelematicoSanita)
        Implements ServiziTelematici.wsInvioTelematico.invioTelematicoSanita
        
        ''' <summary>
        ''' With no arguments, ClientBase takes the endpoint for the invioTelematicoSanita contract
        ''' from the application configuration.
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
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function inviaFileSanita(ByVal request As inviaFileSanitaRequest) As inviaFileSanitaResponse Implements invioTelematicoSanita.inviaFileSanita
            ' The message-level call. The request goes to the channel unchanged, and any fault or
            ' communication error from the channel reaches the caller without being caught here.
            Return MyBase.Channel.inviaFileSanita(request)
        End Function
        
        ''' <summary>
        ''' Builds a fresh request from the two arguments and returns only the ricevuta of the
        ''' response. Neither argument is checked before sending.
        ''' </summary>
        Public Function inviaFileSanita(ByVal inputBean As ParametriInvio, ByVal zipAttachment() As Byte) As ServiziTelematici.wsInvioTelematico.RicevutaSAC
            Dim inArgs As inviaFileSanitaRequest = New inviaFileSanitaRequest()
            inArgs.inputBean = inputBean
            inArgs.zipAttachment = zipAttachment
            ' The cast to the interface routes the call through the message-contract
            ' implementation above instead of back into this overload.
            Dim retval As inviaFileSanitaResponse = CType(Me, invioTelematicoSanita).inviaFileSanita(inArgs)
            Return retval.ricevuta
        End Function
    End Class
End Namespace
