' Holds the SOAP client for one service operation, visualizzaElencoRicettari, together with the
' XML-serializable data classes it exchanges. A caller fills an ElencoRicettariDTO and passes it
' to ElencoRicettariClient.visualizzaElencoRicettari. That method wraps the DTO in a
' visualizzaElencoRicettariRequest, sends it through the WCF channel and unwraps the
' ElencoRicettariDTO carried by the visualizzaElencoRicettariResponse. BustaTS, MessageObj and
' ElencoRicettariRecord are string containers whose element order and namespaces are fixed by
' XmlSerializer attributes. Every property setter stores its value and then raises
' PropertyChanged, so listeners see each change made through the properties.
Option Strict On
Option Explicit On


Namespace wsElencoRicettari
    
    ''' <summary>
    ''' Envelope of five string elements identifying the requesting user and their credentials.
    ''' XmlInclude registers ElencoRicettariDTO with the XmlSerializer, so an ElencoRicettariDTO
    ''' instance placed where BustaTS is the declared type can be written and read back with its own
    ''' type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://DTO.simossSsa.sanita.finanze.it"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ElencoRicettariDTO))>  _
    Public Class BustaTS
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' These private fields are written only by the matching property setters in this class,
        ''' which is what ensures a PropertyChanged notification for every assignment made through
        ''' the public API.
        ''' </summary>
        Private pwdField As String
        
        Private usernameField As String
        
        Private codiceAslUtenteField As String
        
        Private codiceRegioneUtenteField As String
        
        Private idUtenteRichiedenteField As String
        
        ''' <summary>
        ''' Order fixes the element position in the XML, from pwd at 0 to idUtenteRichiedente at 4.
        ''' Once any member carries Order, the XmlSerializer requires it on all of them, so a new
        ''' property needs the next free number. IsNullable:=true writes a Nothing value as an
        ''' element marked xsi:nil instead of dropping it, and Unqualified writes the element name
        ''' without a namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property pwd() As String
            Get
                Return Me.pwdField
            End Get
            Set
                Me.pwdField = value
                ' The notification follows the assignment, so a handler reading pwd sees the new
                ' value. No equality check is made, so assigning the same string again still
                ' raises the event.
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
        
        ''' <summary>
        ''' Each class declares its own event, so each instance keeps its own subscriber list.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so derived types can raise notifications for their own properties. RaiseEvent
        ''' with no subscribers does nothing, so no Nothing check is needed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Entry of three strings in the same XML namespace as BustaTS, serialized in the order
    ''' riferimento, codiceMessaggio, descrizioneMessaggio. Members left as Nothing still appear, as
    ''' nil elements.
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
    ''' One row of the list, in an XML namespace of its own, distinct from BustaTS. All six values
    ''' are strings, so codes are kept exactly as received: a prgRicettario of "000123" stays
    ''' "000123" with its leading zeros, where a numeric type would turn it into 123.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://elencoricettari.dto.auxservices.mir.sanita.finanze.it")>  _
    Public Class ElencoRicettariRecord
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private annRicettarioField As String
        
        Private prgRicettarioField As String
        
        Private codAslField As String
        
        Private codRegField As String
        
        Private codSpecField As String
        
        Private codStruttField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property annRicettario() As String
            Get
                Return Me.annRicettarioField
            End Get
            Set
                Me.annRicettarioField = value
                Me.RaisePropertyChanged("annRicettario")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=1)>  _
        Public Property prgRicettario() As String
            Get
                Return Me.prgRicettarioField
            End Get
            Set
                Me.prgRicettarioField = value
                Me.RaisePropertyChanged("prgRicettario")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=2)>  _
        Public Property codAsl() As String
            Get
                Return Me.codAslField
            End Get
            Set
                Me.codAslField = value
                Me.RaisePropertyChanged("codAsl")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=3)>  _
        Public Property codReg() As String
            Get
                Return Me.codRegField
            End Get
            Set
                Me.codRegField = value
                Me.RaisePropertyChanged("codReg")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=4)>  _
        Public Property codSpec() As String
            Get
                Return Me.codSpecField
            End Get
            Set
                Me.codSpecField = value
                Me.RaisePropertyChanged("codSpec")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=5)>  _
        Public Property codStrutt() As String
            Get
                Return Me.codStruttField
            End Get
            Set
                Me.codStruttField = value
                Me.RaisePropertyChanged("codStrutt")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Message contract for the request. IsWrapped:=true makes the SOAP body a single element named
    ''' visualizzaElencoRicettari in the given namespace, with elencoRicettariDTO as its only child.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="visualizzaElencoRicettari", WrapperNamespace:="http://elencoricettari.ejb.auxservices.mir.sanita.finanze.it", IsWrapped:=true)>  _
    Public Class visualizzaElencoRicettariRequest
        
        ''' <summary>
        ''' Because IsNullable is set, a Nothing DTO is still sent, as a nil child element inside
        ''' the wrapper.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://elencoricettari.ejb.auxservices.mir.sanita.finanze.it", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public elencoRicettariDTO As ElencoRicettariDTO
        
        ''' <summary>
        ''' Parameterless constructor that the framework uses to create the wrapper before it fills
        ''' the field during deserialization.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Lets a caller build the wrapper around an existing DTO in one step.
        ''' </summary>
        Public Sub New(ByVal elencoRicettariDTO As ElencoRicettariDTO)
            MyBase.New
            Me.elencoRicettariDTO = elencoRicettariDTO
        End Sub
    End Class
    
    ''' <summary>
    ''' Response contract. The wrapper element visualizzaElencoRicettariResponse carries the
    ''' returned DTO in visualizzaElencoRicettariReturn, which is Nothing when the reply holds a nil
    ''' element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="visualizzaElencoRicettariResponse", WrapperNamespace:="http://elencoricettari.ejb.auxservices.mir.sanita.finanze.it", IsWrapped:=true)>  _
    Public Class visualizzaElencoRicettariResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://elencoricettari.ejb.auxservices.mir.sanita.finanze.it", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public visualizzaElencoRicettariReturn As ElencoRicettariDTO
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal visualizzaElencoRicettariReturn As ElencoRicettariDTO)
            MyBase.New
            Me.visualizzaElencoRicettariReturn = visualizzaElencoRicettariReturn
        End Sub
    End Class
    
    ''' <summary>
    ''' Typed proxy. ClientBase creates the channel and handles open, close and abort, and this
    ''' class exposes the contract operation. As with any ClientBase, an instance whose channel has
    ''' faulted cannot be reused and must be replaced.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ElencoRicettariClient
        Inherits System.ServiceModel.ClientBase(Of wsElencoRicettari.ElencoRicettari)
        Implements wsElencoRicettari.ElencoRicettari
        
        ''' <summary>
        ''' Takes the endpoint from the application configuration, and throws unless exactly one
        ''' endpoint is configured for the contract.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks a named configuration endpoint. The overloads with remoteAddress keep that
        ''' endpoint's binding but send to a different address.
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
        ''' Builds the endpoint entirely in code, with no configuration file involved.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Interface implementation that hands the wrapped request straight to the channel.
        ''' EditorBrowsable Advanced hides it from IntelliSense, so callers are steered to the
        ''' simpler overload below.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsElencoRicettari_ElencoRicettari_visualizzaElencoRicettari(ByVal request As wsElencoRicettari.visualizzaElencoRicettariRequest) As wsElencoRicettari.visualizzaElencoRicettariResponse Implements wsElencoRicettari.ElencoRicettari.visualizzaElencoRicettari
            Return MyBase.Channel.visualizzaElencoRicettari(request)
        End Function
        
        ''' <summary>
        ''' Convenience overload. It builds a request wrapper around the given DTO, sends it through
        ''' the interface method above and returns only the DTO from the response, so callers never
        ''' handle the message contract classes.
        ''' </summary>
        Public Function visualizzaElencoRicettari(ByVal elencoRicettariDTO As ElencoRicettariDTO) As ElencoRicettariDTO
            Dim inValue As wsElencoRicettari.visualizzaElencoRicettariRequest = New wsElencoRicettari.visualizzaElencoRicettariRequest
            inValue.elencoRicettariDTO = elencoRicettariDTO
            ' The cast routes the call through the interface, which reaches the explicitly named
            ' implementation above. The call blocks until the reply arrives or the binding's
            ' timeout raises an exception.
            Dim retVal As wsElencoRicettari.visualizzaElencoRicettariResponse = CType(Me,wsElencoRicettari.ElencoRicettari).visualizzaElencoRicettari(inValue)
            ' Returns Nothing when the response element was nil.
            Return retVal.visualizzaElencoRicettariReturn
        End Function
    End Class
End Namespace
