Option Strict Off
Option Explicit On

' Proxy of the Sistema TS service listing the doctor's patients exempt by income (esenti per reddito),
' written from its callers (clsEsenzioni.vb, modClassiSupporto.vb): no proxy of it was in the project.

Namespace wsEsentiReddito
    
    ''' <summary>
    ''' Answer of listaEsentiPerReddito: the doctor's patients exempt by income, or an error code
    ''' ("7012" monthly download limit reached, "7008" service not answering).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://listaesentireddito.dto.sanita.finanze.it")>  _
    Public Class ListaEsentiRedditoDTO
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing when the reply has no assistitiEsenti element or marks it nil. Callers must
        ''' check for Nothing before looping.
        ''' </summary>
        Private assistitiEsentiField() As AssistitoEsenteDTO
        
        ''' <summary>
        ''' The error code is kept as text and this class does not interpret it. A caller tells an
        ''' error reply apart by comparing this string.
        ''' </summary>
        Private codiceErroreField As String
        
        ''' <summary>
        ''' With Unqualified Form, the array element and its items are read without a namespace.
        ''' IsNullable true lets a nil element come in as Nothing instead of failing.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)> _
        Public Property assistitiEsenti() As AssistitoEsenteDTO()
            Get
                Return Me.assistitiEsentiField
            End Get
            Set
                Me.assistitiEsentiField = value
                Me.RaisePropertyChanged("assistitiEsenti")
            End Set
        End Property

        ''' <summary>
        ''' Order 1 places the error code after the list, which is the element sequence the reply is
        ''' read in.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=1)>  _
        Public Property codiceErrore() As String
            Get
                Return Me.codiceErroreField
            End Get
            Set
                Me.codiceErroreField = value
                Me.RaisePropertyChanged("codiceErrore")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One exemption of a patient: code, tax code, surname, name, validity from (dataDa) and to (dataA),
    ''' the dates as text starting dd/MM/yyyy.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://listaesentireddito.dto.sanita.finanze.it")>  _
    Public Class AssistitoEsenteDTO
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Every field of an exemption is kept as raw text. No date or code parsing happens in this
        ''' class.
        ''' </summary>
        Private codiceEsenzioneField As String
        
        Private codiceFiscaleAssField As String
        
        Private cognomeField As String
        
        ''' <summary>
        ''' The end of validity. Because IsNullable allows nil, it may be Nothing, so a caller that
        ''' cuts it to a date must handle Nothing and short strings.
        ''' </summary>
        Private dataAField As String
        
        Private dataDaField As String
        
        Private nomeField As String
        
        ''' <summary>
        ''' Orders 0 to 5 follow the alphabetical sequence of the element names. For that reason
        ''' dataA comes before dataDa, even though validity runs from dataDa to dataA.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property codiceEsenzione() As String
            Get
                Return Me.codiceEsenzioneField
            End Get
            Set
                Me.codiceEsenzioneField = value
                Me.RaisePropertyChanged("codiceEsenzione")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=1)>  _
        Public Property codiceFiscaleAss() As String
            Get
                Return Me.codiceFiscaleAssField
            End Get
            Set
                Me.codiceFiscaleAssField = value
                Me.RaisePropertyChanged("codiceFiscaleAss")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=2)>  _
        Public Property cognome() As String
            Get
                Return Me.cognomeField
            End Get
            Set
                Me.cognomeField = value
                Me.RaisePropertyChanged("cognome")
            End Set
        End Property

        ''' <summary>
        ''' Do not reorder this property to match the meaning of the dates; Order 3 must stay before
        ''' dataDa's Order 4.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=3)>  _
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
        ''' The start of validity, with the same text rules as dataA.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=4)>  _
        Public Property dataDa() As String
            Get
                Return Me.dataDaField
            End Get
            Set
                Me.dataDaField = value
                Me.RaisePropertyChanged("dataDa")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=5)>  _
        Public Property nome() As String
            Get
                Return Me.nomeField
            End Get
            Set
                Me.nomeField = value
                Me.RaisePropertyChanged("nome")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent is a no-op when nothing is attached, so deserialized objects with no
        ''' subscribers just hold their values.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Request of listaEsentiPerReddito: an empty wrapper; the doctor is the Basic-authenticated user.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="listaEsentiPerReddito", WrapperNamespace:="http://listaesentireddito.ws.sanita.finanze.it", IsWrapped:=true)>  _
    Public Class listaEsentiPerRedditoRequest
        
        ''' <summary>
        ''' The contract has no body members, so the request is sent as an empty
        ''' listaEsentiPerReddito element in the ws namespace. The user is identified only by the
        ''' binding's credentials.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply is wrapped in listaEsentiPerRedditoResponse, whose single child
    ''' listaEsentiPerRedditoReturn is read into the public field of this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="listaEsentiPerRedditoResponse", WrapperNamespace:="http://listaesentireddito.ws.sanita.finanze.it", IsWrapped:=true)>  _
    Public Class listaEsentiPerRedditoResponse
        
        ''' <summary>
        ''' Form Unqualified means the child element is expected without a namespace, even though
        ''' the message body member names one. IsNullable true makes a nil child arrive as Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://listaesentireddito.ws.sanita.finanze.it", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public listaEsentiPerRedditoReturn As ListaEsentiRedditoDTO
        
        ''' <summary>
        ''' Parameterless, so WCF can create the reply before it fills the field.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given DTO reference as the reply body.
        ''' </summary>
        Public Sub New(ByVal listaEsentiPerRedditoReturn As ListaEsentiRedditoDTO)
            MyBase.New
            Me.listaEsentiPerRedditoReturn = listaEsentiPerRedditoReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' Service contract of the list of patients exempt by income (esenti per reddito).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://listaesentireddito.ws.sanita.finanze.it", ConfigurationName:="wsEsentiReddito.ListaEsentiRedditoService")>  _
    Public Interface ListaEsentiRedditoService
        
        ''' <summary>
        ''' The bare Action "listaEsentiPerReddito" must match the service's SOAP action.
        ''' MessageParameter names the returned element after the reply field, so the serializer and
        ''' the response class agree on it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="listaEsentiPerReddito", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaEsentiPerReddito(ByVal request As ServiziTelematici.wsEsentiReddito.listaEsentiPerRedditoRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="listaEsentiPerRedditoReturn")> ServiziTelematici.wsEsentiReddito.listaEsentiPerRedditoResponse
        
    End Interface
    
    ''' <summary>
    ''' Client of the ListaEsentiRedditoService contract (endpoint from app.config by its ConfigurationName).
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class ListaEsentiRedditoServiceClient
        Inherits System.ServiceModel.ClientBase(Of ServiziTelematici.wsEsentiReddito.ListaEsentiRedditoService)
        Implements ServiziTelematici.wsEsentiReddito.ListaEsentiRedditoService
        
        ''' <summary>
        ''' Takes the endpoint from configuration by the ConfigurationName
        ''' wsEsentiReddito.ListaEsentiRedditoService. This only works when a single endpoint is
        ''' configured for that contract.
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
        ''' Uses the configuration entry but replaces its address with the given URI text.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client from code alone, with no configuration lookup. The credentials for
        ''' Basic authentication are then set on this client before calling.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' This is the interface method under a prefixed name. It forwards to the channel that
        ''' ClientBase opens on first use, and channel faults surface here as exceptions.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsEsentiReddito_ListaEsentiRedditoService_listaEsentiPerReddito(ByVal request As ServiziTelematici.wsEsentiReddito.listaEsentiPerRedditoRequest) As ServiziTelematici.wsEsentiReddito.listaEsentiPerRedditoResponse Implements ServiziTelematici.wsEsentiReddito.ListaEsentiRedditoService.listaEsentiPerReddito
            Return MyBase.Channel.listaEsentiPerReddito(request)
        End Function
        
        ''' <summary>
        ''' Takes no arguments because the request has no members. It creates the empty wrapper,
        ''' sends it through the interface cast to reach the prefixed method, and unwraps the reply.
        ''' </summary>
        Public Function listaEsentiPerReddito() As ListaEsentiRedditoDTO
            Dim inValue As ServiziTelematici.wsEsentiReddito.listaEsentiPerRedditoRequest = New ServiziTelematici.wsEsentiReddito.listaEsentiPerRedditoRequest()
            Dim retVal As ServiziTelematici.wsEsentiReddito.listaEsentiPerRedditoResponse = CType(Me,ServiziTelematici.wsEsentiReddito.ListaEsentiRedditoService).listaEsentiPerReddito(inValue)
            ' Returns only the DTO, or Nothing when the return element is nil. A caller reads
            ' codiceErrore before relying on assistitiEsenti; for example, a reply with
            ' codiceErrore "7012" can still be a non-Nothing DTO.
            Return retVal.listaEsentiPerRedditoReturn
        End Function
        
    End Class
    
End Namespace
