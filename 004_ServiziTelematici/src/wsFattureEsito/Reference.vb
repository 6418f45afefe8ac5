' Maps the XML request and reply of one remote operation, EsitoInvii, onto .NET objects and calls
' it through WCF. A caller fills a datiInput and passes it to
' EsitoInvioDatiSpesa730Client.EsitoInvii. That method wraps it in an EsitoInviiRequest, sends it
' over the client's channel, and returns the datiOutput taken from the EsitoInviiResponse. The
' datiOutput holds call-level outcome strings plus one array of dettaglioEsitoPositivo and one of
' dettaglioEsitoNegativo. Every data class here stores the new value in its setter and then raises
' PropertyChanged, so XmlSerializer also fires the event for each property it sets while reading a
' reply.
Imports System.ComponentModel
Imports System.ServiceModel
Imports System.Xml.Serialization


Namespace wsFattureEsito
    
    ''' <summary>
    ''' One entry of the esitiPositivi array in datiOutput. Its eight child elements are written and
    ''' read in the Order 0 to 7 set on the properties. Once any member uses Order, XmlSerializer
    ''' requires Order on every element member, so a new property needs its own Order value. The
    ''' Unqualified form writes the child element names without this type's namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://esitoinvio.p730.sanita.sogei.it/")>  _
    Public Class dettaglioEsitoPositivo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private protocolloField As String
        
        ''' <summary>
        ''' dataInvio is a String, so the XML text is kept exactly as received; no date parsing or
        ''' format check happens here.
        ''' </summary>
        Private dataInvioField As String
        
        ''' <summary>
        ''' stato is a 32-bit Integer, so a value outside the Int32 range in the XML makes
        ''' deserialization throw instead of being truncated.
        ''' </summary>
        Private statoField As Integer
        
        Private descrizioneField As String
        
        ''' <summary>
        ''' The four counters are 64-bit Long. A missing element leaves its field at 0, which can't
        ''' be told apart from a count that really was zero.
        ''' </summary>
        Private nInviatiField As Long
        
        Private nAccoltiField As Long
        
        Private nWarningsField As Long
        
        Private nErroriField As Long
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property protocollo() As String
            Get
                Return Me.protocolloField
            End Get
            Set
                ' The value is stored before notifying, so a handler that reads the property sees
                ' the new value. There is no equality check, so assigning the same value raises
                ' the event again.
                Me.protocolloField = value
                Me.RaisePropertyChanged("protocollo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property dataInvio() As String
            Get
                Return Me.dataInvioField
            End Get
            Set
                Me.dataInvioField = value
                Me.RaisePropertyChanged("dataInvio")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property stato() As Integer
            Get
                Return Me.statoField
            End Get
            Set
                Me.statoField = value
                Me.RaisePropertyChanged("stato")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                Me.descrizioneField = value
                Me.RaisePropertyChanged("descrizione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property nInviati() As Long
            Get
                Return Me.nInviatiField
            End Get
            Set
                Me.nInviatiField = value
                Me.RaisePropertyChanged("nInviati")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property nAccolti() As Long
            Get
                Return Me.nAccoltiField
            End Get
            Set
                Me.nAccoltiField = value
                Me.RaisePropertyChanged("nAccolti")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property nWarnings() As Long
            Get
                Return Me.nWarningsField
            End Get
            Set
                Me.nWarningsField = value
                Me.RaisePropertyChanged("nWarnings")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property nErrori() As Long
            Get
                Return Me.nErroriField
            End Get
            Set
                Me.nErroriField = value
                Me.RaisePropertyChanged("nErrori")
            End Set
        End Property
        
        ''' <summary>
        ''' Every setter in this class raises this event; when no handler is attached, RaiseEvent
        ''' does nothing.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a subclass can notify for its own properties. The name is passed through
        ''' unchecked, so it must match the property name exactly for listeners to recognise it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Body of the reply. esitoChiamata and descrizioneEsito carry the call-level outcome as plain
    ''' strings, and the two arrays carry per-item outcomes. If the reply has no wrapper element for
    ''' an array, that property stays Nothing rather than an empty array, so test for Nothing before
    ''' looping.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://esitoinvio.p730.sanita.sogei.it/")>  _
    Public Class datiOutput
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private esitoChiamataField As String
        
        Private descrizioneEsitoField As String
        
        Private esitiPositiviField() As dettaglioEsitoPositivo
        
        Private esitiNegativiField() As dettaglioEsitoNegativo
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property esitoChiamata() As String
            Get
                Return Me.esitoChiamataField
            End Get
            Set
                Me.esitoChiamataField = value
                Me.RaisePropertyChanged("esitoChiamata")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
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
        ''' Written as a wrapper element named after the property, holding one dettagliEsito element
        ''' per entry. Because IsNullable is false, a Nothing entry is skipped on write instead of
        ''' being sent as a nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2), _
         System.Xml.Serialization.XmlArrayItemAttribute("dettagliEsito", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property esitiPositivi() As dettaglioEsitoPositivo()
            Get
                Return Me.esitiPositiviField
            End Get
            Set
                Me.esitiPositiviField = value
                Me.RaisePropertyChanged("esitiPositivi")
            End Set
        End Property
        
        ''' <summary>
        ''' No item name is set here, so each entry uses the element name derived from its type,
        ''' unlike esitiPositivi whose items are named dettagliEsito.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3), _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property esitiNegativi() As dettaglioEsitoNegativo()
            Get
                Return Me.esitiNegativiField
            End Get
            Set
                Me.esitiNegativiField = value
                Me.RaisePropertyChanged("esitiNegativi")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Query parameters of the call: pinCode, a dataInizio/dataFine pair and a protocollo, all
    ''' plain strings written in Order 0 to 3. Nothing here checks their format or that dataInizio
    ''' comes before dataFine; whatever text is set is sent as is. A property left Nothing is
    ''' omitted from the XML rather than sent as an empty element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://esitoinvio.p730.sanita.sogei.it/")>  _
    Public Class datiInput
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private pinCodeField As String
        
        Private dataInizioField As String
        
        Private dataFineField As String
        
        Private protocolloField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property pinCode() As String
            Get
                Return Me.pinCodeField
            End Get
            Set
                Me.pinCodeField = value
                Me.RaisePropertyChanged("pinCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property dataInizio() As String
            Get
                Return Me.dataInizioField
            End Get
            Set
                Me.dataInizioField = value
                Me.RaisePropertyChanged("dataInizio")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property dataFine() As String
            Get
                Return Me.dataFineField
            End Get
            Set
                Me.dataFineField = value
                Me.RaisePropertyChanged("dataFine")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property protocollo() As String
            Get
                Return Me.protocolloField
            End Get
            Set
                Me.protocolloField = value
                Me.RaisePropertyChanged("protocollo")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Request message contract. Because IsWrapped is true, WCF places the body inside an
    ''' EsitoInvii wrapper element in the given namespace, and DatiInputRichiesta becomes its only
    ''' child.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="EsitoInvii", WrapperNamespace:="http://esitoinvio.p730.sanita.sogei.it/", IsWrapped:=true)>  _
    Public Class EsitoInviiRequest
        
        ''' <summary>
        ''' A public field, not a property; Order 0 is its position inside the wrapper, and the
        ''' Unqualified form writes its element name without a namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://esitoinvio.p730.sanita.sogei.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public DatiInputRichiesta As datiInput
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal DatiInputRichiesta As datiInput)
            MyBase.New
            Me.DatiInputRichiesta = DatiInputRichiesta
        End Sub
    End Class
    
    ''' <summary>
    ''' Mirror of the request: the reply body is read from inside an EsitoInviiResponse wrapper, and
    ''' its DatiOutputRichiesta child is deserialized into a datiOutput.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="EsitoInviiResponse", WrapperNamespace:="http://esitoinvio.p730.sanita.sogei.it/", IsWrapped:=true)>  _
    Public Class EsitoInviiResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://esitoinvio.p730.sanita.sogei.it/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public DatiOutputRichiesta As datiOutput
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal DatiOutputRichiesta As datiOutput)
            MyBase.New
            Me.DatiOutputRichiesta = DatiOutputRichiesta
        End Sub
    End Class
    
    ''' <summary>
    ''' WCF client for the contract. ClientBase owns the channel and its communication state. A
    ''' faulted instance can't be reused, and the caller should close or dispose the instance when
    ''' done. The constructors differ only in how the endpoint is chosen: the single configured
    ''' endpoint for the contract, a named configuration, a named configuration with an overriding
    ''' address, or an explicit binding and address that bypass configuration.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class EsitoInvioDatiSpesa730Client
        Inherits System.ServiceModel.ClientBase(Of ServiziTelematici.wsFattureEsito.EsitoInvioDatiSpesa730)
        Implements ServiziTelematici.wsFattureEsito.EsitoInvioDatiSpesa730
        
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
        ''' Implements the contract method under a different name, which leaves the public name
        ''' EsitoInvii free for the unwrapped overload below. It forwards the whole message to
        ''' Channel, which ClientBase opens on first use. Transport errors and service faults
        ''' surface as exceptions from this call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function wsFattureEsito_EsitoInvioDatiSpesa730_EsitoInvii(ByVal request As ServiziTelematici.wsFattureEsito.EsitoInviiRequest) As ServiziTelematici.wsFattureEsito.EsitoInviiResponse Implements ServiziTelematici.wsFattureEsito.EsitoInvioDatiSpesa730.EsitoInvii
            Return MyBase.Channel.EsitoInvii(request)
        End Function
        
        ''' <summary>
        ''' Takes and returns the bare data objects. Trace: EsitoInvii(input) builds an
        ''' EsitoInviiRequest with DatiInputRichiesta = input. Casting Me to the contract reaches
        ''' the method above, which calls Channel.EsitoInvii. The reply's DatiOutputRichiesta is
        ''' then returned to the caller.
        ''' </summary>
        Public Function EsitoInvii(ByVal DatiInputRichiesta As datiInput) As datiOutput
            Dim inValue As ServiziTelematici.wsFattureEsito.EsitoInviiRequest = New ServiziTelematici.wsFattureEsito.EsitoInviiRequest()
            inValue.DatiInputRichiesta = DatiInputRichiesta
            ' The cast is required because the implementing method can only be reached under the
            ' contract's member name through the interface.
            Dim retVal As ServiziTelematici.wsFattureEsito.EsitoInviiResponse = CType(Me,ServiziTelematici.wsFattureEsito.EsitoInvioDatiSpesa730).EsitoInvii(inValue)
            Return retVal.DatiOutputRichiesta
        End Function
    End Class
End Namespace
