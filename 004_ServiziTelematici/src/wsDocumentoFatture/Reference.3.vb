Option Strict Off
Option Explicit On

Namespace wsDocumentoFatture
    
    ''' <summary>
    ''' Expense type of a line (SR = medical services).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://documentospesap730.sanita.finanze.it")>  _
    Public Enum documentoSpesaVoceSpesaTipoSpesa
        
        ''' <summary>
        ''' SR is the only member, so this type can read and write only that one value. The member
        ''' name is used as the XML text as it stands, because no XmlEnumAttribute renames it; a
        ''' reply with any other text fails deserialization.
        ''' </summary>
        SR
        
    End Enum
    
    ''' <summary>
    ''' Expense-type flag of a line ("2").
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://documentospesap730.sanita.finanze.it")>  _
    Public Enum documentoSpesaVoceSpesaFlagTipoSpesa
        
        ''' <summary>
        ''' Item2 is only a legal identifier for the member. XmlEnumAttribute makes the serializer
        ''' write and read the text "2" in its place, and that is the only text this enum accepts.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("2")>  _
        Item2
        
    End Enum
    
    ''' <summary>
    ''' Answer to an insertion: outcome, protocol of the accepted document and the messages (type "E" = error).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://documentospesap730.sanita.finanze.it")>  _
    Public Class inserimentoDocumentoSpesaResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the outcome text exactly as received; nothing in this class parses or checks it.
        ''' </summary>
        Private esitoChiamataField As String
        
        ''' <summary>
        ''' Holds the protocol text as received. This class does not test whether it is empty or
        ''' Nothing.
        ''' </summary>
        Private protocolloField As String
        
        ''' <summary>
        ''' Stays Nothing when the reply has no listaMessaggi element, and becomes an empty array
        ''' when that element is present but has no messaggio children. Test for Nothing before
        ''' looping.
        ''' </summary>
        Private listaMessaggiField() As inserimentoDocumentoSpesaResponseMessaggio
        
        ''' <summary>
        ''' The Order values 0, 1 and 2 fix the sequence in which the XmlSerializer expects these
        ''' elements. Renumbering them changes which XML this class accepts.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property esitoChiamata() As String
            Get
                Return Me.esitoChiamataField
            End Get
            Set
                Me.esitoChiamataField = value
                ' The setter stores the value before raising the event, so a handler that reads
                ' the property sees the new value. The event also fires when the value has not
                ' changed.
                Me.RaisePropertyChanged("esitoChiamata")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property protocollo() As String
            Get
                Return Me.protocolloField
            End Get
            Set
                Me.protocolloField = value
                Me.RaisePropertyChanged("protocollo")
            End Set
        End Property

        ''' <summary>
        ''' Each array entry is read from and written to a messaggio element inside listaMessaggi.
        ''' With IsNullable false, a Nothing entry gets no xsi:nil element on write.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2),  _
         System.Xml.Serialization.XmlArrayItemAttribute("messaggio", IsNullable:=false)>  _
        Public Property listaMessaggi() As inserimentoDocumentoSpesaResponseMessaggio()
            Get
                Return Me.listaMessaggiField
            End Get
            Set
                Me.listaMessaggiField = value
                Me.RaisePropertyChanged("listaMessaggi")
            End Set
        End Property

        ''' <summary>
        ''' Every setter above raises this event with its own property name, including the setters
        ''' the XmlSerializer calls while it reads a reply.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so a reply read with no subscribers
        ''' only fills the fields.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One message of an insertion reply: code, description and type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://documentospesap730.sanita.finanze.it")>  _
    Public Class inserimentoDocumentoSpesaResponseMessaggio
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The code is kept as text; this class does no numeric conversion on it.
        ''' </summary>
        Private codiceField As String
        
        Private descrizioneField As String
        
        Private tipoField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codice() As String
            Get
                Return Me.codiceField
            End Get
            Set
                Me.codiceField = value
                Me.RaisePropertyChanged("codice")
            End Set
        End Property

        ''' <summary>
        ''' The message description is stored unchanged. It is raised as "descrizione" so that bound
        ''' views refresh.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                Me.descrizioneField = value
                Me.RaisePropertyChanged("descrizione")
            End Set
        End Property

        ''' <summary>
        ''' This class does not check the value. A caller that looks for error messages compares
        ''' this string itself.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property tipo() As String
            Get
                Return Me.tipoField
            End Get
            Set
                Me.tipoField = value
                Me.RaisePropertyChanged("tipo")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a derived class can raise the event for properties of its own.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped request of the Inserimento operation: the inserimentoDocumentoSpesaRequest element is the body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InserimentoRequest
        
        ''' <summary>
        ''' Because the contract is unwrapped, the object in this field becomes the single child of
        ''' the SOAP body, named inserimentoDocumentoSpesaRequest in the given namespace. Order 0 is
        ''' the only position.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://documentospesap730.sanita.finanze.it", Order:=0)>  _
        Public inserimentoDocumentoSpesaRequest As ServiziTelematici.wsDocumentoFatture.inserimentoDocumentoSpesaRequest
        
        ''' <summary>
        ''' Leaves the body member Nothing. The client's Inserimento sets it right after creating
        ''' the object.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the reference it is given as the message body.
        ''' </summary>
        Public Sub New(ByVal inserimentoDocumentoSpesaRequest As ServiziTelematici.wsDocumentoFatture.inserimentoDocumentoSpesaRequest)
            MyBase.New
            Me.inserimentoDocumentoSpesaRequest = inserimentoDocumentoSpesaRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped reply of the Inserimento operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InserimentoResponse
        
        ''' <summary>
        ''' The reply body is read into this field the same way: the body's single child is taken as
        ''' the response object.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://documentospesap730.sanita.finanze.it", Order:=0)>  _
        Public inserimentoDocumentoSpesaResponse As ServiziTelematici.wsDocumentoFatture.inserimentoDocumentoSpesaResponse
        
        ''' <summary>
        ''' Parameterless, so WCF can create the message object before it fills the body member.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal inserimentoDocumentoSpesaResponse As ServiziTelematici.wsDocumentoFatture.inserimentoDocumentoSpesaResponse)
            MyBase.New
            Me.inserimentoDocumentoSpesaResponse = inserimentoDocumentoSpesaResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Service contract of the 730 expense-document service (insertion), implemented by DocumentoSpesa730pPortClient.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://documentospesap730.sanita.finanze.it", ConfigurationName:="wsDocumentoFatture.DocumentoSpesa730pPort")>  _
    Public Interface DocumentoSpesa730pPort
        
        ''' <summary>
        ''' Action names the operation in the SOAP header, and ReplyAction "*" accepts a reply with
        ''' any action. SupportFaults lets XmlSerializer-format messages carry SOAP faults, which
        ''' WCF raises to the caller as a FaultException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://documentospesap730.sanita.finanze.it/Inserimento", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Inserimento(ByVal request As ServiziTelematici.wsDocumentoFatture.InserimentoRequest) As ServiziTelematici.wsDocumentoFatture.InserimentoResponse
        
    End Interface
    
    ''' <summary>
    ''' Client of the DocumentoSpesa730pPort contract; InvioFatture calls the contract member by its prefixed name.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class DocumentoSpesa730pPortClient
        Inherits System.ServiceModel.ClientBase(Of ServiziTelematici.wsDocumentoFatture.DocumentoSpesa730pPort)
        Implements ServiziTelematici.wsDocumentoFatture.DocumentoSpesa730pPort
        
        ''' <summary>
        ''' Takes the endpoint from configuration for the ConfigurationName
        ''' wsDocumentoFatture.DocumentoSpesa730pPort. This only works when configuration names a
        ''' single endpoint for that contract.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Chooses a named endpoint entry from configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the named configuration entry but replaces its address with the given URI text.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client from code alone, with no configuration lookup. The caller supplies
        ''' both the binding and the address.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' This is the interface's Inserimento under a prefixed name. It forwards to the channel
        ''' that ClientBase creates and opens on first use.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsDocumentoFatture_DocumentoSpesa730pPort_Inserimento(ByVal request As ServiziTelematici.wsDocumentoFatture.InserimentoRequest) As ServiziTelematici.wsDocumentoFatture.InserimentoResponse Implements ServiziTelematici.wsDocumentoFatture.DocumentoSpesa730pPort.Inserimento
            ' Channel faults and timeouts surface here as exceptions. Nothing in this method
            ' catches them.
            Return MyBase.Channel.Inserimento(request)
        End Function
        
        ''' <summary>
        ''' Convenience overload that works with bodies only. It wraps the argument in an
        ''' InserimentoRequest, sends it, and unwraps the reply. For example, a request X becomes
        ''' inValue with inValue.inserimentoDocumentoSpesaRequest = X, and a reply R returns
        ''' R.inserimentoDocumentoSpesaResponse.
        ''' </summary>
        Public Function Inserimento(ByVal inserimentoDocumentoSpesaRequest As ServiziTelematici.wsDocumentoFatture.inserimentoDocumentoSpesaRequest) As ServiziTelematici.wsDocumentoFatture.inserimentoDocumentoSpesaResponse
            Dim inValue As ServiziTelematici.wsDocumentoFatture.InserimentoRequest = New ServiziTelematici.wsDocumentoFatture.InserimentoRequest()
            inValue.inserimentoDocumentoSpesaRequest = inserimentoDocumentoSpesaRequest
            ' The cast to the interface is needed because the implementing method here has a
            ' prefixed name. Calling Inserimento on Me with an InserimentoRequest would not
            ' resolve to this overload's parameter type.
            Dim retVal As ServiziTelematici.wsDocumentoFatture.InserimentoResponse = CType(Me,ServiziTelematici.wsDocumentoFatture.DocumentoSpesa730pPort).Inserimento(inValue)
            ' Only the body is returned, and the wrapper retVal is discarded. If the reply body
            ' did not contain the response element, this returns Nothing.
            Return retVal.inserimentoDocumentoSpesaResponse
        End Function
        
    End Class
    
End Namespace
