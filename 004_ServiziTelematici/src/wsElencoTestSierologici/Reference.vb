' Holds the SOAP client for the elencoTestSierologici operation and the XML-serializable classes
' of its request and reply. A caller fills an ElencoTestSierologiciRichiesta, optionally with a
' list of opzioniType entries (chiave, valore and tipo), and passes it to
' elencoTestSierologiciPTClient. The client places the request in an unwrapped message contract,
' sends it through the WCF channel and hands back the ElencoTestSierologiciRicevuta, whose
' listaTestSierologici holds one testSierologicoType per returned test. Both a blocking call and a
' Task-based call are offered, but the Task variant yields the response wrapper rather than the
' receipt. Every property setter raises PropertyChanged after storing its value.
Option Strict On
Option Explicit On


Namespace wsElencoTestSierologici
    
    ''' <summary>
    ''' Option entry sent with a request: a chiave, a valore and a tipo, all as text. Unlike the
    ''' classes of the ricettari service, these elements carry no IsNullable setting, so a Nothing
    ''' member is left out of the XML entirely instead of being written as a nil element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodatielencotestsierologici.xsd.sanita.finanze.it")>  _
    Public Class opzioniType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private chiaveField As String
        
        Private valoreField As String
        
        Private tipoField As String
        
        ''' <summary>
        ''' Order fixes the element sequence chiave, valore, tipo. The serializer requires Order on
        ''' every member once one member has it, so new members need the next free number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property chiave() As String
            Get
                Return Me.chiaveField
            End Get
            Set
                Me.chiaveField = value
                ' Raised even when the new value equals the old one.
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
        
        ''' <summary>
        ''' RaiseEvent with no subscribers does nothing. Protected lets derived classes raise the
        ''' event too.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Request body. AnonymousType:=true maps this class to a complex type declared inline inside
    ''' its root element rather than to a named schema type. The namespace differs from the one used
    ''' by opzioniType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://elencotestsierologicirichiesta.xsd.sanita.finanze.it")>  _
    Public Class ElencoTestSierologiciRichiesta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' idUtenteRichiedente, cfMedicoTitolare and pinCodeUtente travel as separate string
        ''' elements, in that order, ahead of the date range.
        ''' </summary>
        Private idUtenteRichiedenteField As String
        
        Private cfMedicoTitolareField As String
        
        Private pinCodeUtenteField As String
        
        ''' <summary>
        ''' dataDa and dataA are strings, so this class neither parses nor checks them. Whatever
        ''' text is assigned is sent unchanged, and the date format is up to the caller.
        ''' </summary>
        Private dataDaField As String
        
        Private dataAField As String
        
        ''' <summary>
        ''' Stays Nothing until assigned. A Nothing or empty array sends no option elements at all.
        ''' </summary>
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
        Public Property dataDa() As String
            Get
                Return Me.dataDaField
            End Get
            Set
                Me.dataDaField = value
                Me.RaisePropertyChanged("dataDa")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property dataA() As String
            Get
                Return Me.dataAField
            End Get
            Set
                Me.dataAField = value
                Me.RaisePropertyChanged("dataA")
            End Set
        End Property
        
        ''' <summary>
        ''' The array maps to repeated sibling elements with no enclosing list element. For example,
        ''' an array of two opzioniType produces two consecutive OpzioniRequest elements after
        ''' dataA, each holding chiave, valore and tipo. Replacing an item inside the array raises
        ''' no PropertyChanged, because only assigning a whole new array goes through the setter.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("OpzioniRequest", Order:=5)>  _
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
        
        ''' <summary>
        ''' Same notification helper as in opzioniType, with its own subscriber list per instance.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One returned test. cfAssistito, nomeAssistito, cognomeAssistito, dataTest,
    ''' protocolloTransazione and timestampInvioTestSierologico are all kept as the received
    ''' strings, so the caller must parse dates and timestamps before comparing or sorting them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodatielencotestsierologici.xsd.sanita.finanze.it")>  _
    Public Class testSierologicoType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private cfAssistitoField As String
        
        Private nomeAssistitoField As String
        
        Private cognomeAssistitoField As String
        
        Private dataTestField As String
        
        ''' <summary>
        ''' This field and the protocolloTransazione of ElencoTestSierologiciRicevuta belong to
        ''' different classes, and nothing in this code links one to the other.
        ''' </summary>
        Private protocolloTransazioneField As String
        
        Private timestampInvioTestSierologicoField As String
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property dataTest() As String
            Get
                Return Me.dataTestField
            End Get
            Set
                Me.dataTestField = value
                Me.RaisePropertyChanged("dataTest")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property protocolloTransazione() As String
            Get
                Return Me.protocolloTransazioneField
            End Get
            Set
                Me.protocolloTransazioneField = value
                Me.RaisePropertyChanged("protocolloTransazione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property timestampInvioTestSierologico() As String
            Get
                Return Me.timestampInvioTestSierologicoField
            End Get
            Set
                Me.timestampInvioTestSierologicoField = value
                Me.RaisePropertyChanged("timestampInvioTestSierologico")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raised after each setter stores its value, without comparing it to the old one.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply body, also an anonymous schema type, in a namespace distinct from the request's. esito
    ''' and descrizioneEsito are plain strings, so whatever outcome the reply reports arrives as
    ''' text and raises no exception here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://elencotestsierologiciricevuta.xsd.sanita.finanze.it")>  _
    Public Class ElencoTestSierologiciRicevuta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private protocolloTransazioneField As String
        
        Private timestampField As String
        
        Private esitoField As String
        
        Private descrizioneEsitoField As String
        
        ''' <summary>
        ''' Can be Nothing after deserialization when the reply has no listaTestSierologici
        ''' elements, so callers iterating over it should check for Nothing first.
        ''' </summary>
        Private listaTestSierologiciField() As testSierologicoType
        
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
        
        ''' <summary>
        ''' Each returned test arrives as a repeated listaTestSierologici element, one per array
        ''' slot. For example, three such elements in the reply give an array of length three, in
        ''' document order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("listaTestSierologici", Order:=4)>  _
        Public Property listaTestSierologici() As testSierologicoType()
            Get
                Return Me.listaTestSierologiciField
            End Get
            Set
                Me.listaTestSierologiciField = value
                Me.RaisePropertyChanged("listaTestSierologici")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Notifies listeners of the receipt's property changes. RaiseEvent is a no-op when
            ' nobody has subscribed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' IsWrapped:=false places the ElencoTestSierologiciRichiesta element directly in the SOAP body
    ''' with no operation-named wrapper around it, so the body is exactly the request object's XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class elencoTestSierologiciRequest
        
        ''' <summary>
        ''' This namespace matches the XmlType namespace of ElencoTestSierologiciRichiesta, so the
        ''' body's root element and its type agree.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://elencotestsierologicirichiesta.xsd.sanita.finanze.it", Order:=0)>  _
        Public ElencoTestSierologiciRichiesta As ElencoTestSierologiciRichiesta
        
        ''' <summary>
        ''' Parameterless constructor that lets the framework create the contract before it fills
        ''' the field.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal ElencoTestSierologiciRichiesta As ElencoTestSierologiciRichiesta)
            MyBase.New
            Me.ElencoTestSierologiciRichiesta = ElencoTestSierologiciRichiesta
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply contract, also unwrapped. The body's single element is read straight into
    ''' ElencoTestSierologiciRicevuta.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class elencoTestSierologiciResponse
        
        ''' <summary>
        ''' Matches the receipt's XmlType namespace, the same way the request member matches the
        ''' request's namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://elencotestsierologiciricevuta.xsd.sanita.finanze.it", Order:=0)>  _
        Public ElencoTestSierologiciRicevuta As ElencoTestSierologiciRicevuta
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal ElencoTestSierologiciRicevuta As ElencoTestSierologiciRicevuta)
            MyBase.New
            Me.ElencoTestSierologiciRicevuta = ElencoTestSierologiciRicevuta
        End Sub
    End Class
    
    ''' <summary>
    ''' Typed proxy that offers a blocking call and a Task-based call of the same operation over one
    ''' ClientBase channel. An instance whose channel has faulted must be replaced rather than
    ''' reused.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class elencoTestSierologiciPTClient
        Inherits System.ServiceModel.ClientBase(Of wsElencoTestSierologici.elencoTestSierologiciPT)
        Implements wsElencoTestSierologici.elencoTestSierologiciPT
        
        ''' <summary>
        ''' Takes the endpoint from configuration, and throws unless exactly one endpoint is
        ''' configured for the contract.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks a named configuration endpoint. The overloads with remoteAddress keep that
        ''' endpoint's binding but send to another address.
        ''' </summary>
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
        ''' Builds the endpoint entirely in code, without configuration.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Passes the contract straight to the channel. It is hidden from IntelliSense so that
        ''' callers use the overloads that take the request body instead.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsElencoTestSierologici_elencoTestSierologiciPT_elencoTestSierologici(ByVal request As wsElencoTestSierologici.elencoTestSierologiciRequest) As wsElencoTestSierologici.elencoTestSierologiciResponse Implements wsElencoTestSierologici.elencoTestSierologiciPT.elencoTestSierologici
            Return MyBase.Channel.elencoTestSierologici(request)
        End Function
        
        ''' <summary>
        ''' Blocking call. It wraps the richiesta in a request contract, sends it through the
        ''' interface method above and returns only the ricevuta from the reply, so callers never
        ''' touch the message contract classes.
        ''' </summary>
        Public Function elencoTestSierologici(ByVal ElencoTestSierologiciRichiesta As ElencoTestSierologiciRichiesta) As ElencoTestSierologiciRicevuta
            Dim inValue As wsElencoTestSierologici.elencoTestSierologiciRequest = New wsElencoTestSierologici.elencoTestSierologiciRequest
            inValue.ElencoTestSierologiciRichiesta = ElencoTestSierologiciRichiesta
            ' The cast reaches the explicitly named interface implementation. The call blocks
            ' until the reply arrives or the binding's timeout throws.
            Dim retVal As wsElencoTestSierologici.elencoTestSierologiciResponse = CType(Me,wsElencoTestSierologici.elencoTestSierologiciPT).elencoTestSierologici(inValue)
            ' Each call returns a freshly deserialized receipt, and changes made to it stay local.
            Return retVal.ElencoTestSierologiciRicevuta
        End Function
        
        ''' <summary>
        ''' Task-based counterpart of the channel call. The Task completes once the reply has been
        ''' deserialized, or faults with the communication error.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsElencoTestSierologici_elencoTestSierologiciPT_elencoTestSierologiciAsync(ByVal request As wsElencoTestSierologici.elencoTestSierologiciRequest) As System.Threading.Tasks.Task(Of wsElencoTestSierologici.elencoTestSierologiciResponse) Implements wsElencoTestSierologici.elencoTestSierologiciPT.elencoTestSierologiciAsync
            Return MyBase.Channel.elencoTestSierologiciAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike the blocking overload, this returns a Task of the response wrapper, not of
        ''' ElencoTestSierologiciRicevuta, so after awaiting it callers must read the
        ''' ElencoTestSierologiciRicevuta field themselves.
        ''' </summary>
        Public Function elencoTestSierologiciAsync(ByVal ElencoTestSierologiciRichiesta As ElencoTestSierologiciRichiesta) As System.Threading.Tasks.Task(Of wsElencoTestSierologici.elencoTestSierologiciResponse)
            Dim inValue As wsElencoTestSierologici.elencoTestSierologiciRequest = New wsElencoTestSierologici.elencoTestSierologiciRequest
            inValue.ElencoTestSierologiciRichiesta = ElencoTestSierologiciRichiesta
            ' The channel's Task is returned without being awaited here, so errors carried by the
            ' Task surface only when the caller awaits it.
            Return CType(Me,wsElencoTestSierologici.elencoTestSierologiciPT).elencoTestSierologiciAsync(inValue)
        End Function
    End Class
End Namespace
