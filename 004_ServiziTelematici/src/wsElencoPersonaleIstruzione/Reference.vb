' Holds the data and client types for the elencoPersonaleIstruzione operation. The request carries
' the requesting user's identifiers, a cfMedicoTitolare and a list of opzioniType entries. The
' receipt carries a protocol number, a timestamp, an esito with its description, and a list of
' assistitoType records. The client wraps ElencoPersonaleIstruzioneRichiesta in
' elencoPersonaleIstruzioneRequest and sends it either synchronously or as a Task. The synchronous
' path unwraps the receipt for the caller, while the Task path returns the response message
' itself. Each data type raises PropertyChanged on every set.
Namespace wsElencoPersonaleIstruzione

    ''' <summary>
    ''' Request body. AnonymousType means its XML type has no name of its own. The element name
    ''' comes from the message body member, which also sets the namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://elencopersonaleistruzionerichiesta.xsd.sanita.finanze.it")>  _
    Public Class ElencoPersonaleIstruzioneRichiesta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private idUtenteRichiedenteField As String

        Private cfMedicoTitolareField As String

        Private pinCodeUtenteField As String

        Private opzioniRequestField() As opzioniType

        ''' <summary>
        ''' These elements set no IsNullable, so a property left as Nothing is simply left out of
        ''' the XML rather than sent as nil. Order 0 to 3 fixes their sequence on the wire.
        ''' </summary>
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

        ''' <summary>
        ''' Because this uses XmlElement rather than XmlArray, each option is written as a repeated
        ''' OpzioniRequest sibling with no enclosing container. A Nothing array writes no elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("OpzioniRequest", Order:=3)>  _
        Public Property OpzioniRequest() As opzioniType()
            Get
                Return Me.opzioniRequestField
            End Get
            Set
                Me.opzioniRequestField = value
                Me.RaisePropertyChanged("OpzioniRequest")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Option triple with string key, value and type. The key and type names the service accepts
    ''' are not defined in this code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodatielencopersonaleistruzione.xsd.sanita.finanze.it")>  _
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
    ''' One patient record in the receipt. Every field, including dataUltimoAggiornamentoAssistito,
    ''' is kept as text exactly as received, with no date parsing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodatielencopersonaleistruzione.xsd.sanita.finanze.it")>  _
    Public Class assistitoType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private cfAssistitoField As String

        Private nomeAssistitoField As String

        Private cognomeAssistitoField As String

        Private dataUltimoAggiornamentoAssistitoField As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property cfAssistito() As String
            Get
                Return Me.cfAssistitoField
            End Get
            Set
                Me.cfAssistitoField = value
                Me.RaisePropertyChanged("cfAssistito")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property nomeAssistito() As String
            Get
                Return Me.nomeAssistitoField
            End Get
            Set
                Me.nomeAssistitoField = value
                Me.RaisePropertyChanged("nomeAssistito")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property cognomeAssistito() As String
            Get
                Return Me.cognomeAssistitoField
            End Get
            Set
                Me.cognomeAssistitoField = value
                Me.RaisePropertyChanged("cognomeAssistito")
            End Set
        End Property

        ''' <summary>
        ''' The date stays a raw string, so callers that compare or sort it must parse it
        ''' themselves, using the format the service sends.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property dataUltimoAggiornamentoAssistito() As String
            Get
                Return Me.dataUltimoAggiornamentoAssistitoField
            End Get
            Set
                Me.dataUltimoAggiornamentoAssistitoField = value
                Me.RaisePropertyChanged("dataUltimoAggiornamentoAssistito")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Receipt body, an anonymous type like the request and bound to its own receipt namespace.
    ''' Only properties 0 to 4 are mapped, in that order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://elencopersonaleistruzionericevuta.xsd.sanita.finanze.it")>  _
    Public Class ElencoPersonaleIstruzioneRicevuta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private protocolloTransazioneField As String

        Private timestampField As String

        Private esitoField As String

        Private descrizioneEsitoField As String

        Private listaAssistitiField() As assistitoType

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

        ''' <summary>
        ''' esito and descrizioneEsito are stored without interpretation. Any success or failure
        ''' decision on their content is left to the caller.
        ''' </summary>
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

        ''' <summary>
        ''' Patients arrive as repeated listaAssistiti elements straight under the receipt, with no
        ''' wrapper. Each element becomes one assistitoType item in the array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("listaAssistiti", Order:=4)>  _
        Public Property listaAssistiti() As assistitoType()
            Get
                Return Me.listaAssistitiField
            End Get
            Set
                Me.listaAssistitiField = value
                Me.RaisePropertyChanged("listaAssistiti")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' IsWrapped is false, so the single body member forms the SOAP body directly. No extra element
    ''' named after the operation surrounds it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class elencoPersonaleIstruzioneRequest

        ''' <summary>
        ''' The body member's namespace must equal the request schema's namespace, or the service
        ''' will not recognize the element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://elencopersonaleistruzionerichiesta.xsd.sanita.finanze.it", Order:=0)>  _
        Public ElencoPersonaleIstruzioneRichiesta As ElencoPersonaleIstruzioneRichiesta

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal ElencoPersonaleIstruzioneRichiesta As ElencoPersonaleIstruzioneRichiesta)
            MyBase.New
            Me.ElencoPersonaleIstruzioneRichiesta = ElencoPersonaleIstruzioneRichiesta
        End Sub
    End Class

    ''' <summary>
    ''' Unwrapped response. The receipt element is expected directly in the SOAP body, in the
    ''' receipt namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class elencoPersonaleIstruzioneResponse

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://elencopersonaleistruzionericevuta.xsd.sanita.finanze.it", Order:=0)>  _
        Public ElencoPersonaleIstruzioneRicevuta As ElencoPersonaleIstruzioneRicevuta

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal ElencoPersonaleIstruzioneRicevuta As ElencoPersonaleIstruzioneRicevuta)
            MyBase.New
            Me.ElencoPersonaleIstruzioneRicevuta = ElencoPersonaleIstruzioneRicevuta
        End Sub
    End Class

    ''' <summary>
    ''' Proxy for the elencoPersonaleIstruzionePT contract. It offers a blocking call and a
    ''' Task-returning call, and both use the same inherited channel.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class elencoPersonaleIstruzionePTClient
        Inherits System.ServiceModel.ClientBase(Of ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzionePT)
        Implements ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzionePT

        ''' <summary>
        ''' Reads the single configured endpoint for this contract from configuration.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        ''' <summary>
        ''' Keeps the named configuration's binding but sends requests to the address given as a
        ''' string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        ''' <summary>
        ''' Builds the client from the binding and address passed in, without reading any endpoint
        ''' configuration.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' Explicit contract implementation. It sends the already-built request message through the
        ''' channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function wsElencoPersonaleIstruzione_elencoPersonaleIstruzionePT_elencoPersonaleIstruzione(ByVal request As ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzioneRequest) As ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzioneResponse Implements ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzionePT.elencoPersonaleIstruzione
            Return MyBase.Channel.elencoPersonaleIstruzione(request)
        End Function

        ''' <summary>
        ''' Synchronous helper. It builds the request message around the request body, calls through
        ''' the interface, and returns only the receipt.
        ''' </summary>
        Public Function elencoPersonaleIstruzione(ByVal ElencoPersonaleIstruzioneRichiesta As ElencoPersonaleIstruzioneRichiesta) As ElencoPersonaleIstruzioneRicevuta
            Dim inValue As ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzioneRequest = New ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzioneRequest()
            inValue.ElencoPersonaleIstruzioneRichiesta = ElencoPersonaleIstruzioneRichiesta
            ' The cast sends the call to the explicit implementation above, because the public
            ' overload with the same name takes a different parameter.
            Dim retVal As ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzioneResponse = CType(Me,ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzionePT).elencoPersonaleIstruzione(inValue)
            ' A missing response object throws here. A response without a receipt element returns
            ' Nothing.
            Return retVal.ElencoPersonaleIstruzioneRicevuta
        End Function

        ''' <summary>
        ''' Task-based explicit implementation. Faults surface when the returned task is awaited,
        ''' not when this method is called.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function wsElencoPersonaleIstruzione_elencoPersonaleIstruzionePT_elencoPersonaleIstruzioneAsync(ByVal request As ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzioneRequest) As System.Threading.Tasks.Task(Of ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzioneResponse) Implements ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzionePT.elencoPersonaleIstruzioneAsync
            Return MyBase.Channel.elencoPersonaleIstruzioneAsync(request)
        End Function

        ''' <summary>
        ''' Unlike the synchronous helper, this returns the whole response message. Callers read
        ''' ElencoPersonaleIstruzioneRicevuta from the completed result themselves.
        ''' </summary>
        Public Function elencoPersonaleIstruzioneAsync(ByVal ElencoPersonaleIstruzioneRichiesta As ElencoPersonaleIstruzioneRichiesta) As System.Threading.Tasks.Task(Of ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzioneResponse)
            Dim inValue As ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzioneRequest = New ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzioneRequest()
            inValue.ElencoPersonaleIstruzioneRichiesta = ElencoPersonaleIstruzioneRichiesta
            Return CType(Me,ServiziTelematici.wsElencoPersonaleIstruzione.elencoPersonaleIstruzionePT).elencoPersonaleIstruzioneAsync(inValue)
        End Function
    End Class
End Namespace
