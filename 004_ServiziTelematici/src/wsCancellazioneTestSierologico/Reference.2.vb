Option Strict Off
Option Explicit On

Namespace wsCancellazioneTestSierologico
    
    ''' <summary>
    ''' Cancellation request of a serological test, the same shape as InserimentoTestSierologicoRichiesta:
    ''' requesting user, doctor, PIN and patient tax code (both encrypted) and the protocol of the test.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cancellazionetestsierologicorichiesta.xsd.sanita.finanze.it")>  _
    Public Class CancellazioneTestSierologicoRichiesta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' All five request fields are strings stored exactly as given; any encryption of the PIN
        ''' and of the tax code has to happen before they are set.
        ''' </summary>
        Private idUtenteRichiedenteField As String
        
        Private cfMedicoTitolareField As String
        
        Private pinCodeUtenteField As String
        
        Private cfAssistitoField As String
        
        Private protocolloTransazioneField As String
        
        ''' <summary>
        ''' Explicit Order values fix the element sequence 0 to 4 in the request; XmlSerializer
        ''' requires Order on every serialized member once one member has it, so a new property
        ''' needs its own Order too.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property idUtenteRichiedente() As String
            Get
                Return Me.idUtenteRichiedenteField
            End Get
            Set
                Me.idUtenteRichiedenteField = value
                ' The event fires after the field is assigned, so handlers read the new value; it
                ' fires on every set, even when the value is unchanged.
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

        ''' <summary>
        ''' Last element, Order 4; the receipt class carries a field of the same name at Order 0.
        ''' </summary>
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

        ''' <summary>
        ''' Declared by INotifyPropertyChanged; each setter in this class raises it through
        ''' RaisePropertyChanged.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so no null check is needed; the
            ' event args carry only the property name.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Receipt of a cancellation: protocol, timestamp, outcome code ("00" = done) and its description.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cancellazionetestsierologicoricevuta.xsd.sanita.finanze.it")>  _
    Public Class CancellazioneTestSierologicoRicevuta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Receipt fields are strings, so the outcome code keeps its leading zero, as in "00", and
        ''' comparing it with "0" would not match.
        ''' </summary>
        Private protocolloTransazioneField As String
        
        Private timestampField As String
        
        Private esitoField As String
        
        Private descrizioneEsitoField As String
        
        ''' <summary>
        ''' Same Order rule as the request: the receipt's four elements are read in order 0 to 3.
        ''' </summary>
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
            ' Same pattern as in the request class: with no handler attached, raising the event
            ' has no effect.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped request message: the richiesta element is the body root.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class cancellazioneTestSierologicoRequest
        
        ''' <summary>
        ''' The element's own namespace is set here, while its child fields take the namespace from
        ''' the XmlType on CancellazioneTestSierologicoRichiesta; both are the same string, and with
        ''' IsWrapped False this member alone forms the body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cancellazionetestsierologicorichiesta.xsd.sanita.finanze.it", Order:=0)>  _
        Public CancellazioneTestSierologicoRichiesta As CancellazioneTestSierologicoRichiesta
        
        ''' <summary>
        ''' Leaves the richiesta Nothing; it lets the message contract be built without arguments.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given richiesta as is, without copying, so changes made to that object before
        ''' the call are what gets sent.
        ''' </summary>
        Public Sub New(ByVal CancellazioneTestSierologicoRichiesta As CancellazioneTestSierologicoRichiesta)
            MyBase.New
            Me.CancellazioneTestSierologicoRichiesta = CancellazioneTestSierologicoRichiesta
        End Sub
    End Class
    
End Namespace
