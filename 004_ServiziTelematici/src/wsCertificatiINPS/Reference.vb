Option Strict On
Option Explicit On


Namespace wsCertificatiINPS
    
    ''' <summary>
    ''' Body of the certificate submission. Elements are written as medico, lavoratore, residenza,
    ''' reperibilita, malattia, in that order. AnonymousType means the schema declares this type
    ''' inline in its element, so no type name of its own appears for it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class invioMalattiaRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Starts as Nothing on a new instance, so the medico element is absent from the output
        ''' until a redattore object is assigned through the property.
        ''' </summary>
        Private medicoField As redattore
        
        ''' <summary>
        ''' Typed lavoratore, not anagrafica. The receipt class stores its worker under the same
        ''' element name but in a different type, so values cannot be moved between the two by plain
        ''' assignment.
        ''' </summary>
        Private lavoratoreField As lavoratore
        
        ''' <summary>
        ''' Holds a reference to the caller's indirizzo object, not a copy. If the same instance is
        ''' also placed inside reperibilita, both elements carry whatever that one object holds at
        ''' the moment of serialization.
        ''' </summary>
        Private residenzaField As indirizzo
        
        ''' <summary>
        ''' Points to a reperibilita that nests its own indirizzo, so this member serializes two
        ''' levels deep.
        ''' </summary>
        Private reperibilitaField As reperibilita
        
        ''' <summary>
        ''' Together with the other four fields and the PropertyChanged handler list, this is the
        ''' only state the class keeps.
        ''' </summary>
        Private malattiaField As malattia
        
        ''' <summary>
        ''' Order sets the element sequence on the wire. XmlSerializer requires an Order on every
        ''' element member once any member has one, so a new property needs one too. Form
        ''' Unqualified writes child elements with no namespace. No ElementName is given, so the
        ''' property name is the element name and renaming it changes the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property medico() As redattore
            Get
                ' Returns the stored reference itself. Editing the returned redattore changes this
                ' request directly, but those edits raise PropertyChanged on the redattore, never
                ' on the request.
                Return Me.medicoField
            End Get
            Set
                ' The event fires on every assignment, even when the value does not change. The
                ' string passed must match the property name exactly, or listeners bound by name
                ' miss the change.
                Me.medicoField = value
                ' The field is written before the event is raised, so a handler that reads medico
                ' sees the new value. If a handler throws, the exception reaches the code that
                ' assigned the property, and the field already holds the new value.
                Me.RaisePropertyChanged("medico")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 places lavoratore right after medico. For example, if only medico and malattia
        ''' are set, the output holds medico and then malattia. Orders 1 to 3 belong to members that
        ''' are Nothing, so they are skipped and not written as empty elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property lavoratore() As lavoratore
            Get
                ' The getter does no lazy creation. Reading an unset member gives Nothing, and a
                ' member access chained on that result fails with a NullReferenceException.
                Return Me.lavoratoreField
            End Get
            Set
                ' The setter does no check. Assigning Nothing is allowed and removes the element
                ' from the next serialization.
                Me.lavoratoreField = value
                Me.RaisePropertyChanged("lavoratore")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 2 is this element's place within this parent only. The receipt type writes its own
        ''' residenza at Order 3 because more elements come before it there.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property residenza() As indirizzo
            Get
                Return Me.residenzaField
            End Get
            Set
                ' Assigning a new residenza replaces the whole address object. Handlers attached
                ' to the old indirizzo instance keep watching an object that this request no
                ' longer serializes.
                Me.residenzaField = value
                Me.RaisePropertyChanged("residenza")
            End Set
        End Property
        
        ''' <summary>
        ''' Reachable address sits at Order 3, after residenza. The same two types also appear in
        ''' the correction receipt, so a change to either type affects both messages.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property reperibilita() As reperibilita
            Get
                Return Me.reperibilitaField
            End Get
            Set
                ' The reperibilita object keeps its own nested indirizzo. This assignment raises
                ' PropertyChanged only for reperibilita, and not for the address inside it.
                Me.reperibilitaField = value
                Me.RaisePropertyChanged("reperibilita")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 4 makes malattia the final element. A member added after it needs Order 5 or
        ''' higher to keep the existing sequence intact.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property malattia() As malattia
            Get
                Return Me.malattiaField
            End Get
            Set
                Me.malattiaField = value
                ' The literal matches the property name here, as in every setter in this file.
                ' Nothing ties the two together, so renaming a property means changing this string
                ' by hand.
                Me.RaisePropertyChanged("malattia")
            End Set
        End Property
        
        ''' <summary>
        ''' Each class in this file declares its own event and helper, with no shared base. A
        ''' listener on the request hears only its five members, not changes made inside the nested
        ''' objects.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so setters work on instances that
        ''' nothing listens to.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers run synchronously on the thread doing the assignment. When XmlSerializer
            ' reads a reply, it creates a fresh instance and calls the setters. Those events fire
            ' before any code can attach a handler, so they go unobserved.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Author of the certificate. Elements follow the order codiceFiscale, pincode, codiceRegione,
    ''' codiceAsl, codiceStruttura. The type is declared in the service namespace, but its children
    ''' are written unqualified like all the others here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class redattore
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' All five members are Strings. Whatever text is assigned goes out as element content,
        ''' with only standard XML escaping and no length or format check.
        ''' </summary>
        Private codiceFiscaleField As String
        
        Private pincodeField As String
        
        Private codiceRegioneField As String
        
        Private codiceAslField As String
        
        Private codiceStrutturaField As String
        
        ''' <summary>
        ''' codiceFiscale also appears in anagrafica. Here it sits inside medico, so the two
        ''' elements of the same name never collide.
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
        
        ''' <summary>
        ''' At Order 1, a Nothing here drops only this element. codiceFiscale and the three later
        ''' members are still written in their own order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property pincode() As String
            Get
                Return Me.pincodeField
            End Get
            Set
                Me.pincodeField = value
                Me.RaisePropertyChanged("pincode")
            End Set
        End Property
        
        ''' <summary>
        ''' codiceRegione, codiceAsl and codiceStruttura are independent strings. This class does
        ''' not check that they fit together.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property codiceRegione() As String
            Get
                Return Me.codiceRegioneField
            End Get
            Set
                Me.codiceRegioneField = value
                Me.RaisePropertyChanged("codiceRegione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property codiceAsl() As String
            Get
                Return Me.codiceAslField
            End Get
            Set
                Me.codiceAslField = value
                Me.RaisePropertyChanged("codiceAsl")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property codiceStruttura() As String
            Get
                Return Me.codiceStrutturaField
            End Get
            Set
                Me.codiceStrutturaField = value
                Me.RaisePropertyChanged("codiceStruttura")
            End Set
        End Property
        
        ''' <summary>
        ''' This event is separate from the request's. Code bound to a request must also subscribe
        ''' to this redattore to see edits made through the medico property.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so only this class and classes derived from it can raise the event. Outside
        ''' code changes state and triggers notifications only through the setters.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds only cognome and nome, in that order. An element missing from the reply leaves its
    ''' property Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class ricevutaOkInterrogazioneLavoratore
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Code that builds a full name from cognome and nome must allow for either one being
        ''' Nothing, since each is filled independently from the reply.
        ''' </summary>
        Private cognomeField As String
        
        Private nomeField As String
        
        ''' <summary>
        ''' cognome also appears in anagrafica and reperibilita at different Order positions. Each
        ''' parent's Order is counted separately, so the numbers do not need to match across types.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property cognome() As String
            Get
                Return Me.cognomeField
            End Get
            Set
                Me.cognomeField = value
                Me.RaisePropertyChanged("cognome")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property nome() As String
            Get
                Return Me.nomeField
            End Get
            Set
                Me.nomeField = value
                Me.RaisePropertyChanged("nome")
            End Set
        End Property
        
        ''' <summary>
        ''' Like the other classes, this one owns its event. Nothing else in the file raises it for
        ''' this type.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Receipt for a discharge correction as it comes back from the service. Here lavoratore is an
    ''' anagrafica, while invioMalattiaRequest uses the lavoratore type under the same element name.
    ''' One cannot be assigned to the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class ricevutaOkRettificaDimissione
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A reply that omits dataRicezione leaves this field at Date.MinValue, the same value an
        ''' unset instance holds. A check against that value alone cannot tell an omitted element
        ''' from one that carried it.
        ''' </summary>
        Private dataRicezioneField As Date
        
        ''' <summary>
        ''' idCertificato is kept as a String, so the text comes back exactly as it appears in the
        ''' reply, including any leading zeros or letters.
        ''' </summary>
        Private idCertificatoField As String
        
        ''' <summary>
        ''' Declared as anagrafica rather than lavoratore. Code that moves worker data from a
        ''' request into this receipt, or the other way, has to copy the members one by one.
        ''' </summary>
        Private lavoratoreField As anagrafica
        
        ''' <summary>
        ''' Same indirizzo type as the request's residenza, but here it sits at Order 3, after
        ''' dataRicezione, idCertificato and lavoratore.
        ''' </summary>
        Private residenzaField As indirizzo
        
        Private reperibilitaField As reperibilita
        
        ''' <summary>
        ''' dimissione is the nested block that carries diagnosi. It comes last, at Order 5.
        ''' </summary>
        Private dimissioneField As dimissione
        
        ''' <summary>
        ''' This is the only Date member in these types. XmlSerializer reads and writes it as
        ''' xs:dateTime. As a value type it is never omitted: an unset instance serializes
        ''' Date.MinValue.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property dataRicezione() As Date
            Get
                Return Me.dataRicezioneField
            End Get
            Set
                Me.dataRicezioneField = value
                Me.RaisePropertyChanged("dataRicezione")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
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
        ''' The service returns the worker as anagrafica here, so the birth details arrive as
        ''' strings in the Order 0 to 6 sequence of that type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property lavoratore() As anagrafica
            Get
                Return Me.lavoratoreField
            End Get
            Set
                Me.lavoratoreField = value
                Me.RaisePropertyChanged("lavoratore")
            End Set
        End Property
        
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
        ''' Like the other classes, this receipt raises its own event only for its own six members.
        ''' Changes inside lavoratore, residenza, reperibilita or dimissione are raised on those
        ''' objects.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Personal data. dataNascita is a String, so no date conversion happens in either direction.
    ''' The text is passed through exactly as received or as set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class anagrafica
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The seven Strings are independent. codiceFiscale is not compared with cognome, nome,
        ''' sesso or the birth members anywhere in this class.
        ''' </summary>
        Private codiceFiscaleField As String
        
        Private cognomeField As String
        
        Private nomeField As String
        
        Private sessoField As String
        
        Private dataNascitaField As String
        
        Private comuneNascitaField As String
        
        Private provinciaNascitaField As String
        
        ''' <summary>
        ''' At Order 0, codiceFiscale opens the block, and the members then run to Order 6 with no
        ''' gaps.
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
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property cognome() As String
            Get
                Return Me.cognomeField
            End Get
            Set
                Me.cognomeField = value
                Me.RaisePropertyChanged("cognome")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property nome() As String
            Get
                Return Me.nomeField
            End Get
            Set
                Me.nomeField = value
                Me.RaisePropertyChanged("nome")
            End Set
        End Property
        
        ''' <summary>
        ''' sesso is free text. Any String, whatever its length, goes out unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property sesso() As String
            Get
                Return Me.sessoField
            End Get
            Set
                Me.sessoField = value
                Me.RaisePropertyChanged("sesso")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property dataNascita() As String
            Get
                Return Me.dataNascitaField
            End Get
            Set
                Me.dataNascitaField = value
                Me.RaisePropertyChanged("dataNascita")
            End Set
        End Property
        
        ''' <summary>
        ''' comuneNascita and provinciaNascita are separate elements at Orders 5 and 6. A Nothing in
        ''' one drops only that element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property comuneNascita() As String
            Get
                Return Me.comuneNascitaField
            End Get
            Set
                Me.comuneNascitaField = value
                Me.RaisePropertyChanged("comuneNascita")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property provinciaNascita() As String
            Get
                Return Me.provinciaNascitaField
            End Get
            Set
                Me.provinciaNascitaField = value
                Me.RaisePropertyChanged("provinciaNascita")
            End Set
        End Property
        
        ''' <summary>
        ''' This event is raised only by the seven setters above, each after its own field is
        ''' written.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Address type, used directly for residenza and nested inside reperibilita. Every part is a
    ''' String, so a cap such as 00100 keeps all five characters instead of becoming a number. A
    ''' member left Nothing is dropped from the XML rather than sent as an empty element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class indirizzo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' via is written first, at Order 0, and the six members of the address run from Order 0 to
        ''' 5 with no gaps.
        ''' </summary>
        Private viaField As String
        
        ''' <summary>
        ''' civico is a String of its own, so a value such as 12/A keeps its letter and slash
        ''' instead of being parsed.
        ''' </summary>
        Private civicoField As String
        
        Private capField As String
        
        Private codiceCatastaleField As String
        
        Private comuneField As String
        
        Private provinciaField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property via() As String
            Get
                Return Me.viaField
            End Get
            Set
                Me.viaField = value
                Me.RaisePropertyChanged("via")
            End Set
        End Property
        
        ''' <summary>
        ''' Like via, civico is dropped from the output when it is Nothing, while the other address
        ''' parts still go out in order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property civico() As String
            Get
                Return Me.civicoField
            End Get
            Set
                Me.civicoField = value
                Me.RaisePropertyChanged("civico")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property cap() As String
            Get
                Return Me.capField
            End Get
            Set
                Me.capField = value
                Me.RaisePropertyChanged("cap")
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as a String next to comune and provincia. Nothing here checks that the three
        ''' describe the same place.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property codiceCatastale() As String
            Get
                Return Me.codiceCatastaleField
            End Get
            Set
                Me.codiceCatastaleField = value
                Me.RaisePropertyChanged("codiceCatastale")
            End Set
        End Property
        
        ''' <summary>
        ''' comune comes right after codiceCatastale, at Order 4. A comune set without a provincia
        ''' produces an address whose last element is comune.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property comune() As String
            Get
                Return Me.comuneField
            End Get
            Set
                Me.comuneField = value
                Me.RaisePropertyChanged("comune")
            End Set
        End Property
        
        ''' <summary>
        ''' provincia is last, at Order 5. A member appended to this type needs Order 6 or higher.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property provincia() As String
            Get
                Return Me.provinciaField
            End Get
            Set
                Me.provinciaField = value
                Me.RaisePropertyChanged("provincia")
            End Set
        End Property
        
        ''' <summary>
        ''' Because reperibilita nests an indirizzo, a listener on reperibilita does not hear edits
        ''' to the address. It must subscribe to this object as well.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Reachable address: a surname followed by a nested indirizzo. If indirizzo is Nothing, the
    ''' whole nested element is omitted rather than sent empty.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class reperibilita
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' This cognome is its own String and is not taken from the worker data. Nothing here links
        ''' it to the name in lavoratore or anagrafica.
        ''' </summary>
        Private cognomeField As String
        
        Private indirizzoField As indirizzo
        
        ''' <summary>
        ''' cognome at Order 0 comes before the nested address, so a reperibilita with only a
        ''' cognome serializes as a single child element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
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
        ''' The property, its element and its type are all named indirizzo. Renaming the property
        ''' changes the element name in the XML, while the type stays indirizzo.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property indirizzo() As indirizzo
            Get
                Return Me.indirizzoField
            End Get
            Set
                ' Assigning the same indirizzo object that serves as residenza shares it. Later
                ' edits to that object then appear in both elements.
                Me.indirizzoField = value
                Me.RaisePropertyChanged("indirizzo")
            End Set
        End Property
        
        ''' <summary>
        ''' Own event, separate from the nested indirizzo's, as with every class in this file.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Hospital stay and discharge block, written in Order 0 to 9. The dates are Strings, so the
    ''' serializer applies no format and checks neither the content nor that dataRicovero comes
    ''' before dataDimissione. Whatever text the caller sets is sent as is.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Public Class dimissione
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' At Order 0, ruoloMedico is plain text like every code in this block, with no list of
        ''' allowed values behind it.
        ''' </summary>
        Private ruoloMedicoField As String
        
        Private dataRicoveroField As String
        
        Private dataDimissioneField As String
        
        Private dataFineField As String
        
        Private tipoCertificatoField As String
        
        Private tipoRicoveroField As String
        
        Private diagnosiField As diagnosi
        
        Private giornataLavorataField As String
        
        Private traumaField As String
        
        Private agevolazioniField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property ruoloMedico() As String
            Get
                Return Me.ruoloMedicoField
            End Get
            Set
                Me.ruoloMedicoField = value
                Me.RaisePropertyChanged("ruoloMedico")
            End Set
        End Property
        
        ''' <summary>
        ''' The text is written exactly as given. Two callers using different date layouts produce
        ''' different XML for the same day, and this class accepts both.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property dataRicovero() As String
            Get
                Return Me.dataRicoveroField
            End Get
            Set
                Me.dataRicoveroField = value
                Me.RaisePropertyChanged("dataRicovero")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property dataDimissione() As String
            Get
                Return Me.dataDimissioneField
            End Get
            Set
                Me.dataDimissioneField = value
                Me.RaisePropertyChanged("dataDimissione")
            End Set
        End Property
        
        ''' <summary>
        ''' dataFine is a third date-like String at Order 3. Nothing compares it with dataRicovero
        ''' or dataDimissione.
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
        ''' tipoCertificato and tipoRicovero sit at Orders 4 and 5, just before diagnosi.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property tipoCertificato() As String
            Get
                Return Me.tipoCertificatoField
            End Get
            Set
                Me.tipoCertificatoField = value
                Me.RaisePropertyChanged("tipoCertificato")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property tipoRicovero() As String
            Get
                Return Me.tipoRicoveroField
            End Get
            Set
                Me.tipoRicoveroField = value
                Me.RaisePropertyChanged("tipoRicovero")
            End Set
        End Property
        
        ''' <summary>
        ''' diagnosi is the one nested object in this block. When it is Nothing its element is left
        ''' out entirely, and the elements after it keep their own Order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property diagnosi() As diagnosi
            Get
                Return Me.diagnosiField
            End Get
            Set
                ' The setter stores the caller's diagnosi object by reference. Changes made to
                ' that object later still appear in the output when this block is serialized.
                Me.diagnosiField = value
                Me.RaisePropertyChanged("diagnosi")
            End Set
        End Property
        
        ''' <summary>
        ''' giornataLavorata, trauma and agevolazioni are plain strings. No allowed values are
        ''' enforced here, so an invalid code only shows up in the service's reply.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property giornataLavorata() As String
            Get
                Return Me.giornataLavorataField
            End Get
            Set
                Me.giornataLavorataField = value
                Me.RaisePropertyChanged("giornataLavorata")
            End Set
        End Property
        
        ''' <summary>
        ''' trauma at Order 8 follows giornataLavorata. Like it, a Nothing here removes only this
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
        Public Property trauma() As String
            Get
                Return Me.traumaField
            End Get
            Set
                Me.traumaField = value
                Me.RaisePropertyChanged("trauma")
            End Set
        End Property
        
        ''' <summary>
        ''' agevolazioni is last, at Order 9. A new member appended to this block needs Order 10 or
        ''' higher.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=9)>  _
        Public Property agevolazioni() As String
            Get
                Return Me.agevolazioniField
            End Get
            Set
                Me.agevolazioniField = value
                Me.RaisePropertyChanged("agevolazioni")
            End Set
        End Property
        
        ''' <summary>
        ''' A listener on the receipt does not hear changes made inside this block or its diagnosi.
        ''' Each of those objects raises its own event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Same synchronous pattern as the other helpers. A handler that throws here surfaces
            ' in the setter's caller, after the field has already changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
