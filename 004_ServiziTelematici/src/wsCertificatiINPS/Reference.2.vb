' Declares data classes that XmlSerializer reads from and writes to XML elements in one fixed XML
' namespace: several receipt classes, the detail records nested inside some of them, and an error
' record. Each class keeps its values in private fields and exposes them only through public
' read-write properties, which is the route the serializer takes both when filling an object from
' XML and when writing one out. Every setter stores the value first and then raises
' PropertyChanged with the property's own name, so a listener that reads the property inside its
' handler sees the new value. The Order arguments fix the sequence of child elements within each
' class, and the nested-record properties hold object references, so malattia carries a diagnosi
' and two receipt classes carry a malattia together with anagrafica, indirizzo and reperibilita
' values.
Option Strict On
Option Explicit On


Namespace wsCertificatiINPS
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Partial Public Class diagnosi
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Stays Nothing until a setter or the serializer assigns it; because the element has no
        ''' IsNullable setting, a Nothing value makes XmlSerializer leave the codiceDiagnosi element
        ''' out when writing rather than emit an empty or nil element.
        ''' </summary>
        Private codiceDiagnosiField As String
        
        ''' <summary>
        ''' Written second within a diagnosi element because its property carries Order 1. Once any
        ''' serialized member of a class has an Order, XmlSerializer requires an Order on all of
        ''' them, so a new property here needs one too.
        ''' </summary>
        Private noteDiagnosiField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property codiceDiagnosi() As String
            Get
                ' Returns the stored reference as it is, with no default substituted, so callers
                ' must handle Nothing when the element was absent from the received XML.
                Return Me.codiceDiagnosiField
            End Get
            Set
                ' The field is assigned before the notification below so that any handler reading
                ' codiceDiagnosi already gets the new value; swapping the two lines would hand
                ' listeners the old one.
                Me.codiceDiagnosiField = value
                ' The literal must match the property name exactly, since listeners use it to
                ' decide which property to refresh; renaming the property without changing this
                ' string silently stops updates for it.
                Me.RaisePropertyChanged("codiceDiagnosi")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property noteDiagnosi() As String
            Get
                Return Me.noteDiagnosiField
            End Get
            Set
                Me.noteDiagnosiField = value
                ' The event fires on every assignment, including one that repeats the current
                ' value, because the setter performs no equality check.
                Me.RaisePropertyChanged("noteDiagnosi")
            End Set
        End Property
        
        ''' <summary>
        ''' VB backs this event with a hidden delegate field named PropertyChangedEvent, which
        ''' RaisePropertyChanged reads directly instead of using RaiseEvent.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The only place the event is raised; being Protected, it can also be called from a
        ''' derived class to announce a change to one of these properties.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the delegate into a local first, so a handler removed on another thread
            ' between the test and the call cannot make the invocation hit Nothing.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' Comparison binds tighter than Not in VB, so this reads as Not (propertyChanged Is
            ' Nothing), meaning at least one handler is subscribed; with none, the call is
            ' skipped.
            If (Not (propertyChanged) Is Nothing) Then
                ' Passes Me as sender so one handler shared among several instances can tell which
                ' object changed, and wraps the property name in a new event-args object on each
                ' raise.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Partial Public Class ricevutaOkAnnullamento
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A Date is a value type, so it is never Nothing: if the element is missing during
        ''' deserialization the field keeps Date's default value, and on writing it is always
        ''' emitted, as an xs:dateTime value.
        ''' </summary>
        Private dataRicezioneField As Date
        
        ''' <summary>
        ''' Follows dataRicezione in the XML because of Order 1; as a String it is omitted on
        ''' writing when left as Nothing, unlike the Date before it.
        ''' </summary>
        Private idAnnullamentoField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property dataRicezione() As Date
            Get
                Return Me.dataRicezioneField
            End Get
            Set
                Me.dataRicezioneField = value
                ' Setting the Date raises the event even when the new value equals the old, as
                ' every setter here does.
                Me.RaisePropertyChanged("dataRicezione")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property idAnnullamento() As String
            Get
                Return Me.idAnnullamentoField
            End Get
            Set
                Me.idAnnullamentoField = value
                Me.RaisePropertyChanged("idAnnullamento")
            End Set
        End Property
        
        ''' <summary>
        ''' Each class declares its own event and helper rather than sharing a base class; all of
        ''' them inherit Object directly, so a change to the notification pattern has to be repeated
        ''' in every class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Same local-copy pattern as in diagnosi: reading the backing field once keeps the
            ' null test and the call working on the same delegate.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Partial Public Class ricevutaOkInvioDimissione
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The first of three elements written in the order dataRicezione, idInizioRicovero,
        ''' idCertificato, set by Orders 0, 1 and 2 below.
        ''' </summary>
        Private dataRicezioneField As Date
        
        ''' <summary>
        ''' Uses the same element name and String type as in ricevutaOkInvioRicovero, so a value
        ''' taken from that receipt can be assigned here unchanged.
        ''' </summary>
        Private idInizioRicoveroField As String
        
        ''' <summary>
        ''' Also appears in ricevutaOkInvioMalattia and ricevutaOkRettificaMalattia under the same
        ''' name and type.
        ''' </summary>
        Private idCertificatoField As String
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property idInizioRicovero() As String
            Get
                Return Me.idInizioRicoveroField
            End Get
            Set
                Me.idInizioRicoveroField = value
                ' The name passed here is only the property name; listeners receive no class name,
                ' so they must rely on the sender argument to know which receipt changed.
                Me.RaisePropertyChanged("idInizioRicovero")
            End Set
        End Property
        
        '''<remarks/>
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
            ' Reads the hidden backing field of the PropertyChanged event declared just above.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Partial Public Class ricevutaOkInvioMalattia
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A Date like the other receipts' dataRicezione; an absent element leaves the default Date
        ''' rather than Nothing, so the default value is the only sign that no value arrived.
        ''' </summary>
        Private dataRicezioneField As Date
        
        ''' <summary>
        ''' The second and last element of this receipt, written after dataRicezione because of
        ''' Order 1.
        ''' </summary>
        Private idCertificatoField As String
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property idCertificato() As String
            Get
                Return Me.idCertificatoField
            End Get
            Set
                Me.idCertificatoField = value
                ' Raised after the store, as in the other setters, so handlers see the updated
                ' identifier.
                Me.RaisePropertyChanged("idCertificato")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Partial Public Class ricevutaOkRettificaMalattia
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The first of six elements: the same dataRicezione and idCertificato pair as
        ''' ricevutaOkInvioMalattia, followed by four nested records at Orders 2 to 5.
        ''' </summary>
        Private dataRicezioneField As Date
        
        Private idCertificatoField As String
        
        ''' <summary>
        ''' Holds an anagrafica that the serializer writes as a lavoratore child element with its
        ''' own content; left as Nothing, the element is omitted.
        ''' </summary>
        Private lavoratoreField As anagrafica
        
        Private residenzaField As indirizzo
        
        Private reperibilitaField As reperibilita
        
        ''' <summary>
        ''' Holds a reference to a malattia object. Editing that object's properties raises
        ''' malattia's own PropertyChanged, not this receipt's; this class notifies "malattia" only
        ''' when the whole reference is replaced through the setter.
        ''' </summary>
        Private malattiaField As malattia
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property lavoratore() As anagrafica
            Get
                Return Me.lavoratoreField
            End Get
            Set
                Me.lavoratoreField = value
                ' Raised when the lavoratore reference itself is replaced, whatever happens inside
                ' the object it points to.
                Me.RaisePropertyChanged("lavoratore")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property malattia() As malattia
            Get
                Return Me.malattiaField
            End Get
            Set
                ' The setter stores the reference it is given, so the caller and this receipt then
                ' share one malattia instance and later edits through either are visible to both.
                Me.malattiaField = value
                Me.RaisePropertyChanged("malattia")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Handlers run synchronously on the thread that assigned the property, which
                ' during deserialization would be the serializer's own thread.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Partial Public Class malattia
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The first of ten elements, Orders 0 to 9; ruoloMedico is written first and agevolazioni
        ''' last.
        ''' </summary>
        Private ruoloMedicoField As String
        
        ''' <summary>
        ''' Kept as a String rather than a Date, so the text passes through unchanged in both
        ''' directions without being parsed or checked; any date comparison needs the caller to
        ''' parse it first.
        ''' </summary>
        Private dataRilascioField As String
        
        ''' <summary>
        ''' Like dataRilascio, a String, so the class does not enforce that it is a valid date or
        ''' that it precedes dataFine.
        ''' </summary>
        Private dataInizioField As String
        
        ''' <summary>
        ''' Written fourth, after dataInizio, because of Order 3.
        ''' </summary>
        Private dataFineField As String
        
        Private visitaField As String
        
        Private tipoCertificatoField As String
        
        ''' <summary>
        ''' A nested diagnosi written as a child element at Order 6, which places it seventh,
        ''' between tipoCertificato and giornataLavorata; when Nothing, that element is left out.
        ''' </summary>
        Private diagnosiField As diagnosi
        
        ''' <summary>
        ''' One of three trailing String elements at Orders 7, 8 and 9; ricovero has elements with
        ''' the same names, giornataLavorata and trauma, but they are separate fields with Orders 1
        ''' and 2 there.
        ''' </summary>
        Private giornataLavorataField As String
        
        Private traumaField As String
        
        ''' <summary>
        ''' The last element of malattia at Order 9, so a new element added after it needs Order 10
        ''' or higher to keep the sequence.
        ''' </summary>
        Private agevolazioniField As String
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property dataRilascio() As String
            Get
                Return Me.dataRilascioField
            End Get
            Set
                Me.dataRilascioField = value
                Me.RaisePropertyChanged("dataRilascio")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property dataInizio() As String
            Get
                Return Me.dataInizioField
            End Get
            Set
                Me.dataInizioField = value
                Me.RaisePropertyChanged("dataInizio")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property visita() As String
            Get
                Return Me.visitaField
            End Get
            Set
                Me.visitaField = value
                Me.RaisePropertyChanged("visita")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property tipoCertificato() As String
            Get
                Return Me.tipoCertificatoField
            End Get
            Set
                Me.tipoCertificatoField = value
                Me.RaisePropertyChanged("tipoCertificato")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property diagnosi() As diagnosi
            Get
                Return Me.diagnosiField
            End Get
            Set
                Me.diagnosiField = value
                ' Replacing the diagnosi reference raises "diagnosi" here, while edits to
                ' codiceDiagnosi or noteDiagnosi inside it raise only the diagnosi object's own
                ' event.
                Me.RaisePropertyChanged("diagnosi")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' With no handler attached, this line is never reached and setting a property only
                ' stores the value.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Partial Public Class malattiaRidotta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Carries five of malattia's ten elements, leaving out ruoloMedico, diagnosi,
        ''' giornataLavorata, trauma and agevolazioni. Orders restart at 0 here, so dataRilascio is
        ''' Order 1 in malattia but Order 0 in this class, and tipoCertificato moves from 5 to 4.
        ''' </summary>
        Private dataRilascioField As String
        
        Private dataInizioField As String
        
        Private dataFineField As String
        
        ''' <summary>
        ''' Written fourth, at Order 3, after the three date strings.
        ''' </summary>
        Private visitaField As String
        
        ''' <summary>
        ''' The last of the five elements, at Order 4.
        ''' </summary>
        Private tipoCertificatoField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property dataRilascio() As String
            Get
                Return Me.dataRilascioField
            End Get
            Set
                Me.dataRilascioField = value
                Me.RaisePropertyChanged("dataRilascio")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property dataFine() As String
            Get
                Return Me.dataFineField
            End Get
            Set
                Me.dataFineField = value
                ' As in malattia, the date is stored as text and the setter raises the event
                ' without parsing or checking it.
                Me.RaisePropertyChanged("dataFine")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property visita() As String
            Get
                Return Me.visitaField
            End Get
            Set
                Me.visitaField = value
                Me.RaisePropertyChanged("visita")
            End Set
        End Property
        
        '''<remarks/>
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Same notification helper as in the other classes, repeated because this class
                ' also inherits Object directly.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Partial Public Class ricevutaOkInvioRicovero
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The same Date element as in the other receipts, written first at Order 0 and left at the
        ''' default Date when absent.
        ''' </summary>
        Private dataRicezioneField As Date
        
        ''' <summary>
        ''' The only identifier this receipt carries; the same element also appears, at Order 1, in
        ''' ricevutaOkInvioDimissione.
        ''' </summary>
        Private idInizioRicoveroField As String
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property idInizioRicovero() As String
            Get
                Return Me.idInizioRicoveroField
            End Get
            Set
                Me.idInizioRicoveroField = value
                ' The literal matches the property name exactly, as listeners require.
                Me.RaisePropertyChanged("idInizioRicovero")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Partial Public Class ricovero
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A String rather than the Date used for dataRicezione in the receipts, so its text is
        ''' kept exactly as received or supplied.
        ''' </summary>
        Private dataRicoveroField As String
        
        ''' <summary>
        ''' Written second at Order 1, unlike malattia where the same-named element sits at Order 7.
        ''' </summary>
        Private giornataLavorataField As String
        
        ''' <summary>
        ''' The last of the three elements, at Order 2.
        ''' </summary>
        Private traumaField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property dataRicovero() As String
            Get
                Return Me.dataRicoveroField
            End Get
            Set
                Me.dataRicoveroField = value
                Me.RaisePropertyChanged("dataRicovero")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property giornataLavorata() As String
            Get
                Return Me.giornataLavorataField
            End Get
            Set
                Me.giornataLavorataField = value
                Me.RaisePropertyChanged("giornataLavorata")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property trauma() As String
            Get
                Return Me.traumaField
            End Get
            Set
                Me.traumaField = value
                Me.RaisePropertyChanged("trauma")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Raised synchronously, so a slow handler delays the assignment that triggered it.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Partial Public Class ricevutaOkRistampaMalattia
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The same four nested records as ricevutaOkRettificaMalattia, without the dataRicezione
        ''' and idCertificato elements in front, so lavoratore starts at Order 0 here instead of 2.
        ''' </summary>
        Private lavoratoreField As anagrafica
        
        Private residenzaField As indirizzo
        
        Private reperibilitaField As reperibilita
        
        ''' <summary>
        ''' Holds a malattia reference, written last at Order 3; when Nothing, the element is
        ''' omitted.
        ''' </summary>
        Private malattiaField As malattia
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property lavoratore() As anagrafica
            Get
                Return Me.lavoratoreField
            End Get
            Set
                Me.lavoratoreField = value
                Me.RaisePropertyChanged("lavoratore")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property residenza() As indirizzo
            Get
                Return Me.residenzaField
            End Get
            Set
                Me.residenzaField = value
                Me.RaisePropertyChanged("residenza")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property reperibilita() As reperibilita
            Get
                Return Me.reperibilitaField
            End Get
            Set
                Me.reperibilitaField = value
                Me.RaisePropertyChanged("reperibilita")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property malattia() As malattia
            Get
                Return Me.malattiaField
            End Get
            Set
                Me.malattiaField = value
                ' Raised only when the malattia reference is replaced, not when the object it
                ' points to changes.
                Me.RaisePropertyChanged("malattia")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cert.sanita.finanze.it/")>  _
    Partial Public Class errore
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The first of three String elements, written at Orders 0, 1 and 2; each is omitted on
        ''' writing when left as Nothing.
        ''' </summary>
        Private tipoErroreField As String
        
        ''' <summary>
        ''' The second element; as a String it is kept exactly as received, without being checked
        ''' against any list of values.
        ''' </summary>
        Private sezioneErrataField As String
        
        ''' <summary>
        ''' The last element of errore, written after sezioneErrata because of Order 2.
        ''' </summary>
        Private descrizioneField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property tipoErrore() As String
            Get
                Return Me.tipoErroreField
            End Get
            Set
                Me.tipoErroreField = value
                Me.RaisePropertyChanged("tipoErrore")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property sezioneErrata() As String
            Get
                Return Me.sezioneErrataField
            End Get
            Set
                Me.sezioneErrataField = value
                Me.RaisePropertyChanged("sezioneErrata")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property descrizione() As String
            Get
                Return Me.descrizioneField
            End Get
            Set
                Me.descrizioneField = value
                ' Assigning an equal value still raises the event, as in every other setter in
                ' these classes.
                Me.RaisePropertyChanged("descrizione")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Builds new event arguments on each raise and passes Me as sender, matching the
                ' helpers in the other classes.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
