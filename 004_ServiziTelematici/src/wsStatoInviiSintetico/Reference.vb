Option Strict Off
Option Explicit On

Namespace wsStatoInviiSintetico
    
    ''' <summary>
    ''' Common envelope of the Sistema TS requests (user, ASL, region, requester), the same shape
    ''' as BustaTS of wsElencoRicettari / wsElencoAssistiti; XmlInclude lets ElencoSinteticoStatoInviiDTO travel where a
    ''' BustaTS is expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ElencoSinteticoStatoInviiDTO)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://DTO.simossSsa.sanita.finanze.it")>  _
    Public Class BustaTS
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing field for pwd. Each property in these classes stores its value in a private
        ''' field like this one, and only the setter raises PropertyChanged.
        ''' </summary>
        Private pwdField As String
        
        Private usernameField As String
        
        Private codiceAslUtenteField As String
        
        Private codiceRegioneUtenteField As String
        
        Private idUtenteRichiedenteField As String
        
        ''' <summary>
        ''' The Order values 0 to 4 fix the sequence of the envelope's elements in the XML.
        ''' IsNullable makes the XmlSerializer write a Nothing value as an element marked xsi:nil
        ''' instead of leaving it out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property pwd() As String
            Get
                Return Me.pwdField
            End Get
            Set
                ' The field is stored before the event is raised, so any handler that reads the
                ' property already sees the new value.
                Me.pwdField = value
                ' The name passed here must match the property's own name, or handlers that filter
                ' on the property name will never react.
                Me.RaisePropertyChanged("pwd")
            End Set
        End Property

        ''' <summary>
        ''' Unqualified form writes this element without a namespace prefix, like the other members
        ''' of the envelope.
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

        ''' <summary>
        ''' This is the last envelope element. The ElencoSinteticoStatoInviiDTO members are
        ''' serialized in addition to these five.
        ''' </summary>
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
        ''' VB allows RaiseEvent only inside the class that declares the event. Derived classes
        ''' therefore go through the Protected RaisePropertyChanged below.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' ElencoSinteticoStatoInviiDTO calls this for its own properties. RaiseEvent does nothing
        ''' when no handler is attached, so setters never need to check for listeners.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Request and answer of "stato invii sintetico": PIN (encrypted) and date range in, one record per
    ''' sending of the range out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://elencosinteticostatoinvii.dto.auxservices.mir.sanita.finanze.it")>  _
    Partial Public Class ElencoSinteticoStatoInviiDTO
        Inherits BustaTS
        
        ''' <summary>
        ''' Holds the sending records of the answer. It stays Nothing until a caller sets it or the
        ''' serializer reads it from a message.
        ''' </summary>
        Private arrayRecordStatoInviiField() As ElencoStatoInviiRecord
        
        Private dataFineRangeField As String
        
        Private dataIniRangeField As String
        
        Private pinCodeInField As String
        
        ''' <summary>
        ''' XmlArray writes one wrapper element with one child element per record. A Nothing array
        ''' becomes a nil wrapper, while an empty array becomes an empty wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)> _
        Public Property arrayRecordStatoInvii() As ElencoStatoInviiRecord()
            Get
                Return Me.arrayRecordStatoInviiField
            End Get
            Set
                ' The array reference itself is stored, so later changes to its items raise no
                ' PropertyChanged.
                Me.arrayRecordStatoInviiField = value
                Me.RaisePropertyChanged("arrayRecordStatoInvii")
            End Set
        End Property

        ''' <summary>
        ''' The range ends are plain strings that are not parsed here, so they go out in whatever
        ''' date format the caller sets.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=1)>  _
        Public Property dataFineRange() As String
            Get
                Return Me.dataFineRangeField
            End Get
            Set
                Me.dataFineRangeField = value
                Me.RaisePropertyChanged("dataFineRange")
            End Set
        End Property

        ''' <summary>
        ''' The start of the range is written after its end, because Order 1 and 2 put dataFineRange
        ''' first.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=2)>  _
        Public Property dataIniRange() As String
            Get
                Return Me.dataIniRangeField
            End Get
            Set
                Me.dataIniRangeField = value
                Me.RaisePropertyChanged("dataIniRange")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=3)>  _
        Public Property pinCodeIn() As String
            Get
                Return Me.pinCodeInField
            End Get
            Set
                ' The value is stored and sent as given; no transformation of the PIN happens in
                ' this class.
                Me.pinCodeInField = value
                Me.RaisePropertyChanged("pinCodeIn")
            End Set
        End Property

    End Class
    
    ''' <summary>
    ''' One sending: its date, its SAC protocol and its state (1 to be processed, 2 processed, 3 with
    ''' errors, 4 with rejecting errors, 5 wholly rejected).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://elencosinteticostatoinvii.dto.auxservices.mir.sanita.finanze.it")>  _
    Partial Public Class ElencoStatoInviiRecord
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The send date is kept as a string, like the range dates, and is never converted to a
        ''' DateTime.
        ''' </summary>
        Private dataInvioField As String
        
        Private protocolloSacField As String
        
        ''' <summary>
        ''' An Integer defaults to 0, which is outside the states 1 to 5. A record whose XML lacks
        ''' statoInvio therefore reads as 0.
        ''' </summary>
        Private statoInvioField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property dataInvio() As String
            Get
                Return Me.dataInvioField
            End Get
            Set
                Me.dataInvioField = value
                Me.RaisePropertyChanged("dataInvio")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=1)>  _
        Public Property protocolloSac() As String
            Get
                Return Me.protocolloSacField
            End Get
            Set
                Me.protocolloSacField = value
                Me.RaisePropertyChanged("protocolloSac")
            End Set
        End Property

        ''' <summary>
        ''' This property has no IsNullable because an Integer can't be Nothing. It is always
        ''' written, as 0 if never set.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property statoInvio() As Integer
            Get
                Return Me.statoInvioField
            End Get
            Set
                Me.statoInvioField = value
                Me.RaisePropertyChanged("statoInvio")
            End Set
        End Property

        ''' <summary>
        ''' This class declares its own event and raiser because it derives straight from Object,
        ''' not from BustaTS.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' IsWrapped puts the DTO inside a visualizzaElencoStatoInvii wrapper element, which is the
    ''' operation's SOAP body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="visualizzaElencoStatoInvii", WrapperNamespace:="http://elencosinteticostatoinvii.ejb.auxservices.mir.sanita.finanze.it", IsWrapped:=true)>  _
    Public Class visualizzaElencoStatoInviiRequest
        
        ''' <summary>
        ''' This field is the only body member. A Nothing DTO is sent as a nil element rather than
        ''' being refused here.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://elencosinteticostatoinvii.ejb.auxservices.mir.sanita.finanze.it", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public elencoSinteticoStatoInviiDTO As ElencoSinteticoStatoInviiDTO
        
        ''' <summary>
        ''' The parameterless constructor lets visualizzaElencoStatoInvii build the message first
        ''' and assign the DTO afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal elencoSinteticoStatoInviiDTO As ElencoSinteticoStatoInviiDTO)
            MyBase.New
            Me.elencoSinteticoStatoInviiDTO = elencoSinteticoStatoInviiDTO
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="visualizzaElencoStatoInviiResponse", WrapperNamespace:="http://elencosinteticostatoinvii.ejb.auxservices.mir.sanita.finanze.it", IsWrapped:=true)>  _
    Public Class visualizzaElencoStatoInviiResponse
        
        ''' <summary>
        ''' The answer has the same DTO type as the request. The caller reads the records from its
        ''' arrayRecordStatoInvii.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://elencosinteticostatoinvii.ejb.auxservices.mir.sanita.finanze.it", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public visualizzaElencoStatoInviiReturn As ElencoSinteticoStatoInviiDTO
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This constructor copies the given DTO into the body member, the same way the request
        ''' constructor does.
        ''' </summary>
        Public Sub New(ByVal visualizzaElencoStatoInviiReturn As ElencoSinteticoStatoInviiDTO)
            MyBase.New
            Me.visualizzaElencoStatoInviiReturn = visualizzaElencoStatoInviiReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' Client of the ElencoSinteticoStatoInvii contract (endpoint from app.config by its ConfigurationName).
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class ElencoSinteticoStatoInviiClient
        Inherits System.ServiceModel.ClientBase(Of ServiziTelematici.wsStatoInviiSintetico.ElencoSinteticoStatoInvii)
        Implements ServiziTelematici.wsStatoInviiSintetico.ElencoSinteticoStatoInvii
        
        ''' <summary>
        ''' Every constructor passes straight to ClientBase. This one takes the one endpoint
        ''' configured for the contract, and ClientBase throws if that choice is missing or
        ''' ambiguous.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' This overload keeps the configured binding but replaces the configured address with the
        ''' given one.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' This overload needs no configuration at all, because both the binding and the address
        ''' come from code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' This is the explicit implementation of the contract operation under a longer name, so
        ''' the short public name is free for the unwrapped overload below.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsStatoInviiSintetico_ElencoSinteticoStatoInvii_visualizzaElencoStatoInvii(ByVal request As ServiziTelematici.wsStatoInviiSintetico.visualizzaElencoStatoInviiRequest) As ServiziTelematici.wsStatoInviiSintetico.visualizzaElencoStatoInviiResponse Implements ServiziTelematici.wsStatoInviiSintetico.ElencoSinteticoStatoInvii.visualizzaElencoStatoInvii
            ' ClientBase creates the channel. Communication errors and SOAP faults come out of
            ' this call as exceptions.
            Return MyBase.Channel.visualizzaElencoStatoInvii(request)
        End Function
        
        ''' <summary>
        ''' The caller's DTO goes into a request message, through the contract method and the
        ''' channel, and the DTO inside the response comes back out.
        ''' </summary>
        Public Function visualizzaElencoStatoInvii(ByVal elencoSinteticoStatoInviiDTO As ElencoSinteticoStatoInviiDTO) As ElencoSinteticoStatoInviiDTO
            Dim inValue As ServiziTelematici.wsStatoInviiSintetico.visualizzaElencoStatoInviiRequest = New ServiziTelematici.wsStatoInviiSintetico.visualizzaElencoStatoInviiRequest()
            inValue.elencoSinteticoStatoInviiDTO = elencoSinteticoStatoInviiDTO
            ' The cast to the interface is needed because the implementing method is public only
            ' under its long name. Calling visualizzaElencoStatoInvii on Me would pick this
            ' overload instead.
            Dim retVal As ServiziTelematici.wsStatoInviiSintetico.visualizzaElencoStatoInviiResponse = CType(Me,ServiziTelematici.wsStatoInviiSintetico.ElencoSinteticoStatoInvii).visualizzaElencoStatoInvii(inValue)
            ' If the response body held a nil element, this returns Nothing, so callers must check
            ' the result before reading its records.
            Return retVal.visualizzaElencoStatoInviiReturn
        End Function
        
    End Class
    
End Namespace
