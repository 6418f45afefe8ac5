' Holds the data and client types for one remote operation that returns an elenco of assistiti.
' Callers fill an ElencoAssistitiDTO and pass it to
' ElencoAssistitiClient.visualizzaElencoAssistiti. That method wraps the DTO in a
' visualizzaElencoAssistitiRequest, sends it through the ClientBase channel, and returns the DTO
' carried back in visualizzaElencoAssistitiResponse. MessageObj and BustaTS are serialized with
' XmlSerializer. Their element order comes from each property's Order value. Every setter raises
' PropertyChanged so bound views can refresh.
Namespace wsElencoAssistiti

    ''' <summary>
    ''' One message entry carried inside a response. All three values are plain strings, and nothing
    ''' in this class interprets or validates them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://DTO.simossSsa.sanita.finanze.it")>  _
    Public Class MessageObj
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private riferimentoField As String

        Private codiceMessaggioField As String

        Private descrizioneMessaggioField As String

        ''' <summary>
        ''' Order fixes where each element sits in the XML sequence, so renumbering changes the wire
        ''' format. Unqualified writes the element name without a namespace prefix. IsNullable makes
        ''' a Nothing value go out as an element marked xsi:nil instead of being dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property riferimento() As String
            Get
                Return Me.riferimentoField
            End Get
            Set
                Me.riferimentoField = value
                ' There is no equality check, so assigning the same value again still fires
                ' PropertyChanged.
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

        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so this is harmless on objects that
        ''' are never bound. The name passed in must match the property's real name, or listeners
        ''' keyed on that name will miss the change.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Common header fields shared with ElencoAssistitiDTO. XmlInclude registers that derived type
    ''' with the serializer. A member declared as BustaTS can then hold an ElencoAssistitiDTO and
    ''' still serialize, written with an xsi:type marker.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://DTO.simossSsa.sanita.finanze.it"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ElencoAssistitiDTO))>  _
    Public Class BustaTS
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private pwdField As String

        Private usernameField As String

        Private codiceAslUtenteField As String

        Private codiceRegioneUtenteField As String

        Private idUtenteRichiedenteField As String

        ''' <summary>
        ''' The five header elements go out in the order pwd, username, codiceAslUtente,
        ''' codiceRegioneUtente, idUtenteRichiedente, as fixed by Order 0 to 4.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property pwd() As String
            Get
                Return Me.pwdField
            End Get
            Set
                Me.pwdField = value
                Me.RaisePropertyChanged("pwd")
            End Set
        End Property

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

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Request message for the operation. Because IsWrapped is true, the body is one
    ''' visualizzaElencoAssistiti element that contains elencoAssistitiDTO as its only child.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=true, WrapperName:="visualizzaElencoAssistiti", WrapperNamespace:="http://elencoassistiti.ejb.auxservices.mir.sanita.finanze.it"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class visualizzaElencoAssistitiRequest

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://elencoassistiti.ejb.auxservices.mir.sanita.finanze.it", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public elencoAssistitiDTO As ElencoAssistitiDTO

        ''' <summary>
        ''' With this constructor elencoAssistitiDTO stays Nothing. Because of IsNullable it is then
        ''' sent as a nil element rather than left out.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal elencoAssistitiDTO As ElencoAssistitiDTO)
            MyBase.New
            Me.elencoAssistitiDTO = elencoAssistitiDTO
        End Sub
    End Class

    ''' <summary>
    ''' Response message. The single body member is read from inside a
    ''' visualizzaElencoAssistitiResponse wrapper element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=true, WrapperName:="visualizzaElencoAssistitiResponse", WrapperNamespace:="http://elencoassistiti.ejb.auxservices.mir.sanita.finanze.it"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class visualizzaElencoAssistitiResponse

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://elencoassistiti.ejb.auxservices.mir.sanita.finanze.it", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public visualizzaElencoAssistitiReturn As ElencoAssistitiDTO

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal visualizzaElencoAssistitiReturn As ElencoAssistitiDTO)
            MyBase.New
            Me.visualizzaElencoAssistitiReturn = visualizzaElencoAssistitiReturn
        End Sub
    End Class

    ''' <summary>
    ''' Proxy for the ElencoAssistiti contract. The constructors only pick the endpoint
    ''' configuration, and each call goes through the inherited Channel.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class ElencoAssistitiClient
        Inherits System.ServiceModel.ClientBase(Of ServiziTelematici.wsElencoAssistiti.ElencoAssistiti)
        Implements ServiziTelematici.wsElencoAssistiti.ElencoAssistiti

        ''' <summary>
        ''' With no arguments, ClientBase looks in configuration for the endpoint of this contract.
        ''' Construction fails if that lookup cannot settle on one endpoint.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        ''' <summary>
        ''' Takes the binding and behaviors from the named endpoint configuration, but replaces its
        ''' address with remoteAddress.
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
        ''' Explicit implementation of the contract method, hidden from normal IntelliSense. It
        ''' passes the whole request message to the channel unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function wsElencoAssistiti_ElencoAssistiti_visualizzaElencoAssistiti(ByVal request As ServiziTelematici.wsElencoAssistiti.visualizzaElencoAssistitiRequest) As ServiziTelematici.wsElencoAssistiti.visualizzaElencoAssistitiResponse Implements ServiziTelematici.wsElencoAssistiti.ElencoAssistiti.visualizzaElencoAssistiti
            ' ClientBase opens the channel on first use. Transport and SOAP fault exceptions are
            ' not caught here, so they reach the caller.
            Return MyBase.Channel.visualizzaElencoAssistiti(request)
        End Function

        ''' <summary>
        ''' Convenience overload that hides the message types from the caller. It wraps the DTO in a
        ''' new request, sends it, and returns only the DTO taken from the response.
        ''' </summary>
        Public Function visualizzaElencoAssistiti(ByVal elencoAssistitiDTO As ElencoAssistitiDTO) As ElencoAssistitiDTO
            Dim inValue As ServiziTelematici.wsElencoAssistiti.visualizzaElencoAssistitiRequest = New ServiziTelematici.wsElencoAssistiti.visualizzaElencoAssistitiRequest()
            inValue.elencoAssistitiDTO = elencoAssistitiDTO
            ' The cast to the contract interface sends the call to the explicit implementation
            ' above. A plain call by name would resolve to this public overload instead.
            Dim retVal As ServiziTelematici.wsElencoAssistiti.visualizzaElencoAssistitiResponse = CType(Me,ServiziTelematici.wsElencoAssistiti.ElencoAssistiti).visualizzaElencoAssistiti(inValue)
            ' If the service returns no response object, this member access throws. If the
            ' returned element is nil, the result is Nothing.
            Return retVal.visualizzaElencoAssistitiReturn
        End Function
    End Class
End Namespace
