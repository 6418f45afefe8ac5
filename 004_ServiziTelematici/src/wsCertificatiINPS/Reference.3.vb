' Defines the XML payloads and SOAP message wrappers for four operations on malattia certificates:
' invio, rettifica, annullamento and ricerca. The rettifica, annullamento and ricerca request
' payloads each carry a medico of type redattore and a lavoratore identified by codiceFiscale,
' plus either a certificate id or a date range. Each response payload shown inherits from
' ricevuta, so it exposes the shared varie, info and errore arrays alongside its own ricevutaOk
' member. Classes marked with MessageContractAttribute each hold exactly one payload, and that
' payload is what travels in the SOAP body. Every payload setter stores the value first and then
' raises PropertyChanged with the property's name.
Imports System
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace wsCertificatiINPS
    
    ''' <summary>
    ''' Base for the invio, rettifica, annullamento and ricerca response payloads; being MustInherit
    ''' it is never created on its own, so the serializer always builds one of the concrete response
    ''' subclasses. The subclasses declare no event or raise method of their own and go through this
    ''' class's Protected RaisePropertyChanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0")>  _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public MustInherit Class ricevuta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Stays Nothing until the setter runs, and the setter only runs when a value is assigned
        ''' in code or the wrapper element is read, so readers must handle a Nothing array as well
        ''' as an empty one.
        ''' </summary>
        Private ricevutaVarieField() As varie
        
        ''' <summary>
        ''' Backing array for ricevutaInfo; the same Nothing-versus-empty rule applies.
        ''' </summary>
        Private ricevutaInfoField() As info
        
        ''' <summary>
        ''' Backing array for ricevutaNonOk; the same Nothing-versus-empty rule applies.
        ''' </summary>
        Private ricevutaNonOkField() As errore
        
        ''' <summary>
        ''' Read and written as a wrapper element named ricevutaVarie whose children are named info,
        ''' not varie, because XmlArrayItemAttribute overrides the item name. Order 0 puts this
        ''' wrapper first among the base class's elements. IsNullable False means a Nothing entry in
        ''' the array is left out rather than written as a nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0),  _
         System.Xml.Serialization.XmlArrayItemAttribute("info", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property ricevutaVarie() As varie()
            Get
                Return Me.ricevutaVarieField
            End Get
            Set
                ' The field is assigned before the event is raised, so a handler that reads the
                ' property back sees the new array.
                Me.ricevutaVarieField = value
                ' Raised on every assignment, even when the same array is set again, so listeners
                ' must tolerate repeated notifications.
                Me.RaisePropertyChanged("ricevutaVarie")
            End Set
        End Property
        
        ''' <summary>
        ''' No item name is given, so each child takes the type name and is also called info. This
        ''' does not clash with ricevutaVarie's children because each set sits inside its own
        ''' wrapper element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property ricevutaInfo() As info()
            Get
                Return Me.ricevutaInfoField
            End Get
            Set
                Me.ricevutaInfoField = value
                Me.RaisePropertyChanged("ricevutaInfo")
            End Set
        End Property
        
        ''' <summary>
        ''' Child elements default to the type name errore. Order 2 makes this wrapper the last of
        ''' the three shared arrays.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property ricevutaNonOk() As errore()
            Get
                Return Me.ricevutaNonOkField
            End Get
            Set
                Me.ricevutaNonOkField = value
                Me.RaisePropertyChanged("ricevutaNonOk")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared only here in the hierarchy, so handlers subscribed to a response object receive
        ''' changes to both the inherited arrays and the subclass's own member.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' VB's RaiseEvent does nothing when no handler is attached, so setters called by the
        ''' deserializer run without listeners. The name passed in must match the property exactly
        ''' for bindings to react, so renaming a property means updating its string literal too.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Identifies the lavoratore by a single codiceFiscale string, which is written as given with
    ''' no checking or trimming here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class lavoratore
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codiceFiscaleField As String
        
        ''' <summary>
        ''' A Nothing codiceFiscale is omitted from the XML instead of being sent as an empty
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property codiceFiscale() As String
            Get
                Return Me.codiceFiscaleField
            End Get
            Set
                Me.codiceFiscaleField = value
                Me.RaisePropertyChanged("codiceFiscale")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Describes one info entry of a response. Each of its three DateTime members is paired with a
    ''' Boolean ...Specified flag, the XmlSerializer convention for optional value-type elements. A
    ''' date is written only while its flag is True, and on reading the flag becomes True only if
    ''' that element was present.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class info
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codiceField As String
        
        ''' <summary>
        ''' Defaults to DateTime.MinValue when the element is absent, so the value is meaningful
        ''' only while dataInserimentoFieldSpecified is True.
        ''' </summary>
        Private dataInserimentoField As System.DateTime
        
        ''' <summary>
        ''' Paired with dataInserimentoField through the dataInserimentoSpecified property; it is
        ''' not written as an element itself.
        ''' </summary>
        Private dataInserimentoFieldSpecified As Boolean
        
        Private info1Field As String
        
        Private dataInizioValField As System.DateTime
        
        Private dataInizioValFieldSpecified As Boolean
        
        Private dataFineValField As System.DateTime
        
        Private dataFineValFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property codice() As String
            Get
                Return Me.codiceField
            End Get
            Set
                Me.codiceField = value
                Me.RaisePropertyChanged("codice")
            End Set
        End Property
        
        ''' <summary>
        ''' Setting the date does not set the flag. A caller that assigns a date but leaves
        ''' dataInserimentoSpecified False gets XML without a dataInserimento element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property dataInserimento() As Date
            Get
                Return Me.dataInserimentoField
            End Get
            Set
                Me.dataInserimentoField = value
                Me.RaisePropertyChanged("dataInserimento")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag out of the XML. The serializer links it to dataInserimento
        ''' purely by the "Specified" suffix on the name, so renaming either property breaks the
        ''' pairing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dataInserimentoSpecified() As Boolean
            Get
                Return Me.dataInserimentoFieldSpecified
            End Get
            Set
                Me.dataInserimentoFieldSpecified = value
                Me.RaisePropertyChanged("dataInserimentoSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' In code the member is called info1, but the attribute maps it to an element named info.
        ''' The XML is therefore unaffected by the property name, while the name does not collide
        ''' with the enclosing class info.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("info", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property info1() As String
            Get
                Return Me.info1Field
            End Get
            Set
                Me.info1Field = value
                Me.RaisePropertyChanged("info1")
            End Set
        End Property
        
        ''' <summary>
        ''' Follows the same optional-date pattern at Order 3. Example: with codice and info1 set,
        ''' and only dataFineValSpecified True among the three flags, the output is codice, info,
        ''' dataFineVal, in that order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property dataInizioVal() As Date
            Get
                Return Me.dataInizioValField
            End Get
            Set
                Me.dataInizioValField = value
                Me.RaisePropertyChanged("dataInizioVal")
            End Set
        End Property
        
        ''' <summary>
        ''' Must be True for dataInizioVal to be written; after reading, False means the element was
        ''' missing and dataInizioVal holds the default date.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dataInizioValSpecified() As Boolean
            Get
                Return Me.dataInizioValFieldSpecified
            End Get
            Set
                Me.dataInizioValFieldSpecified = value
                Me.RaisePropertyChanged("dataInizioValSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' The last element of info at Order 4; it is written only when dataFineValSpecified is
        ''' True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property dataFineVal() As Date
            Get
                Return Me.dataFineValField
            End Get
            Set
                Me.dataFineValField = value
                Me.RaisePropertyChanged("dataFineVal")
            End Set
        End Property
        
        ''' <summary>
        ''' Governs dataFineVal exactly as the other two flags govern their dates.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dataFineValSpecified() As Boolean
            Get
                Return Me.dataFineValFieldSpecified
            End Get
            Set
                Me.dataFineValFieldSpecified = value
                Me.RaisePropertyChanged("dataFineValSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each setter in this class, the ...Specified flags included, routes through here with its
        ''' own property name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A chiave/valore pair of strings. Inside a ricevuta these items appear under the
    ''' ricevutaVarie wrapper as elements named info.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class varie
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private chiaveField As String
        
        Private valoreField As String
        
        ''' <summary>
        ''' Order 0 puts chiave before valore; either one left Nothing is omitted from the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property chiave() As String
            Get
                Return Me.chiaveField
            End Get
            Set
                Me.chiaveField = value
                Me.RaisePropertyChanged("chiave")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property valore() As String
            Get
                Return Me.valoreField
            End Get
            Set
                Me.valoreField = value
                Me.RaisePropertyChanged("valore")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' AnonymousType True means this class has no named schema type and is the inline content of
    ''' its element. It adds one ricevutaOkInvioMalattia member to the three arrays inherited from
    ''' ricevuta.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class invioMalattiaResponse
        Inherits ricevuta
        
        Private ricevutaOkInvioMalattiaField As ricevutaOkInvioMalattia
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property ricevutaOkInvioMalattia() As ricevutaOkInvioMalattia
            Get
                Return Me.ricevutaOkInvioMalattiaField
            End Get
            Set
                ' Uses the RaisePropertyChanged inherited from ricevuta, so the notification comes
                ' through the base class's PropertyChanged event.
                Me.ricevutaOkInvioMalattiaField = value
                Me.RaisePropertyChanged("ricevutaOkInvioMalattia")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' SOAP message for the invio request. IsWrapped False places the single body member directly
    ''' in the SOAP body, with no extra wrapper element around it, as an element named after the
    ''' field in the service namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InviaMalattiaRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public invioMalattiaRequest As ServiziTelematici.wsCertificatiINPS.invioMalattiaRequest
        
        ''' <summary>
        ''' The empty constructor lets the message be created first and then filled, leaving
        ''' invioMalattiaRequest Nothing until it is assigned.
        ''' </summary>
        Public Sub New()
        End Sub
        
        ''' <summary>
        ''' Takes the payload in one step; the object passed in is stored as given, not copied.
        ''' </summary>
        Public Sub New(ByVal invioMalattiaRequest As ServiziTelematici.wsCertificatiINPS.invioMalattiaRequest)
            MyBase.New
            Me.invioMalattiaRequest = invioMalattiaRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' SOAP message for the invio response. The single invioMalattiaResponse field gives access to
    ''' both ricevutaOkInvioMalattia and the inherited ricevuta arrays.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InviaMalattiaResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public invioMalattiaResponse As ServiziTelematici.wsCertificatiINPS.invioMalattiaResponse
        
        Public Sub New()
        End Sub
        
        ''' <summary>
        ''' Stores the payload as passed; a Nothing argument leaves the message with no body
        ''' content.
        ''' </summary>
        Public Sub New(ByVal invioMalattiaResponse As ServiziTelematici.wsCertificatiINPS.invioMalattiaResponse)
            MyBase.New
            Me.invioMalattiaResponse = invioMalattiaResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Payload for a rettifica. Elements are written in the order medico, lavoratore,
    ''' idCertificato, dataFine, and any member left Nothing is omitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class rettificaMalattiaRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private medicoField As redattore
        
        Private lavoratoreField As lavoratore
        
        Private idCertificatoField As String
        
        ''' <summary>
        ''' Held as a String, not a DateTime, so it needs no Specified flag: Nothing omits the
        ''' element, and any other value is written exactly as set with no date formatting applied.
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
        
        ''' <summary>
        ''' Carries the id of the certificate being changed as plain text; no format is checked
        ''' here.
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
        ''' Example: with only medico, lavoratore and idCertificato set, the request holds three
        ''' elements and no dataFine.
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Response payload for a rettifica. Besides the inherited ricevuta arrays it carries a single
    ''' ricevutaOkRettificaMalattia member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class rettificaMalattiaResponse
        Inherits ricevuta
        
        Private ricevutaOkRettificaMalattiaField As ricevutaOkRettificaMalattia
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property ricevutaOkRettificaMalattia() As ricevutaOkRettificaMalattia
            Get
                Return Me.ricevutaOkRettificaMalattiaField
            End Get
            Set
                Me.ricevutaOkRettificaMalattiaField = value
                Me.RaisePropertyChanged("ricevutaOkRettificaMalattia")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' VB identifiers are case-insensitive, so a class named RettificaMalattiaRequest would be the
    ''' same name as rettificaMalattiaRequest; the trailing 1 keeps the two distinct. IsWrapped
    ''' False puts the payload straight into the SOAP body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RettificaMalattiaRequest1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public rettificaMalattiaRequest As ServiziTelematici.wsCertificatiINPS.rettificaMalattiaRequest
        
        ''' <summary>
        ''' Leaves rettificaMalattiaRequest Nothing so the message can be filled afterwards.
        ''' </summary>
        Public Sub New()
        End Sub
        
        Public Sub New(ByVal rettificaMalattiaRequest As ServiziTelematici.wsCertificatiINPS.rettificaMalattiaRequest)
            MyBase.New
            Me.rettificaMalattiaRequest = rettificaMalattiaRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' SOAP message for the rettifica response; the same trailing-1 naming keeps it distinct from
    ''' the rettificaMalattiaResponse payload class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RettificaMalattiaResponse1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public rettificaMalattiaResponse As ServiziTelematici.wsCertificatiINPS.rettificaMalattiaResponse
        
        Public Sub New()
        End Sub
        
        ''' <summary>
        ''' Stores the given payload reference in the single body member.
        ''' </summary>
        Public Sub New(ByVal rettificaMalattiaResponse As ServiziTelematici.wsCertificatiINPS.rettificaMalattiaResponse)
            MyBase.New
            Me.rettificaMalattiaResponse = rettificaMalattiaResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Payload for an annullamento: the same medico, lavoratore and idCertificato members as the
    ''' rettifica payload, without dataFine. Members left Nothing are omitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class annullamentoMalattiaRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private medicoField As redattore
        
        Private lavoratoreField As lavoratore
        
        Private idCertificatoField As String
        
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
        ''' The certificate to cancel is identified only by this string, together with the
        ''' lavoratore and medico above it.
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Response payload for an annullamento, holding the inherited ricevuta arrays plus one
    ''' ricevutaOkAnnullamento value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class annullamentoMalattiaResponse
        Inherits ricevuta
        
        Private ricevutaOkAnnullamentoMalattiaField As ricevutaOkAnnullamento
        
        ''' <summary>
        ''' The element is named ricevutaOkAnnullamentoMalattia after the property, while its type
        ''' is ricevutaOkAnnullamento, so the XML element name and the type name differ.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property ricevutaOkAnnullamentoMalattia() As ricevutaOkAnnullamento
            Get
                Return Me.ricevutaOkAnnullamentoMalattiaField
            End Get
            Set
                Me.ricevutaOkAnnullamentoMalattiaField = value
                Me.RaisePropertyChanged("ricevutaOkAnnullamentoMalattia")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' SOAP message for the annullamento request; its name differs from annullamentoMalattiaRequest
    ''' by more than case, so no suffix is needed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AnnullaMalattiaRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public annullamentoMalattiaRequest As ServiziTelematici.wsCertificatiINPS.annullamentoMalattiaRequest
        
        Public Sub New()
        End Sub
        
        ''' <summary>
        ''' Stores the payload reference in the single body member.
        ''' </summary>
        Public Sub New(ByVal annullamentoMalattiaRequest As ServiziTelematici.wsCertificatiINPS.annullamentoMalattiaRequest)
            MyBase.New
            Me.annullamentoMalattiaRequest = annullamentoMalattiaRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' SOAP message for the annullamento response; its only body member is the
    ''' annullamentoMalattiaResponse payload.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class AnnullaMalattiaResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public annullamentoMalattiaResponse As ServiziTelematici.wsCertificatiINPS.annullamentoMalattiaResponse
        
        Public Sub New()
        End Sub
        
        ''' <summary>
        ''' Stores the payload reference in the single body member.
        ''' </summary>
        Public Sub New(ByVal annullamentoMalattiaResponse As ServiziTelematici.wsCertificatiINPS.annullamentoMalattiaResponse)
            MyBase.New
            Me.annullamentoMalattiaResponse = annullamentoMalattiaResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Payload for a ricerca. The range bounds dataInizioRicerca and dataFineRicerca are plain
    ''' strings written verbatim, after medico and lavoratore.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class ricercaMalattiaRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private medicoField As redattore
        
        Private lavoratoreField As lavoratore
        
        Private dataInizioRicercaField As String
        
        Private dataFineRicercaField As String
        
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
        ''' Example: with only dataInizioRicerca set among the two bounds, the XML holds medico,
        ''' lavoratore and dataInizioRicerca, and no dataFineRicerca element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property dataInizioRicerca() As String
            Get
                Return Me.dataInizioRicercaField
            End Get
            Set
                Me.dataInizioRicercaField = value
                Me.RaisePropertyChanged("dataInizioRicerca")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 3 makes this the last element of the request; Nothing leaves it out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property dataFineRicerca() As String
            Get
                Return Me.dataFineRicercaField
            End Get
            Set
                Me.dataFineRicercaField = value
                Me.RaisePropertyChanged("dataFineRicerca")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Response payload for a ricerca. Its result is a list of certificates rather than a single
    ''' value, on top of the inherited ricevuta arrays.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class ricercaMalattiaResponse
        Inherits ricevuta
        
        ''' <summary>
        ''' Stays Nothing when the ricevutaOkRicercaMalattia wrapper is absent from the response, so
        ''' check for Nothing before taking Length or looping.
        ''' </summary>
        Private ricevutaOkRicercaMalattiaField() As ricevutaOkRicercaMalattiaDatiCertificato
        
        ''' <summary>
        ''' Example: a response whose ricevutaOkRicercaMalattia wrapper holds two datiCertificato
        ''' children yields an array of length 2, one ricevutaOkRicercaMalattiaDatiCertificato per
        ''' child, in document order.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0),  _
         System.Xml.Serialization.XmlArrayItemAttribute("datiCertificato", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property ricevutaOkRicercaMalattia() As ricevutaOkRicercaMalattiaDatiCertificato()
            Get
                Return Me.ricevutaOkRicercaMalattiaField
            End Get
            Set
                Me.ricevutaOkRicercaMalattiaField = value
                Me.RaisePropertyChanged("ricevutaOkRicercaMalattia")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One datiCertificato entry of a ricerca result, holding the idCertificato, dataRicezione,
    ''' annullato and a malattiaRidotta summary, in that element order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class ricevutaOkRicercaMalattiaDatiCertificato
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private idCertificatoField As String
        
        ''' <summary>
        ''' Has no Specified companion, so it is always written and, if the element is missing when
        ''' reading, stays at DateTime.MinValue.
        ''' </summary>
        Private dataRicezioneField As System.DateTime
        
        Private annullatoField As String
        
        Private malattiaField As malattiaRidotta
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property idCertificato() As String
            Get
                Return Me.idCertificatoField
            End Get
            Set
                Me.idCertificatoField = value
                Me.RaisePropertyChanged("idCertificato")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property dataRicezione() As Date
            Get
                Return Me.dataRicezioneField
            End Get
            Set
                Me.dataRicezioneField = value
                Me.RaisePropertyChanged("dataRicezione")
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as a String, so whatever text the service sends is passed through unchanged; any
        ''' comparison is up to the caller.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property annullato() As String
            Get
                Return Me.annullatoField
            End Get
            Set
                Me.annullatoField = value
                Me.RaisePropertyChanged("annullato")
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing malattia is omitted when writing and stays Nothing after reading if the
        ''' element is absent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property malattia() As malattiaRidotta
            Get
                Return Me.malattiaField
            End Get
            Set
                Me.malattiaField = value
                Me.RaisePropertyChanged("malattia")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' SOAP message for the ricerca request. The trailing 1 keeps it distinct from
    ''' ricercaMalattiaRequest under VB's case-insensitive names, and IsWrapped False puts the
    ''' payload directly in the SOAP body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RicercaMalattiaRequest1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cert.sanita.finanze.it/", Order:=0)>  _
        Public ricercaMalattiaRequest As ServiziTelematici.wsCertificatiINPS.ricercaMalattiaRequest
        
        ''' <summary>
        ''' Leaves ricercaMalattiaRequest Nothing so the message can be built first and the payload
        ''' assigned later.
        ''' </summary>
        Public Sub New()
        End Sub
        
        ''' <summary>
        ''' Stores the given ricerca payload as the single body member, without copying it.
        ''' </summary>
        Public Sub New(ByVal ricercaMalattiaRequest As ServiziTelematici.wsCertificatiINPS.ricercaMalattiaRequest)
            MyBase.New
            Me.ricercaMalattiaRequest = ricercaMalattiaRequest
        End Sub
    End Class
    
End Namespace
