' Defines XML-serialized data classes and a WCF client for the annullaPrescritto operation.
' AnnullaPrescrittoRichiesta carries the request fields, and
' annullaPrescrittoPTClient.annullaPrescritto wraps it in the unwrapped annullaPrescrittoRequest
' envelope and sends it over the ClientBase channel. The method then returns the
' AnnullaPrescrittoRicevuta taken from the annullaPrescrittoResponse envelope. That reply holds an
' nre, a result code and two lists built from erroreRicettaType and comunicazioneType items. Every
' data class stores plain strings or arrays without checks and raises PropertyChanged from each
' setter.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization
Imports System.ServiceModel

Namespace wsdemAnnullaPrescritto
    
    ''' <summary>
    ''' XmlSerializer type for the request body. AnonymousType means the schema declares its type
    ''' inline inside an element rather than as a named type, and its child elements are written in
    ''' the namespace given here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://annullaprescrittorichiesta.xsd.dem.sanita.finanze.it")>  _
    Public Class AnnullaPrescrittoRichiesta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' No length or format checks are made anywhere in the class, so whatever string is set is
        ''' what gets serialized.
        ''' </summary>
        Private pinCodeField As String
        
        Private nreField As String
        
        Private cfMedicoField As String
        
        ''' <summary>
        ''' XmlSerializer writes the elements in ascending Order, here pinCode, nre, cfMedico. Once
        ''' one member carries Order, every serialized member of the class must carry it, or
        ''' building the serializer fails. A property left Nothing is omitted from the XML rather
        ''' than written empty.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property pinCode() As String
            Get
                Return Me.pinCodeField
            End Get
            Set
                ' The setter stores first and notifies second, so handlers that read the property
                ' see the new value; the event fires on every assignment, even one that repeats
                ' the current value.
                Me.pinCodeField = value
                Me.RaisePropertyChanged("pinCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property nre() As String
            Get
                Return Me.nreField
            End Get
            Set
                Me.nreField = value
                Me.RaisePropertyChanged("nre")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property cfMedico() As String
            Get
                Return Me.cfMedicoField
            End Get
            Set
                Me.cfMedicoField = value
                Me.RaisePropertyChanged("cfMedico")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised from every setter with the property name; RaiseEvent does nothing while no
        ''' handler is attached, as on a freshly created instance being filled by the deserializer.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so a derived class can notify for its own properties through the same event;
        ''' the name passed must match the property name for data binding to pick it up.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Named schema type in the shared tipodati namespace; the reply uses it for the items of
    ''' ElencoComunicazioni, each item being a codice and messaggio pair of strings.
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property messaggio() As String
            Get
                Return Me.messaggioField
            End Get
            Set
                Me.messaggioField = value
                Me.RaisePropertyChanged("messaggio")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Also in tipodati; one item of ElencoErroriRicette with four string fields written in the
    ''' order codEsito, esito, progPresc, tipoErrore. The codes stay strings, so any comparison with
    ''' them is textual.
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codEsito() As String
            Get
                Return Me.codEsitoField
            End Get
            Set
                Me.codEsitoField = value
                Me.RaisePropertyChanged("codEsito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property esito() As String
            Get
                Return Me.esitoField
            End Get
            Set
                Me.esitoField = value
                Me.RaisePropertyChanged("esito")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property progPresc() As String
            Get
                Return Me.progPrescField
            End Get
            Set
                Me.progPrescField = value
                Me.RaisePropertyChanged("progPresc")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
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
    ''' Reply body type: nre and codEsitoAnnullamento come first as simple elements, then the two
    ''' lists, in the sequence fixed by Order 0 to 3.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://annullaprescrittoricevuta.xsd.dem.sanita.finanze.it")>  _
    Public Class AnnullaPrescrittoRicevuta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private nreField As String
        
        Private codEsitoAnnullamentoField As String
        
        ''' <summary>
        ''' These are arrays, which XmlSerializer builds when reading; the setters below fire only
        ''' when a whole array is replaced, not when one element is changed in place.
        ''' </summary>
        Private elencoErroriRicetteField() As erroreRicettaType
        
        Private elencoComunicazioniField() As comunicazioneType
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property nre() As String
            Get
                Return Me.nreField
            End Get
            Set
                Me.nreField = value
                Me.RaisePropertyChanged("nre")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codEsitoAnnullamento() As String
            Get
                Return Me.codEsitoAnnullamentoField
            End Get
            Set
                Me.codEsitoAnnullamentoField = value
                Me.RaisePropertyChanged("codEsitoAnnullamento")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray writes a wrapper element named after the property, and XmlArrayItem names each
        ''' child ErroreRicetta in the tipodati namespace. When the reply has no wrapper element the
        ''' property stays Nothing, while an empty wrapper gives a zero-length array, so a loop over
        ''' it must handle both cases.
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
        ''' Same layout with Comunicazione items, and the same Nothing-versus-empty distinction when
        ''' reading a reply.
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
    ''' Unwrapped message contract: the AnnullaPrescrittoRichiesta element alone forms the SOAP
    ''' body, in the namespace given on the member below.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false), _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class annullaPrescrittoRequest
        
        ''' <summary>
        ''' The field and its type share the name AnnullaPrescrittoRichiesta, so the type is written
        ''' fully qualified; the bare name inside this class would mean the field.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://annullaprescrittorichiesta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public AnnullaPrescrittoRichiesta As ServiziTelematici.wsdemAnnullaPrescritto.AnnullaPrescrittoRichiesta
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal AnnullaPrescrittoRichiesta As ServiziTelematici.wsdemAnnullaPrescritto.AnnullaPrescrittoRichiesta)
            MyBase.New
            Me.AnnullaPrescrittoRichiesta = AnnullaPrescrittoRichiesta
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false), _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class annullaPrescrittoResponse
        
        ''' <summary>
        ''' The reply element is read by this name and namespace, and the client returns this field
        ''' without checking it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://annullaprescrittoricevuta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public AnnullaPrescrittoRicevuta As ServiziTelematici.wsdemAnnullaPrescritto.AnnullaPrescrittoRicevuta
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal AnnullaPrescrittoRicevuta As ServiziTelematici.wsdemAnnullaPrescritto.AnnullaPrescrittoRicevuta)
            MyBase.New
            Me.AnnullaPrescrittoRicevuta = AnnullaPrescrittoRicevuta
        End Sub
    End Class
    
    ''' <summary>
    ''' ClientBase(Of annullaPrescrittoPT) owns the channel. The class implements the contract for
    ''' envelope-level calls and adds a payload-level annullaPrescritto. The constructors choose
    ''' between configuration by contract, configuration by endpoint name, a configured endpoint
    ''' with a replaced address, and a binding with an address built in code. The instance is ended
    ''' with Close or Abort.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class annullaPrescrittoPTClient
        Inherits System.ServiceModel.ClientBase(Of ServiziTelematici.wsdemAnnullaPrescritto.annullaPrescrittoPT)
        Implements ServiziTelematici.wsdemAnnullaPrescritto.annullaPrescrittoPT
        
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
        ''' Explicit contract implementation hidden from editor completion lists. It forwards the
        ''' envelope to the channel, which serializes and sends it and blocks for the reply, turning
        ''' faults and transport failures into exceptions.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsdemAnnullaPrescritto_annullaPrescrittoPT_annullaPrescritto(ByVal request As ServiziTelematici.wsdemAnnullaPrescritto.annullaPrescrittoRequest) As ServiziTelematici.wsdemAnnullaPrescritto.annullaPrescrittoResponse Implements ServiziTelematici.wsdemAnnullaPrescritto.annullaPrescrittoPT.annullaPrescritto
            Return MyBase.Channel.annullaPrescritto(request)
        End Function
        
        ''' <summary>
        ''' Example path: a caller sets pinCode, nre and cfMedico on an AnnullaPrescrittoRichiesta
        ''' and passes it here. It is placed into annullaPrescrittoRequest and sent through the
        ''' interface method above, and the reply envelope's AnnullaPrescrittoRicevuta is returned
        ''' as is.
        ''' </summary>
        Public Function annullaPrescritto(ByVal AnnullaPrescrittoRichiesta As ServiziTelematici.wsdemAnnullaPrescritto.AnnullaPrescrittoRichiesta) As ServiziTelematici.wsdemAnnullaPrescritto.AnnullaPrescrittoRicevuta
            Dim inValue As ServiziTelematici.wsdemAnnullaPrescritto.annullaPrescrittoRequest = New ServiziTelematici.wsdemAnnullaPrescritto.annullaPrescrittoRequest()
            inValue.AnnullaPrescrittoRichiesta = AnnullaPrescrittoRichiesta
            ' The cast to the interface lands the call on the method above, which this class
            ' exposes under a longer name.
            Dim retVal As ServiziTelematici.wsdemAnnullaPrescritto.annullaPrescrittoResponse = CType(Me,ServiziTelematici.wsdemAnnullaPrescritto.annullaPrescrittoPT).annullaPrescritto(inValue)
            Return retVal.AnnullaPrescrittoRicevuta
        End Function
    End Class
End Namespace
