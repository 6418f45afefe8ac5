' Maps one remote operation, inserimentoTestSierologico, onto .NET objects and calls it through
' WCF, either blocking or as a Task. The caller fills an InserimentoTestSierologicoRichiesta,
' optionally with a list of opzioniType entries, and passes it to
' inserimentoTestSierologicoPTClient. The client puts it in an unwrapped request message, sends it
' over its channel and reads back an InserimentoTestSierologicoRicevuta. The blocking method
' returns that receipt directly, while the Task variant returns the whole response message, so its
' caller reads the receipt out of the InserimentoTestSierologicoRicevuta field. Every data class
' stores the value in its setter and then raises PropertyChanged with that property's name.
Imports System.ComponentModel
Imports System.ServiceModel
Imports System.Xml.Serialization


Namespace wsInserimentoTestSierologico
    
    ''' <summary>
    ''' AnonymousType makes this class stand for an element whose type is declared inline, so its
    ''' XML element name comes from the message body member, not from the class name. The children
    ''' are written in Order 0 to 5. They set no Unqualified form, so they follow the serializer's
    ''' default qualification, unlike the members in wsFattureEsito.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://inserimentotestsierologicorichiesta.xsd.sanita.finanze.it")>  _
    Public Class InserimentoTestSierologicoRichiesta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' All five identity and date values are free text. No format, length or date check runs
        ''' here, and any value left Nothing is omitted from the XML.
        ''' </summary>
        Private idUtenteRichiedenteField As String
        
        Private cfMedicoTitolareField As String
        
        Private pinCodeUtenteField As String
        
        Private cfAssistitoField As String
        
        Private dataEsecuzioneTestSierologicoField As String
        
        Private opzioniRequestField() As opzioniType
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property idUtenteRichiedente() As String
            Get
                Return Me.idUtenteRichiedenteField
            End Get
            Set
                Me.idUtenteRichiedenteField = value
                Me.RaisePropertyChanged("idUtenteRichiedente")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property cfMedicoTitolare() As String
            Get
                Return Me.cfMedicoTitolareField
            End Get
            Set
                Me.cfMedicoTitolareField = value
                Me.RaisePropertyChanged("cfMedicoTitolare")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property pinCodeUtente() As String
            Get
                Return Me.pinCodeUtenteField
            End Get
            Set
                Me.pinCodeUtenteField = value
                Me.RaisePropertyChanged("pinCodeUtente")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property cfAssistito() As String
            Get
                Return Me.cfAssistitoField
            End Get
            Set
                Me.cfAssistitoField = value
                Me.RaisePropertyChanged("cfAssistito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property dataEsecuzioneTestSierologico() As String
            Get
                Return Me.dataEsecuzioneTestSierologicoField
            End Get
            Set
                Me.dataEsecuzioneTestSierologicoField = value
                Me.RaisePropertyChanged("dataEsecuzioneTestSierologico")
            End Set
        End Property
        
        ''' <summary>
        ''' Using XmlElement on an array flattens it: each entry becomes its own OpzioniRequest
        ''' element directly inside the request, with no wrapper. For example, two entries produce
        ''' two sibling OpzioniRequest elements after dataEsecuzioneTestSierologico, while Nothing
        ''' or an empty array produces none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("OpzioniRequest", Order:=5)>  _
        Public Property OpzioniRequest() As opzioniType()
            Get
                Return Me.opzioniRequestField
            End Get
            Set
                ' Only assigning a new array raises the event; changing an entry of the existing
                ' array in place notifies nobody.
                Me.opzioniRequestField = value
                Me.RaisePropertyChanged("OpzioniRequest")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by each setter of this class after its field changes; with no handler attached,
        ''' RaiseEvent does nothing.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A chiave, valore and tipo triple of strings, written in Order 0 to 2. It is declared in its
    ''' own namespace, separate from the request's. Nothing here restricts which chiave or tipo
    ''' values are allowed, and a Nothing member is left out of the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodatiinserimentotestsierologico.xsd.sanita.finanze.it")>  _
    Public Class opzioniType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private chiaveField As String
        
        Private valoreField As String
        
        Private tipoField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property chiave() As String
            Get
                Return Me.chiaveField
            End Get
            Set
                Me.chiaveField = value
                Me.RaisePropertyChanged("chiave")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property valore() As String
            Get
                Return Me.valoreField
            End Get
            Set
                Me.valoreField = value
                Me.RaisePropertyChanged("valore")
            End Set
        End Property
        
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
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Receipt returned by the service. As with the request, AnonymousType ties this class to the
    ''' body element named on the response message. All four members are strings, so timestamp is
    ''' not parsed and esito is not turned into a flag; any interpretation is left to the code that
    ''' reads them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://inserimentotestsierologicoricevuta.xsd.sanita.finanze.it")>  _
    Public Class InserimentoTestSierologicoRicevuta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private protocolloTransazioneField As String
        
        Private timestampField As String
        
        Private esitoField As String
        
        Private descrizioneEsitoField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property protocolloTransazione() As String
            Get
                Return Me.protocolloTransazioneField
            End Get
            Set
                Me.protocolloTransazioneField = value
                Me.RaisePropertyChanged("protocolloTransazione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property timestamp() As String
            Get
                Return Me.timestampField
            End Get
            Set
                Me.timestampField = value
                Me.RaisePropertyChanged("timestamp")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property esito() As String
            Get
                Return Me.esitoField
            End Get
            Set
                Me.esitoField = value
                Me.RaisePropertyChanged("esito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property descrizioneEsito() As String
            Get
                Return Me.descrizioneEsitoField
            End Get
            Set
                Me.descrizioneEsitoField = value
                Me.RaisePropertyChanged("descrizioneEsito")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Because IsWrapped is false, there is no operation wrapper: the
    ''' InserimentoTestSierologicoRichiesta element is the message body itself. Its name comes from
    ''' the field and its namespace from the attribute below, so renaming the field changes the
    ''' element sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class inserimentoTestSierologicoRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://inserimentotestsierologicorichiesta.xsd.sanita.finanze.it", Order:=0)>  _
        Public InserimentoTestSierologicoRichiesta As InserimentoTestSierologicoRichiesta
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Lets a caller build the message in one step; the client methods instead assign the field
        ''' after using the parameterless constructor.
        ''' </summary>
        Public Sub New(ByVal InserimentoTestSierologicoRichiesta As InserimentoTestSierologicoRichiesta)
            MyBase.New
            Me.InserimentoTestSierologicoRichiesta = InserimentoTestSierologicoRichiesta
        End Sub
    End Class
    
    ''' <summary>
    ''' Also unwrapped, so the reply body is read directly as the InserimentoTestSierologicoRicevuta
    ''' element, in the namespace given on the field.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class inserimentoTestSierologicoResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://inserimentotestsierologicoricevuta.xsd.sanita.finanze.it", Order:=0)>  _
        Public InserimentoTestSierologicoRicevuta As InserimentoTestSierologicoRicevuta
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal InserimentoTestSierologicoRicevuta As InserimentoTestSierologicoRicevuta)
            MyBase.New
            Me.InserimentoTestSierologicoRicevuta = InserimentoTestSierologicoRicevuta
        End Sub
    End Class
    
    ''' <summary>
    ''' WCF client for the contract. The blocking and Task methods go through the same Channel of
    ''' this ClientBase. A faulted instance can't be reused, and the caller should close or dispose
    ''' it when finished. The constructors only select the endpoint, the same way as in the other
    ''' service's client.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class inserimentoTestSierologicoPTClient
        Inherits System.ServiceModel.ClientBase(Of ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoPT)
        Implements ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoPT
        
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
        
        ''' <summary>
        ''' Explicit implementation under a longer name, which frees inserimentoTestSierologico for
        ''' the unwrapped overload. It hands the message to Channel, and errors or faults surface as
        ''' exceptions here.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsInserimentoTestSierologico_inserimentoTestSierologicoPT_inserimentoTestSierologico(ByVal request As ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoRequest) As ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoResponse Implements ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoPT.inserimentoTestSierologico
            Return MyBase.Channel.inserimentoTestSierologico(request)
        End Function
        
        ''' <summary>
        ''' Trace: the request data goes into a new inserimentoTestSierologicoRequest. The interface
        ''' cast reaches the method above, which calls Channel.inserimentoTestSierologico. The
        ''' receipt field of the returned response message is handed back to the caller.
        ''' </summary>
        Public Function inserimentoTestSierologico(ByVal InserimentoTestSierologicoRichiesta As InserimentoTestSierologicoRichiesta) As InserimentoTestSierologicoRicevuta
            Dim inValue As ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoRequest = New ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoRequest()
            inValue.InserimentoTestSierologicoRichiesta = InserimentoTestSierologicoRichiesta
            Dim retVal As ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoResponse = CType(Me,ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoPT).inserimentoTestSierologico(inValue)
            Return retVal.InserimentoTestSierologicoRicevuta
        End Function
        
        ''' <summary>
        ''' Returns the channel's Task as is, without awaiting it; a fault in the exchange surfaces
        ''' through that Task.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsInserimentoTestSierologico_inserimentoTestSierologicoPT_inserimentoTestSierologicoAsync(ByVal request As ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoRequest) As System.Threading.Tasks.Task(Of ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoResponse) Implements ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoPT.inserimentoTestSierologicoAsync
            Return MyBase.Channel.inserimentoTestSierologicoAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike the blocking overload, this one does not unwrap the reply. The Task's result is
        ''' the inserimentoTestSierologicoResponse, and the receipt is its
        ''' InserimentoTestSierologicoRicevuta field.
        ''' </summary>
        Public Function inserimentoTestSierologicoAsync(ByVal InserimentoTestSierologicoRichiesta As InserimentoTestSierologicoRichiesta) As System.Threading.Tasks.Task(Of ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoResponse)
            Dim inValue As ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoRequest = New ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoRequest()
            inValue.InserimentoTestSierologicoRichiesta = InserimentoTestSierologicoRichiesta
            ' The cast to the contract interface is the only way to reach the explicit Task method
            ' above.
            Return CType(Me,ServiziTelematici.wsInserimentoTestSierologico.inserimentoTestSierologicoPT).inserimentoTestSierologicoAsync(inValue)
        End Function
    End Class
End Namespace
