' Defines the SOAP message shapes that a WCF client uses to call the certificate service. Each
' operation's request and reply is an unwrapped message contract class whose single body member is
' an XML-serializable payload object. The capitalised contract classes, such as
' InviaRicoveroRequest, only carry a payload instance. The lower-case payload classes hold the
' actual data, which XmlSerializer writes as unqualified child elements in the sequence set by
' their Order values. Request payloads implement INotifyPropertyChanged themselves, while response
' payloads inherit from ricevuta and raise notifications through the RaisePropertyChanged they
' inherit. A caller fills a payload, wraps it in its contract, sends it, and then reads the reply
' payload out of the matching response contract.
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ServiceModel


Namespace wsCertificatiINPS
    
    ''' <summary>
    ''' Message contract for the ricovero-sending request. IsWrapped:=false means WCF puts no
    ''' operation-named wrapper around the body, so the invioRicoveroRequest element becomes the
    ''' SOAP body content directly. DebuggerStepThrough makes the debugger step over these members,
    ''' and EditorBrowsable Advanced can hide the type from IntelliSense lists.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InviaRicoveroRequest
        
        ''' <summary>
        ''' The only body member. Its element is placed in the service namespace, while the
        ''' payload's own children are unqualified. Order:=0 only matters if more body members are
        ''' added, because WCF sorts body parts by Order and then by name.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public invioRicoveroRequest As invioRicoveroRequest
        
        ''' <summary>
        ''' Leaves the body member as Nothing, so the caller must assign invioRicoveroRequest before
        ''' sending.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the caller's payload reference as it is, with no check for Nothing. The parameter
        ''' has the same name as the field, so Me. is what makes the assignment target the field and
        ''' not the parameter.
        ''' </summary>
        Public Sub New(ByVal invioRicoveroRequest As invioRicoveroRequest)
            MyBase.New
            Me.invioRicoveroRequest = invioRicoveroRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply contract for the ricovero-sending call. Unwrapped like its request, so the SOAP body's
    ''' single child is deserialized straight into invioRicoveroResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InviaRicoveroResponse
        
        ''' <summary>
        ''' After a call, holds the deserialized reply payload. Its element name and namespace must
        ''' match what the service sends, or the field stays Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public invioRicoveroResponse As invioRicoveroResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets the reply payload directly, so a response can be built by hand without going
        ''' through the service.
        ''' </summary>
        Public Sub New(ByVal invioRicoveroResponse As invioRicoveroResponse)
            MyBase.New
            Me.invioRicoveroResponse = invioRicoveroResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Request contract for cancelling a ricovero. The body carries one annullamentoRicoveroRequest
    ''' element, and unwrapped framing makes that element the whole body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AnnullaRicoveroRequest
        
        ''' <summary>
        ''' Body member in the service namespace. Its field name, not the type name, supplies the
        ''' default element name in the message.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public annullamentoRicoveroRequest As annullamentoRicoveroRequest
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wraps an existing cancellation payload. It is not copied, so later changes to the object
        ''' passed in are still seen when the message is serialized.
        ''' </summary>
        Public Sub New(ByVal annullamentoRicoveroRequest As annullamentoRicoveroRequest)
            MyBase.New
            Me.annullamentoRicoveroRequest = annullamentoRicoveroRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply contract for the cancellation call, again with a single unwrapped body element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AnnullaRicoveroResponse
        
        ''' <summary>
        ''' Holds the cancellation reply payload. Its receipt property is named differently from the
        ''' receipt type it uses.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public annullamentoRicoveroResponse As annullamentoRicoveroResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal annullamentoRicoveroResponse As annullamentoRicoveroResponse)
            MyBase.New
            Me.annullamentoRicoveroResponse = annullamentoRicoveroResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply contract for the malattia search. The 1 suffix keeps this name distinct from the
    ''' payload type ricercaMalattiaResponse, because Visual Basic identifiers ignore case and would
    ''' otherwise collide.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RicercaMalattiaResponse1
        
        ''' <summary>
        ''' Single body member of type ricercaMalattiaResponse. Its element name, taken from the
        ''' field name, matches the payload type's name even though the wrapper class is called
        ''' RicercaMalattiaResponse1.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public ricercaMalattiaResponse As ricercaMalattiaResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns the search reply payload. Nothing is accepted and simply leaves the body member
        ''' empty.
        ''' </summary>
        Public Sub New(ByVal ricercaMalattiaResponse As ricercaMalattiaResponse)
            MyBase.New
            Me.ricercaMalattiaResponse = ricercaMalattiaResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Request contract for sending a dimissione. Its unwrapped body holds one
    ''' invioDimissioneRequest element whose six children follow the order declared in that payload.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InviaDimissioneRequest
        
        ''' <summary>
        ''' Body member placed in the service namespace with Order 0.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public invioDimissioneRequest As invioDimissioneRequest
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wraps a dimissione payload that the caller has already filled. Set its children before
        ''' sending, because nothing here checks them.
        ''' </summary>
        Public Sub New(ByVal invioDimissioneRequest As invioDimissioneRequest)
            MyBase.New
            Me.invioDimissioneRequest = invioDimissioneRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply contract for the dimissione-sending call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InviaDimissioneResponse
        
        ''' <summary>
        ''' Deserialized dimissione reply, which inherits its common receipt members from ricevuta.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public invioDimissioneResponse As invioDimissioneResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal invioDimissioneResponse As invioDimissioneResponse)
            MyBase.New
            Me.invioDimissioneResponse = invioDimissioneResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Request contract for rettifica of a dimissione. The 1 suffix avoids a case-insensitive clash
    ''' with the payload class rettificaDimissioneRequest.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RettificaDimissioneRequest1
        
        ''' <summary>
        ''' Single body member. Its element is named rettificaDimissioneRequest from the field name,
        ''' not from this wrapper's name.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public rettificaDimissioneRequest As rettificaDimissioneRequest
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the rettifica payload. The Me. qualifier separates the field from the same-named
        ''' parameter.
        ''' </summary>
        Public Sub New(ByVal rettificaDimissioneRequest As rettificaDimissioneRequest)
            MyBase.New
            Me.rettificaDimissioneRequest = rettificaDimissioneRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply contract for the rettifica call, suffixed with 1 for the same case-insensitive naming
    ''' reason as its request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RettificaDimissioneResponse1
        
        ''' <summary>
        ''' Holds the rettifica reply, whose type inherits from ricevuta.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public rettificaDimissioneResponse As rettificaDimissioneResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets the rettifica reply payload directly.
        ''' </summary>
        Public Sub New(ByVal rettificaDimissioneResponse As rettificaDimissioneResponse)
            MyBase.New
            Me.rettificaDimissioneResponse = rettificaDimissioneResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Request contract for ristampa of a malattia certificate. The 1 suffix keeps it apart from
    ''' the payload type ristampaMalattiaRequest.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RistampaMalattiaRequest1
        
        ''' <summary>
        ''' Body member whose element name and namespace together identify the ristampa payload on
        ''' the wire.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public ristampaMalattiaRequest As ristampaMalattiaRequest
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wraps a ristampa payload, which carries medico, lavoratore and idCertificato.
        ''' </summary>
        Public Sub New(ByVal ristampaMalattiaRequest As ristampaMalattiaRequest)
            MyBase.New
            Me.ristampaMalattiaRequest = ristampaMalattiaRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply contract for the ristampa call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RistampaMalattiaResponse1
        
        ''' <summary>
        ''' Holds the ristampa reply, whose receipt content sits in ricevutaOkRistampaMalattia.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public ristampaMalattiaResponse As ristampaMalattiaResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns the ristampa reply payload directly.
        ''' </summary>
        Public Sub New(ByVal ristampaMalattiaResponse As ristampaMalattiaResponse)
            MyBase.New
            Me.ristampaMalattiaResponse = ristampaMalattiaResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Payload for sending a ricovero, serialized by XmlSerializer. AnonymousType:=true maps it to
    ''' an anonymous schema type, so only the enclosing element's name, not this class name,
    ''' identifies it in XML. DesignerCategory("code") makes the designer open the file as code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class invioRicoveroRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing field for operatore. Every backing field in this class is written only through
        ''' its property setter, so each change raises PropertyChanged.
        ''' </summary>
        Private operatoreField As redattore
        
        Private lavoratoreField As lavoratore
        
        Private residenzaField As indirizzo
        
        Private ricoveroField As ricovero
        
        ''' <summary>
        ''' Form Unqualified writes the child as a plain local element with no namespace, even
        ''' though its parent is in the service namespace. Order 0 places it first among the four
        ''' children.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property operatore() As redattore
            Get
                Return Me.operatoreField
            End Get
            Set
                ' The value is stored before the event is raised, so handlers reading the property
                ' see the new value. The event fires even when the value is unchanged.
                Me.operatoreField = value
                Me.RaisePropertyChanged("operatore")
            End Set
        End Property
        
        ''' <summary>
        ''' Second element of the payload. Because Order is set on every member here, XmlSerializer
        ''' requires it on any member that is added, or serialization fails.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property lavoratore() As lavoratore
            Get
                Return Me.lavoratoreField
            End Get
            Set
                Me.lavoratoreField = value
                Me.RaisePropertyChanged("lavoratore")
            End Set
        End Property
        
        ''' <summary>
        ''' Third element. Changing any of these Order values changes the element sequence the
        ''' service receives.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property residenza() As indirizzo
            Get
                Return Me.residenzaField
            End Get
            Set
                Me.residenzaField = value
                Me.RaisePropertyChanged("residenza")
            End Set
        End Property
        
        ''' <summary>
        ''' Last element of the ricovero payload, with Order 3.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property ricovero() As ricovero
            Get
                Return Me.ricoveroField
            End Get
            Set
                Me.ricoveroField = value
                Me.RaisePropertyChanged("ricovero")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by every setter, which lets a bound form refresh when a field changes.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so that derived classes can reuse it. In Visual Basic, RaiseEvent does nothing
        ''' when no handler is attached, so calling it with no subscribers is harmless.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply payload for the ricovero-sending call. It inherits from ricevuta, which supplies the
    ''' RaisePropertyChanged used below and any shared receipt members. XmlSerializer writes the
    ''' inherited members before ricevutaOkInvioRicovero.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class invioRicoveroResponse
        Inherits ricevuta
        
        ''' <summary>
        ''' Holds the positive receipt content of the reply. It stays Nothing when the reply carries
        ''' no such element.
        ''' </summary>
        Private ricevutaOkInvioRicoveroField As ricevutaOkInvioRicovero
        
        ''' <summary>
        ''' Order 0 ranks this element only among the members of this class, not against the members
        ''' inherited from ricevuta.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property ricevutaOkInvioRicovero() As ricevutaOkInvioRicovero
            Get
                Return Me.ricevutaOkInvioRicoveroField
            End Get
            Set
                Me.ricevutaOkInvioRicoveroField = value
                Me.RaisePropertyChanged("ricevutaOkInvioRicovero")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Payload for cancelling a ricovero. It identifies the target through idCertificato, along
    ''' with the operatore and lavoratore elements, in that order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class annullamentoRicoveroRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private operatoreField As redattore
        
        Private lavoratoreField As lavoratore
        
        ''' <summary>
        ''' Sent as the text of an idCertificato element. No format or length is checked here, so
        ''' the service is the one that rejects bad values.
        ''' </summary>
        Private idCertificatoField As String
        
        ''' <summary>
        ''' Same element name and type as in invioRicoveroRequest. Each class keeps its own copy of
        ''' this property.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property operatore() As redattore
            Get
                Return Me.operatoreField
            End Get
            Set
                Me.operatoreField = value
                Me.RaisePropertyChanged("operatore")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property lavoratore() As lavoratore
            Get
                Return Me.lavoratoreField
            End Get
            Set
                Me.lavoratoreField = value
                Me.RaisePropertyChanged("lavoratore")
            End Set
        End Property
        
        ''' <summary>
        ''' Third and final element of the cancellation payload.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property idCertificato() As String
            Get
                Return Me.idCertificatoField
            End Get
            Set
                Me.idCertificatoField = value
                Me.RaisePropertyChanged("idCertificato")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by each of the three setters.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Creates a new PropertyChangedEventArgs on every call and passes the literal property
        ''' name given by each setter. A renamed property therefore also needs its string updated.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply payload for cancellation, inheriting the common receipt from ricevuta.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class annullamentoRicoveroResponse
        Inherits ricevuta
        
        ''' <summary>
        ''' Its type is ricevutaOkAnnullamento, but the element name comes from the property name
        ''' ricevutaOkAnnullamentoRicovero, because XmlElementAttribute sets no ElementName.
        ''' </summary>
        Private ricevutaOkAnnullamentoRicoveroField As ricevutaOkAnnullamento
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property ricevutaOkAnnullamentoRicovero() As ricevutaOkAnnullamento
            Get
                Return Me.ricevutaOkAnnullamentoRicoveroField
            End Get
            Set
                Me.ricevutaOkAnnullamentoRicoveroField = value
                Me.RaisePropertyChanged("ricevutaOkAnnullamentoRicovero")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply payload for the ristampa call. It adds one receipt element to what ricevuta provides.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class ristampaMalattiaResponse
        Inherits ricevuta
        
        ''' <summary>
        ''' Backing field for the ristampa receipt. It is Nothing until a reply containing that
        ''' element is deserialized.
        ''' </summary>
        Private ricevutaOkRistampaMalattiaField As ricevutaOkRistampaMalattia
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property ricevutaOkRistampaMalattia() As ricevutaOkRistampaMalattia
            Get
                Return Me.ricevutaOkRistampaMalattiaField
            End Get
            Set
                Me.ricevutaOkRistampaMalattiaField = value
                Me.RaisePropertyChanged("ricevutaOkRistampaMalattia")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Payload for a ristampa. It has the same shape as the cancellation request, except that its
    ''' first element is named medico instead of operatore.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class ristampaMalattiaRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The redattore type appears under a different element name here. The wire name follows
        ''' the property name, so renaming this property changes the message.
        ''' </summary>
        Private medicoField As redattore
        
        Private lavoratoreField As lavoratore
        
        Private idCertificatoField As String
        
        ''' <summary>
        ''' First element. The service expects medico here, not operatore.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property medico() As redattore
            Get
                Return Me.medicoField
            End Get
            Set
                Me.medicoField = value
                Me.RaisePropertyChanged("medico")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property lavoratore() As lavoratore
            Get
                Return Me.lavoratoreField
            End Get
            Set
                Me.lavoratoreField = value
                Me.RaisePropertyChanged("lavoratore")
            End Set
        End Property
        
        ''' <summary>
        ''' Certificate identifier sent as plain text with Order 2, after lavoratore.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property idCertificato() As String
            Get
                Return Me.idCertificatoField
            End Get
            Set
                Me.idCertificatoField = value
                Me.RaisePropertyChanged("idCertificato")
            End Set
        End Property
        
        ''' <summary>
        ''' Lets UI bindings track edits to the ristampa payload.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Payload for sending a dimissione, with six unqualified children in Order 0 to 5: medico,
    ''' lavoratore, idInizioRicovero, residenza, reperibilita and dimissione.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class invioDimissioneRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private medicoField As redattore
        
        Private lavoratoreField As lavoratore
        
        ''' <summary>
        ''' A plain string that the service uses to link this dimissione to an earlier ricovero.
        ''' Nothing here checks its format.
        ''' </summary>
        Private idInizioRicoveroField As String
        
        Private residenzaField As indirizzo
        
        Private reperibilitaField As reperibilita
        
        Private dimissioneField As dimissione
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property medico() As redattore
            Get
                Return Me.medicoField
            End Get
            Set
                Me.medicoField = value
                Me.RaisePropertyChanged("medico")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property lavoratore() As lavoratore
            Get
                Return Me.lavoratoreField
            End Get
            Set
                Me.lavoratoreField = value
                Me.RaisePropertyChanged("lavoratore")
            End Set
        End Property
        
        ''' <summary>
        ''' Third element, placed between lavoratore and residenza. Reordering these members does
        ''' not change the wire sequence; only the Order values do.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property idInizioRicovero() As String
            Get
                Return Me.idInizioRicoveroField
            End Get
            Set
                Me.idInizioRicoveroField = value
                Me.RaisePropertyChanged("idInizioRicovero")
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same indirizzo type as the residenza in invioRicoveroRequest.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property residenza() As indirizzo
            Get
                Return Me.residenzaField
            End Get
            Set
                Me.residenzaField = value
                Me.RaisePropertyChanged("residenza")
            End Set
        End Property
        
        ''' <summary>
        ''' Fifth element, typed reperibilita.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property reperibilita() As reperibilita
            Get
                Return Me.reperibilitaField
            End Get
            Set
                Me.reperibilitaField = value
                Me.RaisePropertyChanged("reperibilita")
            End Set
        End Property
        
        ''' <summary>
        ''' Last element, holding the dimissione details.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property dimissione() As dimissione
            Get
                Return Me.dimissioneField
            End Get
            Set
                Me.dimissioneField = value
                Me.RaisePropertyChanged("dimissione")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by all six setters.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply payload for the dimissione-sending call, inheriting the common receipt members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class invioDimissioneResponse
        Inherits ricevuta
        
        ''' <summary>
        ''' Dimissione receipt content. It is Nothing when the reply carries no such element.
        ''' </summary>
        Private ricevutaOkInvioDimissioneField As ricevutaOkInvioDimissione
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property ricevutaOkInvioDimissione() As ricevutaOkInvioDimissione
            Get
                Return Me.ricevutaOkInvioDimissioneField
            End Get
            Set
                Me.ricevutaOkInvioDimissioneField = value
                Me.RaisePropertyChanged("ricevutaOkInvioDimissione")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Payload for a rettifica of a dimissione. It sends medico, lavoratore, idCertificato and
    ''' dataFine in that order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class rettificaDimissioneRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private medicoField As redattore
        
        Private lavoratoreField As lavoratore
        
        Private idCertificatoField As String
        
        ''' <summary>
        ''' The date is held as a String, not a DateTime, so XmlSerializer writes the text exactly
        ''' as given and the caller must produce the format the service expects.
        ''' </summary>
        Private dataFineField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property medico() As redattore
            Get
                Return Me.medicoField
            End Get
            Set
                Me.medicoField = value
                Me.RaisePropertyChanged("medico")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property lavoratore() As lavoratore
            Get
                Return Me.lavoratoreField
            End Get
            Set
                Me.lavoratoreField = value
                Me.RaisePropertyChanged("lavoratore")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property idCertificato() As String
            Get
                Return Me.idCertificatoField
            End Get
            Set
                Me.idCertificatoField = value
                Me.RaisePropertyChanged("idCertificato")
            End Set
        End Property
        
        ''' <summary>
        ''' Final element. Assigning Nothing leaves the date out of the message.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property dataFine() As String
            Get
                Return Me.dataFineField
            End Get
            Set
                Me.dataFineField = value
                Me.RaisePropertyChanged("dataFine")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised on every assignment to the four properties.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply payload for the rettifica call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class rettificaDimissioneResponse
        Inherits ricevuta
        
        ''' <summary>
        ''' Rettifica receipt content, serialized after the members inherited from ricevuta.
        ''' </summary>
        Private ricevutaOkRettificaDimissioneField As ricevutaOkRettificaDimissione
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property ricevutaOkRettificaDimissione() As ricevutaOkRettificaDimissione
            Get
                Return Me.ricevutaOkRettificaDimissioneField
            End Get
            Set
                Me.ricevutaOkRettificaDimissioneField = value
                Me.RaisePropertyChanged("ricevutaOkRettificaDimissione")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Payload for a lavoratore query. It carries only the medico and lavoratore elements, in that
    ''' order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class interrogazioneLavoratoreRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private medicoField As redattore
        
        Private lavoratoreField As lavoratore
        
        ''' <summary>
        ''' Order 0 element naming the redattore who makes the query.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property medico() As redattore
            Get
                Return Me.medicoField
            End Get
            Set
                Me.medicoField = value
                Me.RaisePropertyChanged("medico")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 element identifying the worker being queried.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property lavoratore() As lavoratore
            Get
                Return Me.lavoratoreField
            End Get
            Set
                Me.lavoratoreField = value
                Me.RaisePropertyChanged("lavoratore")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same notification pattern as the other request payloads: it passes the literal property
        ''' name and silently does nothing when there are no subscribers.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply payload for the lavoratore query, adding one receipt element on top of ricevuta.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class interrogazioneLavoratoreResponse
        Inherits ricevuta
        
        ''' <summary>
        ''' Query result content. Read it after the call. It is Nothing if the reply lacks the
        ''' element.
        ''' </summary>
        Private ricevutaOkInterrogazioneLavoratoreField As ricevutaOkInterrogazioneLavoratore
        
        ''' <summary>
        ''' Order 0 among this class's own members. It is written after anything inherited from
        ''' ricevuta.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property ricevutaOkInterrogazioneLavoratore() As ricevutaOkInterrogazioneLavoratore
            Get
                Return Me.ricevutaOkInterrogazioneLavoratoreField
            End Get
            Set
                ' The value is stored first and then the inherited RaisePropertyChanged is called,
                ' so handlers see the updated receipt.
                Me.ricevutaOkInterrogazioneLavoratoreField = value
                Me.RaisePropertyChanged("ricevutaOkInterrogazioneLavoratore")
            End Set
        End Property
    End Class
End Namespace
