Option Strict Off
Option Explicit On

Namespace wsStatoInviiCompleto
    
    ''' <summary>
    ''' Common envelope of the Sistema TS requests (user, ASL, region, requester), the same shape
    ''' as BustaTS of wsElencoRicettari / wsElencoAssistiti; XmlInclude lets ElencoAnaliticoEsitoRicetteDTO travel where a
    ''' BustaTS is expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ElencoAnaliticoEsitoRicetteDTO)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://DTO.simossSsa.sanita.finanze.it")>  _
    Public Class BustaTS
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing field for pwd. The setter stores whatever string it is given, Nothing included,
        ''' and the serializer writes it out as the first child element of the envelope.
        ''' </summary>
        Private pwdField As String
        
        Private usernameField As String
        
        Private codiceAslUtenteField As String
        
        Private codiceRegioneUtenteField As String
        
        Private idUtenteRichiedenteField As String
        
        ''' <summary>
        ''' The Order values 0 to 4 fix the element sequence on the wire, and the request is read
        ''' against that sequence, so renumbering or reordering these properties changes the XML
        ''' sent. Unqualified form means the child elements carry no namespace. IsNullable means a
        ''' Nothing value is sent as an empty nil element rather than left out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property pwd() As String
            Get
                Return Me.pwdField
            End Get
            Set
                ' The value is stored before the event is raised, so a handler that reads the
                ' property sees the new value.
                Me.pwdField = value
                ' The setter does not compare old and new values, so assigning the same string
                ' again still raises PropertyChanged.
                Me.RaisePropertyChanged("pwd")
            End Set
        End Property

        ''' <summary>
        ''' Order 1 puts username right after pwd. The pattern is the same for every property here:
        ''' store the value, then notify with the literal property name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=1)>  _
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
                Me.RaisePropertyChanged("username")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=2)>  _
        Public Property codiceAslUtente() As String
            Get
                Return Me.codiceAslUtenteField
            End Get
            Set
                Me.codiceAslUtenteField = value
                Me.RaisePropertyChanged("codiceAslUtente")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=3)>  _
        Public Property codiceRegioneUtente() As String
            Get
                Return Me.codiceRegioneUtenteField
            End Get
            Set
                Me.codiceRegioneUtenteField = value
                Me.RaisePropertyChanged("codiceRegioneUtente")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=4)>  _
        Public Property idUtenteRichiedente() As String
            Get
                Return Me.idUtenteRichiedenteField
            End Get
            Set
                Me.idUtenteRichiedenteField = value
                Me.RaisePropertyChanged("idUtenteRichiedente")
            End Set
        End Property

        ''' <summary>
        ''' This event is raised only from RaisePropertyChanged, which each setter calls. The method
        ''' is Protected, so derived types can notify for their own properties through the same
        ''' event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' If nothing is subscribed, RaiseEvent does nothing, so no null check is needed. The
            ' name passed in must match the property name exactly, or bound listeners will not
            ' react.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One message of the service (reference, code, description), as in wsElencoRicettari.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://DTO.simossSsa.sanita.finanze.it")>  _
    Public Class MessageObj
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' These three fields hold one message: riferimento, codiceMessaggio and
        ''' descrizioneMessaggio. They are serialized in that order, as elements 0, 1 and 2.
        ''' </summary>
        Private riferimentoField As String
        
        Private codiceMessaggioField As String
        
        Private descrizioneMessaggioField As String
        
        ''' <summary>
        ''' The three properties below follow the same XML rules as BustaTS: unqualified, nillable,
        ''' and in a fixed order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property riferimento() As String
            Get
                Return Me.riferimentoField
            End Get
            Set
                Me.riferimentoField = value
                Me.RaisePropertyChanged("riferimento")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=1)>  _
        Public Property codiceMessaggio() As String
            Get
                Return Me.codiceMessaggioField
            End Get
            Set
                Me.codiceMessaggioField = value
                Me.RaisePropertyChanged("codiceMessaggio")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=2)>  _
        Public Property descrizioneMessaggio() As String
            Get
                Return Me.descrizioneMessaggioField
            End Get
            Set
                Me.descrizioneMessaggioField = value
                Me.RaisePropertyChanged("descrizioneMessaggio")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' IsWrapped with this WrapperName makes the SOAP body a single visualizzaElencoStatoRicette
    ''' element in the ejb namespace. The DTO element sits inside that element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="visualizzaElencoStatoRicette", WrapperNamespace:="http://elencoanaliticoesitoricette.ejb.auxservices.mir.sanita.finanze.it", IsWrapped:=true)>  _
    Public Class visualizzaElencoStatoRicetteRequest
        
        ''' <summary>
        ''' This is a public field rather than a property, and it is the only body member. A Nothing
        ''' value is still sent, as a nil element, because IsNullable is true.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://elencoanaliticoesitoricette.ejb.auxservices.mir.sanita.finanze.it", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public elencoAnaliticoEsitoRicetteDTO As ElencoAnaliticoEsitoRicetteDTO
        
        ''' <summary>
        ''' The parameterless constructor lets the message be built empty and filled in afterwards,
        ''' as visualizzaElencoStatoRicette in the client does.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The parameter has the same name as the field, so Me. is what makes the assignment reach
        ''' the field.
        ''' </summary>
        Public Sub New(ByVal elencoAnaliticoEsitoRicetteDTO As ElencoAnaliticoEsitoRicetteDTO)
            MyBase.New
            Me.elencoAnaliticoEsitoRicetteDTO = elencoAnaliticoEsitoRicetteDTO
        End Sub
    End Class
    
    ''' <summary>
    ''' This class mirrors the request on the way back. The body is wrapped in a
    ''' visualizzaElencoStatoRicetteResponse element in the same namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="visualizzaElencoStatoRicetteResponse", WrapperNamespace:="http://elencoanaliticoesitoricette.ejb.auxservices.mir.sanita.finanze.it", IsWrapped:=true)>  _
    Public Class visualizzaElencoStatoRicetteResponse
        
        ''' <summary>
        ''' This field holds the DTO that the service returns. It stays Nothing if the response body
        ''' carries no such element, or carries it as nil.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://elencoanaliticoesitoricette.ejb.auxservices.mir.sanita.finanze.it", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public visualizzaElencoStatoRicetteReturn As ElencoAnaliticoEsitoRicetteDTO
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal visualizzaElencoStatoRicetteReturn As ElencoAnaliticoEsitoRicetteDTO)
            MyBase.New
            Me.visualizzaElencoStatoRicetteReturn = visualizzaElencoStatoRicetteReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' Client of the ElencoAnaliticoEsitoRicette_SEI contract (endpoint from app.config by its ConfigurationName).
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class ElencoAnaliticoEsitoRicette_SEIClient
        Inherits System.ServiceModel.ClientBase(Of ServiziTelematici.wsStatoInviiCompleto.ElencoAnaliticoEsitoRicette_SEI)
        Implements ServiziTelematici.wsStatoInviiCompleto.ElencoAnaliticoEsitoRicette_SEI
        
        ''' <summary>
        ''' With no arguments, ClientBase looks up the endpoint for the contract in the
        ''' configuration file. That lookup fails if no endpoint, or more than one, is configured
        ''' for the contract.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The binding comes from the named configuration entry, and remoteAddress replaces that
        ''' entry's address.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' This overload uses no configuration at all. The caller supplies both the binding and the
        ''' address.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' This explicit interface implementation carries a long name and is hidden from
        ''' IntelliSense by EditorBrowsable Advanced. Callers normally reach it only through the
        ''' interface cast in visualizzaElencoStatoRicette below.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsStatoInviiCompleto_ElencoAnaliticoEsitoRicette_SEI_visualizzaElencoStatoRicette(ByVal request As ServiziTelematici.wsStatoInviiCompleto.visualizzaElencoStatoRicetteRequest) As ServiziTelematici.wsStatoInviiCompleto.visualizzaElencoStatoRicetteResponse Implements ServiziTelematici.wsStatoInviiCompleto.ElencoAnaliticoEsitoRicette_SEI.visualizzaElencoStatoRicette
            ' The wrapped request is handed to the channel, which serializes it, sends it and
            ' deserializes the reply. SOAP faults and transport errors come back from this line as
            ' exceptions.
            Return MyBase.Channel.visualizzaElencoStatoRicette(request)
        End Function
        
        ''' <summary>
        ''' This is the convenience entry point. It wraps the DTO in a request message, sends it,
        ''' and unwraps the DTO from the response, so the caller never handles the message classes.
        ''' </summary>
        Public Function visualizzaElencoStatoRicette(ByVal elencoAnaliticoEsitoRicetteDTO As ElencoAnaliticoEsitoRicetteDTO) As ElencoAnaliticoEsitoRicetteDTO
            Dim inValue As ServiziTelematici.wsStatoInviiCompleto.visualizzaElencoStatoRicetteRequest = New ServiziTelematici.wsStatoInviiCompleto.visualizzaElencoStatoRicetteRequest()
            ' The same DTO instance becomes the body of the request. Its envelope fields (pwd,
            ' username, codiceAslUtente, codiceRegioneUtente and idUtenteRichiedente) are expected
            ' to be set by the caller before this call.
            inValue.elencoAnaliticoEsitoRicetteDTO = elencoAnaliticoEsitoRicetteDTO
            ' The cast to the interface is needed because the interface method is implemented
            ' under a different, longer name. Calling through the interface is what dispatches to
            ' the forwarding function above.
            Dim retVal As ServiziTelematici.wsStatoInviiCompleto.visualizzaElencoStatoRicetteResponse = CType(Me,ServiziTelematici.wsStatoInviiCompleto.ElencoAnaliticoEsitoRicette_SEI).visualizzaElencoStatoRicette(inValue)
            ' The result can be Nothing when the response has no return element, so callers should
            ' check for Nothing before reading from it.
            Return retVal.visualizzaElencoStatoRicetteReturn
        End Function
        
    End Class
    
End Namespace
