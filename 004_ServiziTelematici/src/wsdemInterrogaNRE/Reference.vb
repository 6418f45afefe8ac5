' Defines the XML data shapes and the WCF client used to call the interrogaNreUtilizzati SOAP
' operation. A caller builds an InterrogaNreUtilRichiesta and passes it to
' interrogaNreUtilizzatiPTClient.interrogaNreUtilizzati. That method wraps it in an unwrapped
' message contract, sends it through the client channel and takes the InterrogaNreUtilRicevuta out
' of the reply. The receipt holds an outcome code plus three arrays, whose item types are the
' three smaller classes declared first. Each of the four data classes keeps its values in private
' backing fields and exposes them through properties whose Order attributes fix the element
' sequence on the wire. Each of those setters raises PropertyChanged.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ServiceModel

Namespace wsdemInterrogaNRE
    
    ''' <summary>
    ''' Item type for the receipt's ElencoComunicazioni array, holding a codice and a messaggio
    ''' string. XmlType puts it in the same namespace as the other record types, so its elements
    ''' serialize there.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Public Class comunicazioneType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codiceField As String
        
        Private messaggioField As String
        
        ''' <summary>
        ''' Order 0 makes codice the first child element. XmlSerializer expects every serialized
        ''' member of a type to carry an explicit Order once any member does, so a property added
        ''' here needs one too.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property codice() As String
            Get
                Return Me.codiceField
            End Get
            Set
                ' The field is stored before the notification, so a handler that reads codice
                ' already sees the new value.
                Me.codiceField = value
                ' The event fires on every assignment, even when the value is unchanged, and also
                ' when XmlSerializer fills the object while reading a reply.
                Me.RaisePropertyChanged("codice")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property messaggio() As String
            Get
                Return Me.messaggioField
            End Get
            Set
                Me.messaggioField = value
                Me.RaisePropertyChanged("messaggio")
            End Set
        End Property
        
        ''' <summary>
        ''' Subscribers get the property name as a string. Renaming a property without changing the
        ''' literal passed in its setter would break listeners that match on that name.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' In Visual Basic, RaiseEvent does nothing when there are no handlers, so callers need no
        ''' null check. Protected, so subclasses can signal their own properties.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Item type for the receipt's ElencoErroriRicette array. It carries four strings, serialized
    ''' in the order codEsito, esito, progPresc, tipoErrore. All values stay as text, and no parsing
    ''' or validation happens here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Public Class erroreRicettaType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codEsitoField As String
        
        Private esitoField As String
        
        Private progPrescField As String
        
        Private tipoErroreField As String
        
        ''' <summary>
        ''' Order 0 through 3 across this class fix the child element sequence. Reordering the
        ''' numbers changes the XML that is read and written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property codEsito() As String
            Get
                Return Me.codEsitoField
            End Get
            Set
                Me.codEsitoField = value
                Me.RaisePropertyChanged("codEsito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property esito() As String
            Get
                Return Me.esitoField
            End Get
            Set
                Me.esitoField = value
                Me.RaisePropertyChanged("esito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property progPresc() As String
            Get
                Return Me.progPrescField
            End Get
            Set
                Me.progPrescField = value
                Me.RaisePropertyChanged("progPresc")
            End Set
        End Property
        
        ''' <summary>
        ''' Last element of the error record. It is set to Nothing when the element is absent from
        ''' the reply.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property tipoErrore() As String
            Get
                Return Me.tipoErroreField
            End Get
            Set
                Me.tipoErroreField = value
                Me.RaisePropertyChanged("tipoErrore")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Item type for the receipt's ElencoNreUtilRecord array. Eight string properties are
    ''' serialized in fixed order 0 to 7.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Public Class nreUtilRecordType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private nreField As String
        
        Private cfMedicoField As String
        
        Private tipoPrescrizioneField As String
        
        ''' <summary>
        ''' dataCompilazioneRicetta is held as a plain string, so any date format must be handled by
        ''' the code that reads it.
        ''' </summary>
        Private dataCompilazioneRicettaField As String
        
        Private cfAssistitoField As String
        
        Private provenienzaField As String
        
        Private lottoField As String
        
        Private codAutenticazioneField As String
        
        ''' <summary>
        ''' First of eight ordered elements. The element names match the property names because
        ''' XmlElement is given no explicit name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property nre() As String
            Get
                Return Me.nreField
            End Get
            Set
                Me.nreField = value
                Me.RaisePropertyChanged("nre")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property cfMedico() As String
            Get
                Return Me.cfMedicoField
            End Get
            Set
                Me.cfMedicoField = value
                Me.RaisePropertyChanged("cfMedico")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property tipoPrescrizione() As String
            Get
                Return Me.tipoPrescrizioneField
            End Get
            Set
                Me.tipoPrescrizioneField = value
                Me.RaisePropertyChanged("tipoPrescrizione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property dataCompilazioneRicetta() As String
            Get
                Return Me.dataCompilazioneRicettaField
            End Get
            Set
                Me.dataCompilazioneRicettaField = value
                Me.RaisePropertyChanged("dataCompilazioneRicetta")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property cfAssistito() As String
            Get
                Return Me.cfAssistitoField
            End Get
            Set
                Me.cfAssistitoField = value
                Me.RaisePropertyChanged("cfAssistito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property provenienza() As String
            Get
                Return Me.provenienzaField
            End Get
            Set
                Me.provenienzaField = value
                Me.RaisePropertyChanged("provenienza")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property lotto() As String
            Get
                Return Me.lottoField
            End Get
            Set
                Me.lottoField = value
                Me.RaisePropertyChanged("lotto")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 7 places codAutenticazione last. A new element should take Order 8 or the sequence
        ''' must be renumbered.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property codAutenticazione() As String
            Get
                Return Me.codAutenticazioneField
            End Get
            Set
                Me.codAutenticazioneField = value
                Me.RaisePropertyChanged("codAutenticazione")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Root of the reply body. AnonymousType means its schema type is declared inline in its
    ''' element, not as a named type. Its namespace differs from that of the item classes, which the
    ''' array item attributes below set explicitly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://interroganreutilricevuta.xsd.dem.sanita.finanze.it")>  _
    Public Class InterrogaNreUtilRicevuta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codEsitoInterrogaNreUtilizzatiField As String
        
        ''' <summary>
        ''' The three array fields start as Nothing and stay so unless a setter or deserialization
        ''' assigns them.
        ''' </summary>
        Private elencoNreUtilRecordField() As nreUtilRecordType
        
        Private elencoErroriRicetteField() As erroreRicettaType
        
        Private elencoComunicazioniField() As comunicazioneType
        
        ''' <summary>
        ''' Overall outcome code of the query, read before the arrays to judge the result. It is
        ''' kept as a string.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0),  _
         System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Public Property codEsitoInterrogaNreUtilizzati() As String
            Get
                Return Me.codEsitoInterrogaNreUtilizzatiField
            End Get
            Set
                Me.codEsitoInterrogaNreUtilizzatiField = value
                Me.RaisePropertyChanged("codEsitoInterrogaNreUtilizzati")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray writes a wrapper element named ElencoNreUtilRecord, with one NreUtilRecord
        ''' child per item in the data-type namespace. IsNullable false means Nothing items are
        ''' skipped, not written as nil. When the wrapper is absent from the reply, the property is
        ''' left Nothing, so readers should check before looping.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1),  _
         System.Xml.Serialization.XmlArrayItemAttribute("NreUtilRecord", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false)>  _
        Public Property ElencoNreUtilRecord() As nreUtilRecordType()
            Get
                Return Me.elencoNreUtilRecordField
            End Get
            Set
                ' Notification covers replacing the whole array only. Changing an element inside
                ' the array raises nothing.
                Me.elencoNreUtilRecordField = value
                Me.RaisePropertyChanged("ElencoNreUtilRecord")
            End Set
        End Property
        
        ''' <summary>
        ''' Same wrapper-and-item layout as the record list, with ErroreRicetta as the item element
        ''' name. It may be Nothing when the reply has no error list.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2),  _
         System.Xml.Serialization.XmlArrayItemAttribute("ErroreRicetta", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false)>  _
        Public Property ElencoErroriRicette() As erroreRicettaType()
            Get
                Return Me.elencoErroriRicetteField
            End Get
            Set
                Me.elencoErroriRicetteField = value
                Me.RaisePropertyChanged("ElencoErroriRicette")
            End Set
        End Property
        
        ''' <summary>
        ''' Last body element, a wrapper whose items are named Comunicazione. The same Nothing rules
        ''' apply as for the other two arrays.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=3),  _
         System.Xml.Serialization.XmlArrayItemAttribute("Comunicazione", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false)>  _
        Public Property ElencoComunicazioni() As comunicazioneType()
            Get
                Return Me.elencoComunicazioniField
            End Get
            Set
                Me.elencoComunicazioniField = value
                Me.RaisePropertyChanged("ElencoComunicazioni")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Request message for the operation. IsWrapped false puts the single body member directly as
    ''' the SOAP body's root element, with no operation wrapper around it.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class interrogaNreUtilizzatiRequest
        
        ''' <summary>
        ''' Order 0 and the explicit namespace set the body element's position and namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://interroganreutilrichiesta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public InterrogaNreUtilRichiesta As InterrogaNreUtilRichiesta
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Convenience constructor that only stores the given payload. Nothing is copied or
        ''' checked.
        ''' </summary>
        Public Sub New(ByVal InterrogaNreUtilRichiesta As InterrogaNreUtilRichiesta)
            MyBase.New
            Me.InterrogaNreUtilRichiesta = InterrogaNreUtilRichiesta
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply counterpart of the request contract, also unwrapped. The body's root element is read
    ''' straight into InterrogaNreUtilRicevuta.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class interrogaNreUtilizzatiResponse
        
        ''' <summary>
        ''' The namespace here must match the one the reply actually uses, or the member is not
        ''' bound during deserialization.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://interroganreutilricevuta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public InterrogaNreUtilRicevuta As InterrogaNreUtilRicevuta
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal InterrogaNreUtilRicevuta As InterrogaNreUtilRicevuta)
            MyBase.New
            Me.InterrogaNreUtilRicevuta = InterrogaNreUtilRicevuta
        End Sub
    End Class
    
    ''' <summary>
    ''' WCF proxy for the operation. ClientBase manages the channel, and this class adds a typed
    ''' entry point that hides the message contract.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class interrogaNreUtilizzatiPTClient
        Inherits System.ServiceModel.ClientBase(Of ServiziTelematici.wsdemInterrogaNRE.interrogaNreUtilizzatiPT)
        Implements ServiziTelematici.wsdemInterrogaNRE.interrogaNreUtilizzatiPT
        
        ''' <summary>
        ''' The parameterless constructor takes the endpoint from configuration. ClientBase throws
        ''' if the config has no endpoint for the contract, or more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks a named endpoint element from configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the named endpoint configuration but sends to the given address string, which
        ''' replaces the configured address.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as above, but with a ready-made EndpointAddress, which can also carry identity or
        ''' headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client without any configuration file, from an explicit binding and address.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Explicit implementation of the contract method under a different name, hidden from
        ''' IntelliSense by EditorBrowsable Advanced. Callers reach it through the interface.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsdemInterrogaNRE_interrogaNreUtilizzatiPT_interrogaNreUtilizzati(ByVal request As ServiziTelematici.wsdemInterrogaNRE.interrogaNreUtilizzatiRequest) As ServiziTelematici.wsdemInterrogaNRE.interrogaNreUtilizzatiResponse Implements ServiziTelematici.wsdemInterrogaNRE.interrogaNreUtilizzatiPT.interrogaNreUtilizzati
            ' Channel opens the client if needed and sends the message. Service faults and
            ' transport failures come back as WCF exceptions from this call.
            Return MyBase.Channel.interrogaNreUtilizzati(request)
        End Function
        
        ''' <summary>
        ''' Typed entry point. It takes the bare request payload and returns the bare receipt, so
        ''' callers never touch the message contract classes.
        ''' </summary>
        Public Function interrogaNreUtilizzati(ByVal InterrogaNreUtilRichiesta As ServiziTelematici.wsdemInterrogaNRE.InterrogaNreUtilRichiesta) As ServiziTelematici.wsdemInterrogaNRE.InterrogaNreUtilRicevuta
            ' Wraps the payload in a new message contract object for each call, so no request
            ' state is shared between calls.
            Dim request As ServiziTelematici.wsdemInterrogaNRE.interrogaNreUtilizzatiRequest = New ServiziTelematici.wsdemInterrogaNRE.interrogaNreUtilizzatiRequest()
            request.InterrogaNreUtilRichiesta = InterrogaNreUtilRichiesta
            ' The cast to the interface is needed to reach the explicit implementation above,
            ' because it is not callable by the name interrogaNreUtilizzati on the class.
            Dim retVal As ServiziTelematici.wsdemInterrogaNRE.interrogaNreUtilizzatiResponse = CType(Me,ServiziTelematici.wsdemInterrogaNRE.interrogaNreUtilizzatiPT).interrogaNreUtilizzati(request)
            ' Unwraps and returns the receipt object held by the response message. No new object
            ' is built.
            Return retVal.InterrogaNreUtilRicevuta
        End Function
    End Class
End Namespace
